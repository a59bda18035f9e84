''' <summary>
''' <a href="http://ips.karou.jp/simu/">みんなのシミュレーター</a>
''' </summary>
Public Class CUrlIpsKarouJp
    ''' <summary>ベースURL</summary>
    Private Const URL_BASE As String = "http://ips.karou.jp/simu/"

    ''' <summary>URL(石川)</summary>
    Private Const URL_ETC As String = "https://ishikawapuyo.net/simu/"

    ''' <summary>URL(作成)</summary>
    Private Const URL_EDIT As String = "pe.html"

    ''' <summary>URL(シミュ)</summary>
    Private Const URL_SIMU As String = "ps.html"

    ''' <summary>URL(観戦)</summary>
    Private Const URL_VIEW As String = "pv.html"

    ''' <summary>URL(なぞ)</summary>
    Private Const URL_NAZO As String = "pn.html"

    ''' <summary>コード化されているデータ文字列</summary>
    Private Const DATA_CHARS As String = "0123456789" _
                                        & "abcdefghijklmnopqrstuvwxyz" _
                                        & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" _
                                        & ".-"

#Region "URL判定"

    ''' <summary>
    ''' URL判定
    ''' </summary>
    ''' <param name="url">対象URL</param>
    ''' <returns>処理対象のURLならTrue</returns>
    Public Shared Function CheckUrl(ByVal url As String) As Boolean
        ' A URL matches when it starts with either host prefix; StartsWith here is case-sensitive,
        ' so a prefix differing only in letter case or scheme is rejected.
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
        ' モード
        Dim mode As PuyoSet.CSimuData.EMode
        ' The page name may appear anywhere in the URL and is tested in the order Simu, View,
        ' Nazo, so the first match wins; the edit page, an unknown page or no page at all fall
        ' through to Edit.
        If url.Contains(URL_SIMU) Then
            mode = PuyoSet.CSimuData.EMode.Simu
        ElseIf url.Contains(URL_VIEW) Then
            mode = PuyoSet.CSimuData.EMode.View
        ElseIf url.Contains(URL_NAZO) Then
            mode = PuyoSet.CSimuData.EMode.Nazo
        Else
            mode = PuyoSet.CSimuData.EMode.Edit
        End If

        ' Only text after the first '?' is the query. A '?' at position 0 counts as no '?', and no
        ' query still decodes, giving a field whose cells are all 0. Example: a URL ending in
        ' "ps.html?abc_de" yields "abc_de".
        Dim index As Integer = url.IndexOf("?")
        Dim queryString As String
        If index >= 1 Then
            queryString = Strings.Right(url, url.Length - (index + 1))
        Else
            queryString = ""
        End If
        ' Mode is set afterwards because DecodeQueryString builds a fresh CSimuData and never sees
        ' the page name.
        Dim simuData As PuyoSet.CSimuData = DecodeQueryString(queryString)
        simuData.Mode = mode
        Return simuData
    End Function

    ''' <summary>
    ''' クエリーストリング解析
    ''' </summary>
    ''' <param name="queryString">クエリーストリング</param>
    ''' <returns>シミュマップ</returns>
    Public Shared Function DecodeQueryString(ByVal queryString As String) As PuyoSet.CSimuData
        Dim simuData As New PuyoSet.CSimuData()
        ' Sections are separated by '_' in the fixed order field, orders, condition, nazo; each is
        ' decoded only when the split reaches its position, so a short query leaves the later
        ' parts as the new CSimuData has them. Example: "abc_de" gives a field and orders but no
        ' condition or nazo.
        Dim queryList As String() = queryString.Split("_"c)
        ' The field, order list and nazo are decoded into the existing objects and assigned back,
        ' while the condition is written straight into simuData; the nazo is handled before the
        ' condition even though its section comes later.
        With simuData
            ' フィールド
            If (queryList.Length >= 1) Then .StartField = DecodeField(queryList(0), .StartField)
            ' 指示
            If (queryList.Length >= 2) Then .OrderList = DecodeOrder(queryList(1), .OrderList)
            ' なぞ
            If (queryList.Length >= 4) Then .Nazo = DecodeNazo(queryList(3), .Nazo)

            ' 操作条件
            If (queryList.Length >= 3) Then DecodeCondition(queryList(2), simuData)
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
            ' A field that is passed in is cleared and filled in place, so the returned object is
            ' the caller's own instance; only a missing field is created here.
            field.Clear()
        Else
            field = New PuyoSet.CField()
        End If

        Dim emptyFlag As Integer
        ' A leading '~' marks the one-character-per-cell form that EncodeField writes when some
        ' cell is above 7; without it the string is in the packed form with two cells per
        ' character. Replace removes every '~' in the string, not only the first.
        If fieldString.Length >= 1 AndAlso fieldString.Substring(0, 1) = "~" Then
            fieldString = fieldString.Replace("~", "")
            emptyFlag = 1
        Else
            emptyFlag = 0
        End If

        Dim puyoString As String
        Dim puyoList As String
        Select Case emptyFlag
            Case 1
                '~が存在する場合のみ、存在しない部分を0で追加するようにする
                puyoList = ""
                With field
                    Dim cnt As Integer = 0
                    For Each p As String In fieldString
                        If cnt >= 6 Then
                            puyoList &= "."
                            cnt = 0
                        End If
                        puyoList &= p
                        If p = "." Then
                            cnt = 0
                        End If
                    Next p
                End With

                'ぷよを表す文字のみを取り出す
                puyoString = ""
                With field
                    ' Each '.'-separated segment is a run of rows. An empty segment becomes one
                    ' row of six holes; any other segment is copied and padded with '0' on the
                    ' right to a multiple of six, which restores the trailing holes EncodeField
                    ' trimmed. Example: "12.3" becomes "120000" followed by "300000", and a
                    ' seven-character segment becomes two rows.
                    Dim puyos As String() = puyoList.Split(CChar("."))
                    Dim tCnt As Integer = puyos.Length
                    For row As Integer = 0 To tCnt - 1
                        Dim cCnt As Integer = 0
                        If (puyos(row).Length = 0) Then
                            puyoString &= "000000"
                        End If
                        While cCnt < puyos(row).Length
                            puyoString &= puyos(row).Substring(cCnt, 1)
                            cCnt += 1
                        End While
                        cCnt = cCnt Mod 6
                        If cCnt > 0 Then
                            For i As Integer = cCnt To 5
                                puyoString &= "0"
                            Next
                        End If
                    Next row
                End With

                '桁数が足りなければ完全に0で桁を埋める
                While puyoString.Length < 78
                    ' Left-padding to 78 characters (13 rows of 6, as read below) puts the given
                    ' rows at the bottom and fills the rows above with holes; the "12.3" example
                    ' lands in rows 12 and 13. Characters past the 78th are never read.
                    puyoString = "0" & puyoString
                End While

                ' フィールド
                With field
                    For row As Integer = 1 To 13
                        For col As Integer = 1 To 6
                            Dim index As Integer = (row - 1) * 6 + (col - 1)
                            ' Each cell accepts a digit or its upper- or lower-case letter alias;
                            ' '0', '.' and any other character become Hole.
                            Select Case puyoString.Substring(index, 1)
                                Case "1", "r", "R"
                                    .Items(col, row) = EPuyo.Red
                                Case "2", "g", "G"
                                    .Items(col, row) = EPuyo.Green
                                Case "3", "b", "B"
                                    .Items(col, row) = EPuyo.Blue
                                Case "4", "y", "Y"
                                    .Items(col, row) = EPuyo.Yellow
                                Case "5", "p", "P"
                                    .Items(col, row) = EPuyo.Purple
                                Case "6", "o", "O", "j", "J"
                                    .Items(col, row) = EPuyo.Ojyama
                                Case "7", "w", "W"
                                    .Items(col, row) = EPuyo.Wall
                                Case "8", "t", "T", "i", "I"
                                    .Items(col, row) = EPuyo.Target
                                Case "9", "k", "K"
                                    .Items(col, row) = EPuyo.SameColor
                                Case Else
                                    .Items(col, row) = EPuyo.Hole
                            End Select
                        Next col
                    Next row
                End With
            Case Else
                ' The packed form holds 13 rows of three characters. Left-padding with '0' to 39
                ' places a short string in the bottom rows and leaves the rows above at 0,
                ' matching EncodeField, which omits leading all-zero pairs.
                While fieldString.Length < 39
                    fieldString = "0" & fieldString
                End While

                Dim cCnts As Integer = fieldString.Length
                For row As Integer = 1 To 13
                    For mCnt As Integer = 0 To 2
                        ' Character number (row - 1) * 3 + mCnt holds the cell pair for columns
                        ' 1-2, 3-4 or 5-6 of that row.
                        Dim cnt As Integer = (row - 1) * 3 + mCnt
                        Dim col As Integer = mCnt * 2 + 1
                        If cnt < cCnts Then
                            ' The character's position in DATA_CHARS (64 characters, 0 to 63)
                            ' splits into two 3-bit values: idx \ 8 for the left cell and idx Mod
                            ' 8 for the right. Example: 'a' is index 10, giving 1 on the left and
                            ' 2 on the right. A character not in DATA_CHARS sets both cells to 0.
                            ' Values are stored as raw integers, not through EPuyo names.
                            Dim idx As Integer = DATA_CHARS.IndexOf(fieldString.Substring(cnt, 1))
                            If idx >= 0 Then
                                field.Items(col, row) = idx \ 8
                                field.Items(col + 1, row) = idx Mod 8
                            Else
                                field.Items(col, row) = 0
                                field.Items(col + 1, row) = 0
                            End If
                        End If
                    Next
                Next
        End Select

        Return field
    End Function

    ''' <summary>
    ''' 指示データ解析
    ''' </summary>
    ''' <param name="orderString">指示データ</param>
    ''' <returns>指示リスト</returns>
    Private Shared Function DecodeOrder(ByVal orderString As String, ByVal orderList As PuyoSet.COrderList) As PuyoSet.COrderList
        ' 現ロジックには無い削除処理(初期化) 
        If (orderList IsNot Nothing) Then
            ' As in DecodeField, a list that is passed in is cleared and refilled in place.
            orderList.Clear()
        Else
            orderList = New PuyoSet.COrderList()
        End If

        Dim i As Integer
        Dim order As New PuyoSet.COrder()
        ' nowRensa starts at -1 so that the first pair sets the current group instead of causing a
        ' split.
        Dim nowRensa As Integer = -1
        ' Steps are read as character pairs, code then value, and an odd trailing character is
        ' ignored. Math.Max turns a character missing from DATA_CHARS into index 0.
        For i = 1 To (orderString.Length \ 2)
            ' データ取得
            Dim orderDataCode As Integer = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((i - 1) * 2, 1)))
            Dim orderDataValue As Integer = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((i - 1) * 2 + 1, 1)))

            ' 連鎖交代
            Dim rensa As Integer = (orderDataCode Mod 2)
            If (nowRensa < 0) Then nowRensa = rensa
            If (rensa <> nowRensa) Then
                ' 連鎖交代
                orderList.Add(order)
                order = New PuyoSet.COrder()
                nowRensa = rensa
            End If

            ' The remaining bits give a code from 0 to 31. Code 31 is a stop step and 30 a wait
            ' step whose count is the value index; both skip the piece decoding below. Min(4,
            ' BaseCount) in EncodeOrder keeps nuisance codes at 29 or below, clear of these two.
            Dim code As Integer = (orderDataCode \ 2)
            Select Case code
                Case 31 ' 操作中止
                    Dim stopData As New PuyoSet.COrderData()
                    With stopData
                        .Puyo1 = EPuyo.Hole
                        .Puyo2 = EPuyo.Hole
                    End With
                    order.Add(stopData)
                    Continue For
                Case 30 ' 待ち
                    Dim waitData As New PuyoSet.COrderData()
                    With waitData
                        .Puyo1 = EPuyo.Target
                        .WaitCount = orderDataValue
                    End With
                    order.Add(waitData)
                    Continue For
            End Select

            ' ぷよ
            Dim puyo1 As Integer = (code Mod 6) + 1
            ' code Mod 6 + 1 gives Puyo1 from 1 to 6, and code \ 6 + 1 gives Puyo2. Example: 'c'
            ' is index 12, so code 6, Puyo1 1 and Puyo2 2. Puyo1 6 is a nuisance step whose
            ' BaseCount is code \ 6 and whose AddValue is the raw value index.
            Select Case puyo1
                Case 6 ' じゃま？
                    Dim nuisanceData As New PuyoSet.COrderData()
                    With nuisanceData
                        .Puyo1 = puyo1
                        .BaseCount = (code \ 6)
                        .AddValue = orderDataValue
                    End With
                    order.Add(nuisanceData)
                Case Else
                    Dim puyoData As New PuyoSet.COrderData()
                    With puyoData
                        .Puyo1 = puyo1
                        .Puyo2 = (code \ 6) + 1
                        ' An even value is a placement: half of it Mod 6, plus 1, is the column,
                        ' and half of it \ 6, Mod 4, is the direction; 'e' (14) gives half 7,
                        ' column 2, direction 1. An odd value sets Col to 7, outside 1 to 6, and
                        ' stores half of it \ 6 as EndFlag, which EncodeOrder writes back as 12 *
                        ' EndFlag + 1.
                        If orderDataValue Mod 2 = 0 Then
                            .Col = ((orderDataValue \ 2) Mod 6) + 1
                            .Direction = ((orderDataValue \ 2) \ 6) Mod 4
                        Else
                            .Col = &H7
                            .EndFlag = ((orderDataValue \ 2) \ 6)
                        End If
                    End With
                    order.Add(puyoData)
            End Select
        Next i
        ' The last group is always added, so an empty order string still yields a list holding one
        ' empty COrder.
        orderList.Add(order)

        Return orderList
    End Function

    ''' <summary>
    ''' なぞデータ解析
    ''' </summary>
    ''' <param name="NazoString">なぞデータ</param>
    Private Shared Function DecodeNazo(ByVal NazoString As String, ByVal Nazo As PuyoSet.CNazo) As PuyoSet.CNazo
        ' 現ロジックには無い削除処理(初期化) 
        If (Nazo IsNot Nothing) Then
            Nazo.Clear()
        Else
            Nazo = New PuyoSet.CNazo()
        End If

        ' Only the first three characters are read, as NazoIndex, NazoColor and NazoCount; later
        ' ones are ignored. Unlike DecodeOrder, an unknown character is not clamped and stores -1.
        Dim len As Integer = NazoString.Length
        For i As Integer = 0 To len - 1
            Dim s As String = NazoString.Substring(i, 1)
            Dim c As Integer = DATA_CHARS.IndexOf(s)
            With Nazo
                Select Case i
                    Case 0
                        .NazoIndex = c
                    Case 1
                        .NazoColor = c
                    Case 2
                        .NazoCount = c
                End Select
            End With
        Next

        Return Nazo
    End Function

    ''' <summary>
    ''' 操作条件データデコード
    ''' </summary>
    ''' <param name="conditionString">操作条件データ</param>
    ''' <param name="simuData">操作条件取得先</param>
    Private Shared Sub DecodeCondition(ByVal conditionString As String, ByVal simuData As PuyoSet.CSimuData)
        ' Only the character at position 1 is used, as the erase count. The first character is
        ' skipped, and a string shorter than two characters leaves EraseCount as it was.
        Dim len As Integer = conditionString.Length
        For i As Integer = 0 To len - 1
            Dim s As String = conditionString.Substring(i, 1)
            Dim c As Integer = DATA_CHARS.IndexOf(s)
            With simuData
                Select Case i
                    Case 1
                        ' EncodeCondition writes "0" first, then the erase count.
                        .EraseCount = c
                        ' A value of 0 or less, including -1 for a character outside DATA_CHARS,
                        ' falls back to 4, the count EncodeCondition leaves out.
                        If .EraseCount <= 0 Then .EraseCount = 4
                End Select
            End With
        Next
    End Sub

