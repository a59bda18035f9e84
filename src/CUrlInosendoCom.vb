Imports System.Text

''' <summary>
''' Converts between PuyoSet.CSimuData and a simulator URL that carries the field as one decimal
''' digit per cell, read row by row and left to right. CheckUrl accepts a URL only when URL_BASE
''' sits at position 0. DecodeURL removes the base and every '?', keeps only the digits, left-pads
''' them with '0' to 78, maps each through PuyoFromInosendo into StartField, then calls MoveFirst.
''' EncodeURL maps Field through PuyoToInosendo, and EncodeQueryString strips leading '0' digits,
''' which that left-padding restores as Hole cells at the top. Unlisted digits decode as Hole, and
''' unlisted cells encode as 0.
''' </summary>
Public Class CUrlInosendoCom
    ''' <summary>ベースURL</summary>
    Private Const URL_BASE As String = "http://www.inosendo.com/puyo/rensim/"

#Region "URL判定"
    ''' <summary>
    ''' URL判定
    ''' </summary>
    ''' <param name="url">対象URL</param>
    ''' <returns>処理対象のURLならTrue</returns>
    Public Shared Function CheckUrl(ByVal url As String) As Boolean
        Return url.IndexOf(URL_BASE) = 0
    End Function
#End Region

#Region "URL → デコード"
    ''' <summary>
    ''' URL解析
    ''' </summary>
    ''' <param name="url">対象URL</param>
    ''' <returns>シミュマップ</returns>
    Public Shared Function DecodeURL(ByVal url As String) As PuyoSet.CSimuData
        Dim simuData As New PuyoSet.CSimuData()

        Dim queryString As String = url.Replace(URL_BASE, "").Replace("?", "")
        Dim dataChars As New StringBuilder()
        For Each s As String In queryString
            ' データとして有効な文字だけ追加
            If "0123456789".IndexOf(s) >= 0 Then
                dataChars.Append(s)
            End If
        Next s
        queryString = dataChars.ToString()
        If (queryString.Length < 78) Then
            queryString = New String("0"c, 78 - queryString.Length) & queryString
        End If

        ' フィールド
        With simuData.StartField
            For row As Integer = 1 To .Rows
                For col As Integer = 1 To .Cols
                    Dim index As Integer = (row - 1) * .Cols + (col - 1)
                    .Items(col, row) = PuyoFromInosendo(Val(queryString(index)))
                Next col
            Next row
        End With
        simuData.MoveFirst()

        Return simuData
    End Function

    ''' <summary>
    ''' ぷよ変換
    ''' </summary>
    ''' <param name="puyo">inosendo.com形式ぷよ</param>
    ''' <returns>PuyoSimu形式ぷよ</returns>
    Private Shared Function PuyoFromInosendo(ByVal puyo As Integer) As Integer
        Select Case puyo
            Case 4
                Return EPuyo.Red
            Case 7
                Return EPuyo.Green
            Case 5
                Return EPuyo.Blue
            Case 6
                Return EPuyo.Yellow
            Case 8
                Return EPuyo.Purple
            Case 1
                Return EPuyo.Ojyama
            Case 2
                Return EPuyo.Wall
            Case 3
                Return EPuyo.Target
            Case 9
                Return EPuyo.SameColor
            Case Else
                Return EPuyo.Hole
        End Select
    End Function
#End Region

#Region "デコード → URL"
    ''' <summary>
    ''' URLエンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>URL</returns>
    Public Shared Function EncodeURL(ByVal simuData As PuyoSet.CSimuData) As String
        Dim queryString As String = EncodeQueryString(simuData)
        If queryString.Length > 0 Then
            Return String.Format("{0}??{1}", URL_BASE, queryString)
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
        Dim queryString As New StringBuilder()

        ' フィールド
        With simuData.Field
            For row As Integer = 1 To .Rows
                For col As Integer = 1 To .Cols
                    queryString.Append(PuyoToInosendo(.Items(col, row)))
                Next col
            Next row
        End With

        Dim qs As String = queryString.ToString()
        While qs.Length > 0
            Dim s As String = qs.Substring(0, 1)
            If s <> "0" Then Exit While

            qs = qs.Substring(1, qs.Length - 1)
        End While

        Return qs
    End Function

    ''' <summary>
    ''' ぷよ変換
    ''' </summary>
    ''' <param name="puyo">PuyoSimu形式ぷよ</param>
    ''' <returns>inosendo.com形式ぷよ</returns>
    Private Shared Function PuyoToInosendo(ByVal puyo As Integer) As Integer
        Select Case puyo
            Case EPuyo.Red
                Return 4
            Case EPuyo.Green
                Return 7
            Case EPuyo.Blue
                Return 5
            Case EPuyo.Yellow
                Return 6
            Case EPuyo.Purple
                Return 8
            Case EPuyo.Ojyama
                Return 1
            Case EPuyo.Wall
                Return 2
            Case EPuyo.Target
                Return 3
            Case EPuyo.SameColor
                Return 1
            Case Else
                Return 0
        End Select
    End Function
#End Region

End Class
