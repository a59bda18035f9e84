' Converts a start field to and from the query of another web simulator's URL, which stores field
' cells only. Each query character packs two neighbouring cells, 3 bits each, using its own
' DATA_CHARS order and a colour renumbering done by PuyoFromURLPuyo and PuyoToURLPuyo. Decoding
' writes into StartField, while encoding reads the current Field, and leading empty pairs are
' omitted on output and restored on input.
#Region "Imports"
Imports Puyo = PuyoSet
Imports System.Text
#End Region

''' <summary>
''' SimuData と Web の URL との相互変換
''' </summary>
Public Class CUrlV61aqPuyoNet

#Region "Const"
    Private Const URL_BASE As String = "http://v61aq.puyopuyo.net/js/rs/rs.html"
    Private Const URL_ETC As String = "http://supe.cute.bz/puyo/simu/rs.htm"
    ''' <summary>
    ''' Index 0 is ".", so an empty pair encodes as "." and is what both padding and trimming work
    ''' with.
    ''' </summary>
    Private Const DATA_CHARS As String = ".owabcdeABCDEFGHIJKLMNOPQRSTUVWXYZfghijklmnpqrstuvxyz0123456789-"
#End Region

#Region "パブリック"
    ''' <summary>
    ''' URL をチェック
    ''' </summary>
    ''' <param name="url">
    ''' チェックしたい URL
    ''' </param>
    ''' <returns>
    ''' サポートしている URL なら True、
    ''' そうでないなら False を返す
    ''' </returns>
    Public Shared Function CheckUrl(ByVal url As String) As Boolean

        ' Either base must sit at index 0 for the URL to be accepted.
        If url.IndexOf(URL_ETC) = 0 Then
            Return True
        End If

        Return url.IndexOf(URL_BASE) = 0
    End Function

    ''' <summary>
    ''' URL を解析し、SimuData オブジェクトを生成する
    ''' </summary>
    ''' <param name="url">
    ''' 解析したい URL
    ''' </param>
    ''' <returns>
    ''' 生成した SimuData オブジェクト。
    ''' 現状では常に SimuData オブジェクトが返ってくる
    ''' </returns>
    Public Shared Function DecodeURL(ByVal url As String) As Puyo.CSimuData

        '------------------------------------
        ' SimuData を生成
        '------------------------------------
        Dim SimuData As New Puyo.CSimuData()

        '----------------------------------------------------
        ' URL からクエリ文字列を抽出
        '----------------------------------------------------
        Dim ary() As String = Split(url, "?")
        Dim Query As String
        ' The last piece after splitting on "?" is used, so the "??" separator written by
        ' EncodeURL still yields the query.
        If 1 < ary.Length Then
            Query = ary(ary.Length - 1)
        Else
            Query = ""
        End If

        ' Left-pads with "." (empty pair) to 39 characters, restoring the leading empty pairs that
        ' EncodeQueryString trimmed.
        If (Query.Length < 39) Then
            Query = StrDup(39 - Query.Length, ".") & Query
        End If
        Dim col As Integer
        Dim row As Integer
        Dim Value As Integer
        Dim ColMax As Integer
        Dim RowMax As Integer

        Dim StartField As Puyo.CField = SimuData.StartField
        With StartField
            RowMax = .Rows
            ColMax = .Cols

            For row = 1 To RowMax
                For col = 0 To 2
                    Dim col1 As Integer = (col * 2)
                    Dim i As Integer = (row - 1) * 3 + col

                    ' An unknown character gives -1. -1 \ 8 is 0 and -1 Mod 8 is -1, and
                    ' PuyoFromURLPuyo turns both into empty cells.
                    Value = DATA_CHARS.IndexOf(Query.Chars(i))
                    StartField(col1 + 1, row) = PuyoFromURLPuyo((Value \ 8))
                    StartField(col1 + 2, row) = PuyoFromURLPuyo((Value Mod 8))
                Next
            Next
        End With

        SimuData.MoveFirst()

        Return SimuData
    End Function

    ''' <summary>
    ''' SimuData オブジェクトを URL に変換
    ''' </summary>
    ''' <param name="simuData">
    ''' 変換したい SimuData オブジェクト
    ''' </param>
    ''' <returns>
    ''' 生成した URL
    ''' </returns>
    Public Shared Function EncodeURL(ByVal simuData As Puyo.CSimuData) As String

        Dim url As String = URL_BASE
        Dim Query As String = EncodeQueryString(simuData)

        If 0 < Query.Length Then
            ' Two question marks separate the base from the query, and DecodeURL reads the text
            ' after the last one.
            Return String.Format("{0}??{1}", url, Query)
        End If

        Return url
    End Function

    ''' <summary>
    ''' SimuData オブジェクトからクエリー文字列を生成
    ''' </summary>
    ''' <param name="simuData">
    ''' 変換したい SimuData オブジェクト
    ''' </param>
    ''' <returns>
    ''' 生成したクエリー文字列
    ''' </returns>
    Public Shared Function EncodeQueryString(ByVal simuData As Puyo.CSimuData) As String
        Dim sb As New StringBuilder()
        Dim Value As Integer
        Dim ColMax As Integer
        Dim RowMax As Integer

        ' Reads the current field rather than StartField, which is the field DecodeURL fills.
        Dim CurrentField As Puyo.CField = simuData.Field
        With CurrentField
            RowMax = .Rows
            ColMax = .Cols

            For row As Integer = 1 To RowMax
                For col As Integer = 0 To 2
                    Dim col1 As Integer = (col * 2)
                    Dim vPuyo1 As Integer
                    Dim vPuyo2 As Integer

                    vPuyo1 = PuyoToURLPuyo(CurrentField(col1 + 1, row))
                    vPuyo2 = PuyoToURLPuyo(CurrentField(col1 + 2, row))
                    ' Example: cell values 1 and 2 map to 3 and 6, so 3*8 + 6 = 30, which is "W".
                    Value = (vPuyo1 * 8 + vPuyo2)

                    sb.Append(DATA_CHARS.Substring(Value, 1))
                Next
            Next
        End With

        Dim Query As String = sb.ToString()
        Dim vChar As String
        ' Strips leading "." characters, that is, empty pairs. An empty field returns "", so
        ' EncodeURL gives the bare base.
        Do While 0 < Query.Length
            vChar = Query.Substring(0, 1)
            If vChar <> "." Then Exit Do
            Query = Query.Substring(1, Query.Length - 1)
        Loop

        Return Query
    End Function

#End Region

#Region "プライベート"
    ''' <summary>
    ''' URL 上のぷよ番号をぷよに変換
    ''' </summary>
    ''' <param name="puyo">
    ''' URL 上のぷよ番号
    ''' </param>
    ''' <returns>
    ''' ぷよ
    ''' </returns>
    Private Shared Function PuyoFromURLPuyo(ByVal puyo As Integer) As Integer

        ' Inverse of PuyoToURLPuyo for values 1 to 7. Unknown or negative numbers become empty.
        Select Case puyo
            Case 1 : Return 6
            Case 2 : Return 7
            Case 3 : Return 1
            Case 4 : Return 3
            Case 5 : Return 4
            Case 6 : Return 2
            Case 7 : Return 5
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' ぷよを URL 上のぷよ番号に変換
    ''' </summary>
    ''' <param name="puyo">
    ''' ぷよ
    ''' </param>
    ''' <returns>
    ''' URL 上のぷよ番号
    ''' </returns>
    Private Shared Function PuyoToURLPuyo(ByVal puyo As Integer) As Integer

        Select Case puyo
            Case 1 : Return 3
            Case 2 : Return 6
            Case 3 : Return 4
            Case 4 : Return 5
            Case 5 : Return 7
            Case 6 : Return 1
            Case 7 : Return 2
            ' Values 8 and 9 have no code of their own and share 1 with value 6, so they decode
            ' back as 6.
            Case 8 : Return 1
            Case 9 : Return 1
            Case Else : Return 0
        End Select
    End Function
#End Region
End Class