#End Region

#Region "デコード → URL"

    ''' <summary>
    ''' URLエンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>URL</returns>
    Public Shared Function EncodeURL(ByVal simuData As PuyoSet.CSimuData, ByVal orderMax As Integer) As String
        Dim url As String
        ' The page follows Mode the same way DecodeURL reads it, with any other mode going to the
        ' edit page. The URL is always built on URL_BASE, so a URL decoded from the URL_ETC host
        ' is re-encoded onto the base host.
        Select Case simuData.Mode
            Case PuyoSet.CSimuData.EMode.Simu
                url = URL_BASE & URL_SIMU
            Case PuyoSet.CSimuData.EMode.View
                url = URL_BASE & URL_VIEW
            Case PuyoSet.CSimuData.EMode.Nazo
                url = URL_BASE & URL_NAZO
            Case Else
                url = URL_BASE & URL_EDIT
        End Select
        Dim queryString As String = EncodeQueryString(simuData, orderMax)
        ' An empty query string returns the page URL with no '?'.
        If queryString.Length > 0 Then
            Return String.Format("{0}?{1}", url, queryString)
        Else
            Return url
        End If
    End Function

    ''' <summary>
    ''' クエリーストリングエンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>クエリーストリング</returns>
    Public Shared Function EncodeQueryString(ByVal simuData As PuyoSet.CSimuData, ByVal orderMax As Integer) As String
        Dim queryString As String = ""

        ' フィールド
        Dim FieldString As String = EncodeField(simuData.StartField)
        ' 指示
        Dim OrderString As String = EncodeOrder(simuData.Order, orderMax)
        ' EncodeField reads StartField, and EncodeOrder reads simuData.Order, writing at most
        ' orderMax steps.
        Dim ClearString As String = EncodeCondition(simuData)

        ' なぞ
        Dim NazoString As String = EncodeNazo(simuData.Nazo)
        ' Sections are joined by '_' in the order DecodeQueryString expects. A non-empty later
        ' section forces every earlier one to be written even when empty, and trailing empty
        ' sections are dropped. Example: field "abc" with no orders and erase count 5 gives
        ' "abc__05".
        If NazoString.Length > 0 Then
            queryString = String.Format("{0}_{1}_{2}_{3}", FieldString, OrderString, ClearString, NazoString)
        ElseIf ClearString.Length > 0 Then
            queryString = String.Format("{0}_{1}_{2}", FieldString, OrderString, ClearString)
        ElseIf OrderString.Length > 0 Then
            queryString = String.Format("{0}_{1}", FieldString, OrderString)
        Else
            queryString = String.Format("{0}", FieldString)
        End If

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
            ' nazoCount becomes 1 as soon as any cell holds a value above 7. The packed form
            ' stores each cell in 3 bits (0 to 7), so such a field needs the '~' form with one
            ' character per cell.
            Dim nazoCount As Integer = 0
            Dim cols As Integer = .Cols
            Dim rows As Integer = .Rows
            Dim puyoLineFlag As Boolean
            Dim color As Integer
            Dim row As Integer
            Dim emptyFlag As Boolean = False
            For j As Integer = 1 To rows
                For i As Integer = 1 To cols
                    If .Items(i, j) > 7 Then nazoCount = 1
                    If nazoCount = 1 Then Exit For
                Next
                If nazoCount = 1 Then Exit For
            Next
            Select Case nazoCount
                Case 1
                    '最下段の0を追加しないようにする
                    For j As Integer = rows To 1 Step -1
                        puyoLineFlag = False
                        For i As Integer = cols To 1 Step -1
                            color = .Items(i, j)

                            If color >= 10 Then color = EPuyo.Hole

                            ' A row above the bottom whose rightmost cell is a hole gets a '.'
                            ' after its trimmed content to mark where it ends. A full row gets
                            ' none because its six characters already make one row when the
                            ' decoder pads segments to multiples of six. An all-hole row becomes a
                            ' lone '.', which decodes as an empty row.
                            If puyoLineFlag = False AndAlso color = EPuyo.Hole Then
                                'ラインが空なら桁数を質問しない
                                If j < rows AndAlso i = 6 Then fieldString = "." & fieldString
                            Else
                                puyoLineFlag = True
                            End If

                            If puyoLineFlag = True Then
                                fieldString = DATA_CHARS.Substring(color, 1) & fieldString
                            End If
                        Next i
                    Next j
                    ' Leading '.' characters come from empty rows at the top and are stripped;
                    ' DecodeField's left-padding to 78 restores those rows as holes. Example: a
                    ' field whose only non-hole cell is an 8 in the bottom-left corner encodes as
                    ' "~8".
                    While fieldString.Length > 0
                        If fieldString.Substring(0, 1) <> "." Then Exit While
                        fieldString = fieldString.Substring(1, fieldString.Length - 1)
                    End While
                    fieldString = "~" & fieldString
                Case Else
                    ' フィールド
                    emptyFlag = False
                    ' Packed form: each character holds a cell pair as left * 8 + right. Zero
                    ' pairs before the first non-zero pair are skipped, and every pair after it is
                    ' written, zeros included. Example: if the only non-zero cell is a 1 in column
                    ' 6 of the last row, idx is 1 and the string is "1"; an all-zero field gives
                    ' "".
                    For row = 1 To rows
                        For mCnt As Integer = 0 To 2
                            Dim col2 As Integer = (mCnt * 2)
                            Dim col1 = .Items(col2 + 1, row)
                            Dim col3 = .Items(col2 + 2, row)
                            If (col1 >= &H8) Then col1 = 0
                            If (col3 >= &H8) Then col3 = 0
                            Dim idx As Integer = (col1 * 8) + col3
                            If idx > 0 Then emptyFlag = True
                            If emptyFlag Then fieldString &= DATA_CHARS.Substring(idx, 1)
                        Next
                    Next
            End Select
        End With

        Return fieldString
    End Function

    ''' <summary>
    ''' 指示文字列エンコード
    ''' </summary>
    ''' <param name="order">指示</param>
    ''' <returns>指示文字列</returns>
    Private Shared Function EncodeOrder(ByVal order As PuyoSet.COrder, ByVal orderMax As Integer) As String
        Dim orderString As String = ""

        ' At most WebOrderCountMax steps are examined, and export stops once orderMax steps are
        ' written. Steps whose Puyo1 is outside 1 to 6 are skipped and don't count toward
        ' orderMax.
        Dim orderCnt As Integer = Math.Min(order.Count, App.Config.Safety.WebOrderCountMax)
        Dim exportCount As Integer = 0
        For orderIndex As Integer = 0 To orderCnt - 1
            If exportCount >= orderMax Then Exit For
            With order(orderIndex)
                Dim puyoIndex As Integer
                Select Case .Puyo1
                    Case 1 To 5
                        ' ぷよ
                        puyoIndex = ((.Puyo2 - 1) * 6 + (.Puyo1 - 1)) * 2
                        ' For a piece the code character is twice (Puyo2 - 1) * 6 + (Puyo1 - 1),
                        ' always even, which DecodeOrder reads back through code Mod 6 and code \
                        ' 6. Example: Puyo1 1 and Puyo2 2 give 12, which is 'c'.
                        orderString &= DATA_CHARS.Substring(puyoIndex, 1)

                        ' 軸落下位置
                        Select Case .Col
                            ' Columns 1 to 6 give the even value twice (Direction * 6 + Col - 1);
                            ' direction 3 and column 6 give the largest, 46. Any other column
                            ' writes the odd value 12 * EndFlag + 1, from which the decoder sets
                            ' Col to 7 and recovers EndFlag.
                            Case 1 To 6
                                puyoIndex = ((.Direction * 6) + (.Col - 1)) * 2
                            Case Else
                                'WAIT / STOP
                                puyoIndex = 12 * .EndFlag + 1
                        End Select
                        orderString &= DATA_CHARS.Substring(puyoIndex, 1)
                        exportCount += 1
                    ' A nuisance step writes twice (BaseCount * 6 + 5), with BaseCount capped at 4
                    ' so the code stays at 29, below the wait and stop codes 30 and 31. The value
                    ' character is AddValue itself, which must be from 0 to 63.
                    Case 6
                        ' じゃま？
                        puyoIndex = ((Math.Min(4, .BaseCount) * 6) + (.Puyo1 - 1)) * 2
                        orderString &= DATA_CHARS.Substring(puyoIndex, 1)
                        orderString &= DATA_CHARS.Substring(.AddValue, 1)
                        exportCount += 1
                End Select
            End With
        Next

        Return orderString
    End Function

    ''' <summary>
    ''' 操作条件エンコード
    ''' </summary>
    ''' <param name="simuData">シミュマップ</param>
    ''' <returns>操作条件文字列</returns>
    Private Shared Function EncodeCondition(ByVal simuData As PuyoSet.CSimuData) As String
        Dim conditionString As String = ""

        With simuData
            ' Erase counts 0 and 4 are left out. Any other count is written as "0" plus its
            ' DATA_CHARS character, so it must be from 1 to 63; DecodeCondition reads it back from
            ' position 1.
            Select Case .EraseCount
                Case 0, 4
                    '不要
                Case Else
                    ' 消し数指定
                    conditionString = "0" & DATA_CHARS.Substring(.EraseCount, 1)
            End Select
        End With
        Return conditionString
    End Function

    ''' <summary>
    ''' なぞエンコード
    ''' </summary>
    ''' <param name="Nazo">なぞ</param>
    ''' <returns>なぞ文字列</returns>
    Private Shared Function EncodeNazo(ByVal Nazo As PuyoSet.CNazo) As String
        Dim NazoString As String = ""

        With Nazo
            ' The nazo section is written only when NazoIndex is above 0, as three characters that
            ' DecodeNazo reads back in the same order; an empty result lets EncodeQueryString drop
            ' the section.
            If .NazoIndex > 0 Then
                NazoString &= DATA_CHARS.Substring(.NazoIndex, 1)
                NazoString &= DATA_CHARS.Substring(.NazoColor, 1)
                NazoString &= DATA_CHARS.Substring(.NazoCount, 1)
            End If
        End With
        Return NazoString
    End Function

#End Region

End Class
