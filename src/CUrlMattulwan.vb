''' <summary>
''' http://1st.geocities.jp/mattulwan/puyo_simulator/
''' </summary>
Public Class CUrlMattulwan
    ''' <summary>ベースURL</summary>
    Private Const URL_BASE As String = "http://1st.geocities.jp/mattulwan/puyo_simulator/"

    ''' <summary>URL(pndsng.com)</summary>
    Private Const URL_ETC As String = "https://www.pndsng.com/puyo/"

    ''' <summary>URL(作成)</summary>
    Private Const URL_EDIT As String = "index.html"

#Region "URL判定"
    ''' <summary>
    ''' URL判定
    ''' </summary>
    ''' <param name="url">対象URL</param>
    ''' <returns>処理対象のURLならTrue</returns>
    Public Shared Function CheckUrl(ByVal url As String) As Boolean
        ' A URL matches when it starts with either host prefix, compared case-sensitively.
        If url.StartsWith(URL_ETC) Then Return True
        Return url.StartsWith(URL_BASE)
    End Function
#End Region

#Region "URL → デコード"
    ''' <summary>
    ''' URL解析
    ''' </summary>
    ''' <param name="url">対象URL</param>
    ''' <returns>シミュマップ</returns>
    Public Shared Function DecodeURL(ByVal url As String) As PuyoSet.CSimuData
        ' Everything after the first '?' is the field. A '?' at position 0, or none at all, gives
        ' an empty query, which decodes to an all-hole field.
        Dim qCnt As Integer = url.IndexOf("?")
        Dim queryString As String
        If qCnt >= 1 Then
            queryString = Strings.Right(url, url.Length - (qCnt + 1))
        Else
            queryString = ""
        End If
        Dim simuData As PuyoSet.CSimuData = DecodeQueryString(queryString)
        ' The query carries only a field, so the mode is always Edit.
        simuData.Mode = PuyoSet.CSimuData.EMode.Edit
        Return simuData
    End Function

    ''' <summary>
    ''' クエリーストリング解析
    ''' </summary>
    ''' <param name="queryString">クエリーストリング</param>
    ''' <returns>シミュマップ</returns>
    Public Shared Function DecodeQueryString(ByVal queryString As String) As PuyoSet.CSimuData
        ' Passing Nothing makes the overload below create a new CSimuData.
        Return DecodeQueryString(queryString, Nothing)
    End Function

    ''' <summary>
    ''' クエリーストリング解析
    ''' </summary>
    ''' <param name="queryString">クエリーストリング</param>
    ''' <returns>シミュマップ</returns>
    Public Shared Function DecodeQueryString(ByVal queryString As String, ByVal simuData As PuyoSet.CSimuData) As PuyoSet.CSimuData
        If simuData Is Nothing Then simuData = New PuyoSet.CSimuData()

        ' The whole query string is a single field with no sections, decoded into StartField in
        ' place.
        With simuData
            ' フィールド
            .StartField = DecodeField(queryString, .StartField)
        End With

        simuData.MoveFirst()
        Return simuData
    End Function

    ''' <summary>
    ''' フィールドデータ解析
    ''' </summary>
    ''' <param name="fieldString">フィールドデータ</param>
    ''' <returns>フィールド</returns>
    Public Shared Function DecodeField(ByVal fieldString As String, ByVal field As PuyoSet.CField) As PuyoSet.CField
        ' 現ロジックには無い削除処理(初期化) 
        If (field IsNot Nothing) Then
            field.Clear()
        Else
            field = New PuyoSet.CField()
        End If

        ' The field is run-length text: a letter names a cell type, and any decimal digits after
        ' it repeat that cell that many times. Lowercasing first lets upper-case letters decode
        ' the same way.
        fieldString = Strings.LCase(fieldString)
        Dim cols As Integer
        Dim puyoMax As Integer = field.Cols * field.Rows
        Dim puyoList As New List(Of String)
        Dim lastChar As String = ""
        Dim lastPuyo As String = ""
        Dim fieldStringCnt As Integer = fieldString.Length
        ' Digits collect into lastPuyo; each new letter flushes the previous letter with its
        ' digits and then becomes current. Example: "b3ca2" gives b, b, b, c, a, a.
        For cnt As Integer = 0 To fieldStringCnt - 1
            Dim s As String = Strings.LCase(fieldString.Substring(cnt, 1))
            If "0123456789".IndexOf(s) >= 0 Then
                lastPuyo &= s
            Else
                If lastChar.Length > 0 Then AddFieldPuyoList(puyoList, lastChar, lastPuyo, puyoMax) : lastPuyo = "" : lastChar = ""
                lastChar = s
            End If
        Next
        ' The last letter has no following letter to flush it, so it is flushed here.
        AddFieldPuyoList(puyoList, lastChar, lastPuyo, puyoMax)

        ' The list is padded with "a", which PuyoFromMattulwan maps to Hole, and cells are filled
        ' row by row from row 1, so a short string fills the top rows and leaves the rest as
        ' holes. Entries past Cols * Rows are never read.
        cols = field.Cols
        Dim rows As Integer = field.Rows
        'colとrowの計算に先立ってリストの数を正規化しておく
        While puyoList.Count < cols * rows
            '足りない分は"a"で埋める
            puyoList.Add("a")
        End While
        Dim index As Integer
        For row As Integer = 1 To rows
            For col As Integer = 1 To cols
                index = ((row - 1) * cols) + (col - 1)
                lastChar = puyoList.Item(index)
                field.Items(col, row) = PuyoFromMattulwan(lastChar)
            Next
        Next

        Return field
    End Function

    ''' <summary>
    ''' Same as the overload below, with no cap on repeated cells.
    ''' </summary>
    Private Shared Sub AddFieldPuyoList(ByVal fieldPuyoList As List(Of String), ByVal puyo As String, ByVal num As String)
        AddFieldPuyoList(fieldPuyoList, puyo, num, Integer.MaxValue)
    End Sub

    ''' <summary>
    ''' An empty letter adds nothing, and a letter without digits adds one cell even past maxCount.
    ''' With digits it adds Val(num) cells, never more than the room left below maxCount, so "a999"
    ''' stops at the field size; a count of 0 adds nothing.
    ''' </summary>
    Private Shared Sub AddFieldPuyoList(ByVal fieldPuyoList As List(Of String), ByVal puyo As String, ByVal num As String, ByVal maxCount As Integer)
        If puyo.Length <= 0 Then
            Return
        End If
        If num.Length = 0 Then
            fieldPuyoList.Add(puyo)
        Else
            Dim remain As Integer = Math.Max(0, maxCount - fieldPuyoList.Count)
            Dim puyoCnt As Integer = CInt(Math.Min(Val(num), CDbl(remain)))
            For i As Integer = 0 To puyoCnt - 1
                fieldPuyoList.Add(puyo)
            Next
        End If
    End Sub

#End Region

#Region "デコード → URL"
    ''' <summary>
    ''' URLエンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>URL</returns>
    Public Shared Function EncodeURL(ByVal simuData As PuyoSet.CSimuData) As String
        ' An empty query gives the base URL alone, without the edit page.
        Dim url As String = URL_BASE & URL_EDIT
        Dim queryString As String = EncodeQueryString(simuData)
        If queryString.Length > 0 Then
            Return String.Format("{0}?{1}", url, queryString)
        Else
            Return URL_BASE
        End If
    End Function

    ''' <summary>
    ''' クエリーストリングエンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>クエリーストリング</returns>
    Public Shared Function EncodeQueryString(ByVal simuData As PuyoSet.CSimuData) As String
        ' Only the current Field is encoded, while DecodeQueryString fills StartField.
        Dim queryString As String = ""

        ' フィールド
        Dim fieldString As String = EncodeField(simuData.Field)
        queryString = String.Format("{0}", fieldString)
        Return queryString

    End Function

    ''' <summary>
    ''' フィールドエンコード
    ''' </summary>
    ''' <param name="field">フィールド</param>
    ''' <returns>フィールド文字列</returns>
    Private Shared Function EncodeField(ByVal field As PuyoSet.CField) As String
        Dim fieldString As String = ""
        With field
            Dim cols As Integer = .Cols
            Dim lastPuyo As String = ""
            Dim puyo As String
            Dim rows As Integer = .Rows
            Dim lastCount As Integer = 0
            ' Cells are scanned row by row over columns 1 to 6, and a run of equal letters
            ' continues across row ends, so two holes ending one row and three starting the next
            ' become "a5". Every cell is written, trailing holes included.
            For row As Integer = 1 To rows
                For col As Integer = 1 To 6
                    puyo = PuyoToMattulwan(.Items(col, row))
                    ' The first cell always differs from the empty lastPuyo, and AppendFieldString
                    ' ignores that empty letter.
                    If puyo <> lastPuyo Then
                        fieldString = AppendFieldString(fieldString, lastPuyo, lastCount)
                        lastCount = 1
                    Else
                        lastCount += 1
                    End If
                    lastPuyo = PuyoToMattulwan(.Items(col, row))
                Next col
            Next row
            ' The run still open after the last cell is written here.
            fieldString = AppendFieldString(fieldString, lastPuyo, lastCount)

        End With
        Return fieldString
    End Function

    Private Shared Function AppendFieldString(ByVal fieldString As String, ByVal puyo As String, ByVal count As Integer) As String
        Dim newString As String = fieldString

        If puyo.Length = 0 Then
            Return newString
        End If
        ' A count of 1 writes the letter alone and a larger count appends the number; an empty
        ' letter or a count below 1 adds nothing.
        Select Case count
            Case 1
                newString &= puyo
            Case Is > 1
                newString &= puyo & count.ToString
        End Select
        Return newString
    End Function

    Private Shared Function PuyoFromMattulwan(ByVal puyo As String) As Integer
        ' Both "g" and "j" decode to Ojyama; "a" and any unknown letter decode to Hole.
        Select Case puyo
            Case "b"
                Return EPuyo.Red
            Case "c"
                Return EPuyo.Blue
            Case "d"
                Return EPuyo.Yellow
            Case "e"
                Return EPuyo.Green
            Case "f"
                Return EPuyo.Purple
            Case "g"
                Return EPuyo.Ojyama
            Case "h"
                Return EPuyo.Target
            Case "i"
                Return EPuyo.Wall
            Case "j"
                Return EPuyo.Ojyama
            Case "k"
                Return EPuyo.SameColor
            Case Else
                Return EPuyo.Hole
        End Select
    End Function

    Private Shared Function PuyoToMattulwan(ByVal puyo As Integer) As String
        ' Every unlisted value, Hole included, becomes "a", the same letter DecodeField pads with.
        Select Case puyo
            Case EPuyo.Red
                Return "b"
            Case EPuyo.Green
                Return "e"
            Case EPuyo.Blue
                Return "c"
            Case EPuyo.Yellow
                Return "d"
            Case EPuyo.Purple
                Return "f"
            Case EPuyo.Ojyama
                Return "g"
            Case EPuyo.Target
                Return "h"
            Case EPuyo.Wall
                Return "i"
            Case EPuyo.SameColor
                Return "k"
            Case Else
                Return "a"
        End Select
    End Function
#End Region

End Class
