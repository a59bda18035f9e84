' Converts a CSimuData to and from a web simulator URL whose query holds up to four
' underscore-separated segments: start field, move orders, nazo settings and erase count.
' DecodeURL picks the mode from the URL path and passes the text after "?" to DecodeQueryString,
' which fills each segment into a new or caller-supplied CSimuData through the Decode* helpers and
' then calls MoveFirst. EncodeURL goes the other way through EncodeQueryString and the Encode*
' helpers, dropping trailing empty segments. Every segment writes one 6-bit value per character by
' its index in DATA_CHARS, so each Encode* and its Decode* partner must change together.
#Region "Imports"
Imports Puyo = PuyoSet
#End Region

''' <summary>
''' SimuData と Web の URL との相互変換
''' (http://puyosimu.net/)
''' </summary>
Public Class CUrlPuyoSimuNet

#Region "Const"
    ''' <summary>
    ''' The https base is the only prefix EncodeURL writes; the http form is only accepted by
    ''' CheckUrl.
    ''' </summary>
    Private Const URL_BASE As String = "https://puyosimu.net/"
    Private Const URL_ETC As String = "http://puyosimu.net/"
    Private Const URL_EDIT As String = "edit/"
    Private Const URL_SIMU As String = "simu/"
    Private Const URL_VIEW As String = "view/"
    Private Const URL_NAZO As String = "nazo/"
    ''' <summary>
    ''' Sixty-four symbols, so one character carries a 6-bit value equal to its index. For example,
    ''' 'a' is 10 and 'w' is 32. Every encoder and decoder in this class relies on this exact order.
    ''' </summary>
    Private Const DATA_CHARS As String = "0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ.-"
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

        ' A plain prefix test, so any path or query after either base prefix is accepted.
        If url.StartsWith(URL_ETC) Then
            Return True
        End If

        Return url.StartsWith(URL_BASE)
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
        ' SimuData モードを判定
        '------------------------------------
        Dim mode As Puyo.CSimuData.EMode
        ' Contains is tested on the whole URL in this order, and the first path marker found wins.
        ' Edit is the fallback, which also covers URLs with no marker at all, such as ".../?abc".
        If url.Contains(URL_SIMU) Then
            mode = Puyo.CSimuData.EMode.Simu

        ElseIf url.Contains(URL_VIEW) Then
            mode = Puyo.CSimuData.EMode.View

        ElseIf url.Contains(URL_NAZO) Then
            mode = Puyo.CSimuData.EMode.Nazo

        Else
            mode = Puyo.CSimuData.EMode.Edit
        End If

        '----------------------------------------------------
        ' URL からクエリ文字列を抽出。
        ' 存在しない場合、文字列の長さが 0 になることに注意
        '----------------------------------------------------
        Dim i As Integer = url.IndexOf("?")
        Dim Query As String

        ' A "?" at index 0 is treated like no "?" at all. The empty query then decodes to a
        ' cleared field and a single empty order.
        If 1 <= i Then
            Query = Right(url, url.Length - (i + 1))
        Else
            Query = ""
        End If

        '----------------------------------------------------
        ' クエリ文字列から SimuData を生成
        '----------------------------------------------------
        Dim SimuData As Puyo.CSimuData = DecodeQueryString(Query)
        ' The mode comes from the path, not the query, so it is set after decoding;
        ' DecodeQueryString never sets it.
        SimuData.Mode = mode

        Return SimuData
    End Function

    ''' <summary>
    ''' クエリ文字列を解析し、SimuData オブジェクトを生成する
    ''' </summary>
    ''' <param name="queryString">
    ''' 解析したい文字列
    ''' </param>
    ''' <returns>
    ''' 生成した SimuData オブジェクト
    ''' </returns>
    ''' <remarks>
    ''' SimuData オブジェクトが渡されなかった場合、
    ''' 新しい SimuData オブジェクトが生成される
    ''' </remarks>
    Public Shared Function DecodeQueryString(ByVal queryString As String) As Puyo.CSimuData

        Return DecodeQueryString(queryString, Nothing)
    End Function

    ''' <summary>
    ''' クエリ文字列を解析し、SimuData オブジェクトに反映する
    ''' </summary>
    ''' <param name="queryString">
    ''' 解析したい文字列
    ''' </param>
    ''' <param name="simuData">
    ''' 反映したい SimuData オブジェクト
    ''' </param>
    ''' <returns>
    ''' SimuData オブジェクト
    ''' </returns>
    ''' <remarks>
    ''' SimuData オブジェクトが渡されなかった場合、
    ''' 新しい SimuData オブジェクトが生成される
    ''' </remarks>
    Public Shared Function DecodeQueryString(ByVal queryString As String, ByVal simuData As Puyo.CSimuData) As Puyo.CSimuData

        ' A passed-in object is filled in place and returned. Any segment missing from the query
        ' leaves that member as it was, because only the present segments are decoded.
        If simuData Is Nothing Then
            simuData = New Puyo.CSimuData()
        End If

        '----------------------------------------------------
        ' クエリ文字列を分割
        '----------------------------------------------------
        Dim Items() As String

        ' Split always returns at least one element, so an empty query still reaches DecodeField
        ' with "" and clears the start field.
        Items = queryString.Split(CChar("_"))

        With simuData
            ' .StartField
            If 1 <= Items.Length Then
                ' Each decoder receives the current member, clears and refills it, and returns it.
                ' A member that is Nothing is replaced by a new object.
                .StartField = DecodeField(Items(0), .StartField)
            End If

            ' .OrderList
            If 2 <= Items.Length Then
                .OrderList = DecodeOrder(Items(1), .OrderList)
            End If

            ' .Nazo
            If 3 <= Items.Length Then
                .Nazo = DecodeNazo(Items(2), .Nazo)
            End If
        End With

        ' .EraseCount
        If 4 <= Items.Length Then
            ' The erase count is written straight onto simuData rather than returned, so it runs
            ' outside the With block.
            DecodeCondition(Items(3), simuData)
        End If

        ' Runs after all segments are in, so the object starts from the decoded start field and
        ' first order.
        simuData.MoveFirst()

        Return simuData
    End Function
#End Region

#Region "プライベート"
    ''' <summary>
    ''' フィールド文字列からフィールドオブジェクトを生成する
    ''' </summary>
    ''' <param name="fieldString">
    ''' フィールド文字列
    ''' </param>
    ''' <param name="field">
    ''' フィールドオブジェクト
    ''' </param>
    ''' <returns>
    ''' フィールドオブジェクト
    ''' </returns>
    ''' <remarks>
    ''' フィールドオブジェクトが渡されなかった場合、
    ''' 新しいフィールドオブジェクトが生成される
    ''' </remarks>
    Public Shared Function DecodeField(ByVal fieldString As String, ByVal field As Puyo.CField) As Puyo.CField

        ' Reuses and clears the caller's field, so cells that the string does not mention end up
        ' 0.
        If field IsNot Nothing Then
            field.Clear()
        Else
            field = New Puyo.CField()
        End If

        '----------------------------------------------------
        ' 旧バージョン形式かどうか (先頭が "~")
        '----------------------------------------------------
        Dim vOldFromat As Integer

        ' A leading "~" marks the column-wise format that EncodeField emits when any cell holds 8
        ' or more. Every "~" is then removed from the string, not only the first.
        If (1 <= fieldString.Length AndAlso fieldString.Substring(0, 1) = "~") Then
            ' 旧バージョン形式を見分けるためのマーク
            fieldString = fieldString.Replace("~", "")
            vOldFromat = 1
        Else
            vOldFromat = 0
        End If

        Select Case vOldFromat
            Case 1
                '------------------------------------------------
                ' 旧バージョン形式 (列の区切り文字 ".")
                '------------------------------------------------
                Dim sa() As String = fieldString.Split(CChar("."))
                ' Columns are separated by "." and only the first 6 are read. For example,
                ' "~12..3" gives column 1 the values 1 and 2, an empty column 2, and column 3 the
                ' value 3.
                Dim vColsMax As Integer = Math.Min(6, sa.Length)
                For vCol As Integer = 0 To vColsMax - 1
                    Dim vCol1 As Integer = vCol + 1
                    Dim vStr As String = sa(vCol)
                    ' Each column string runs from row 13 toward row 1, so character 0 lands in
                    ' row 13 and at most 13 characters are read. A short column leaves its
                    ' remaining rows at 0.
                    Dim vRowsMax As Integer = Math.Min(13, vStr.Length)

                    For vRow As Integer = 0 To vRowsMax - 1
                        Dim vRow_1 As Integer = (13 - vRow)
                        Dim vChr As String = vStr.Substring(vRow, 1)
                        Select Case vChr
                            ' Digits 1 to 9 and their letter aliases map to cell values 1 to 9.
                            ' Any other character, including "0", clears the cell.
                            Case "1", "r", "R" : field(vCol1, vRow_1) = 1
                            Case "2", "g", "G" : field(vCol1, vRow_1) = 2
                            Case "3", "b", "B" : field(vCol1, vRow_1) = 3
                            Case "4", "y", "Y" : field(vCol1, vRow_1) = 4
                            Case "5", "p", "P" : field(vCol1, vRow_1) = 5
                            Case "6", "o", "O", "j", "J" : field(vCol1, vRow_1) = 6
                            Case "7", "w", "W" : field(vCol1, vRow_1) = 7
                            Case "8", "t", "T", "i", "I" : field(vCol1, vRow_1) = 8
                            Case "9", "k", "K" : field(vCol1, vRow_1) = 9
                            Case Else : field(vCol1, vRow_1) = 0
                        End Select
                    Next
                Next
            Case Else
                '------------------------------------------------
                ' 現行バージョン形式
                ' 1 文字に 2 セル分 (各 3 bit) を持たせる。
                ' 39 文字に満たない場合は前に 0 を付け足す
                '------------------------------------------------
                Do While fieldString.Length < 39
                    ' Encoding drops leading all-empty characters, so padding with "0" (value 0)
                    ' restores them. The string then has exactly 39 characters, 13 rows × 3 column
                    ' pairs, and the last character always belongs to row 13.
                    fieldString = "0" & fieldString
                Loop

                Dim vLength As Integer = fieldString.Length
                For vRow As Integer = 1 To 13
                    For vCol As Integer = 0 To 2
                        ' Characters run row by row, three per row, and each covers columns (1,2),
                        ' (3,4) or (5,6). For example, index 36 is row 13, pair 0.
                        Dim vStrIndex As Integer = ((vRow - 1) * 3 + vCol)
                        Dim vCol1 As Integer = vCol * 2 + 1
                        If vStrIndex < vLength Then
                            ' A character outside DATA_CHARS gives -1 and is skipped. Its two
                            ' cells keep the 0 left by Clear.
                            Dim vChr As Integer = DATA_CHARS.IndexOf(fieldString.Substring(vStrIndex, 1))
                            If 0 <= vChr Then
                                ' Example: 'w' = 32 gives 32 \ 8 = 4 in the odd column and 32 Mod
                                ' 8 = 0 in the even column.
                                field(vCol1, vRow) = (vChr \ 8)             ' 上位 3 bit
                                field(vCol1 + 1, vRow) = (vChr Mod 8)       ' 下位 3 bit
                            End If
                        End If
                    Next
                Next
        End Select

        Return field
    End Function

    ''' <summary>
    ''' 手順文字列から手順リストを生成する
    ''' </summary>
    ''' <param name="orderString">
    ''' 手順文字列
    ''' </param>
    ''' <param name="orderList">
    ''' 手順リスト
    ''' </param>
    ''' <returns>
    ''' 手順リスト
    ''' </returns>
    ''' <remarks>
    ''' 手順リストが渡されなかった場合、
    ''' 新しい手順リストが生成される
    ''' </remarks>
    Private Shared Function DecodeOrder(ByVal orderString As String, ByVal orderList As Puyo.COrderList) As Puyo.COrderList

        If orderList IsNot Nothing Then
            orderList.Clear()
        Else
            orderList = New Puyo.COrderList()
        End If

        Dim i As Integer
        Dim order As New Puyo.COrder()
        Dim vFrameIndex As Integer = -1
        ' Each move takes two characters, and a trailing odd character is ignored. An empty string
        ' skips the loop, but one empty COrder is still added at the end.
        For i = 1 To (orderString.Length \ 2)
            ' Characters outside DATA_CHARS are read as 0 by Math.Max, so an unknown first
            ' character decodes as an empty entry.
            Dim vFirst As Integer = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((i - 1) * 2, 1)))
            Dim vSecond As Integer = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((i - 1) * 2 + 1, 1)))
            ' Bit 5 of the first character is a parity flag that EncodeOrder alternates between
            ' consecutive orders (orderIndex Mod 2). A change in this flag is the only order
            ' boundary.
            Dim vFrame As Integer = vFirst \ 32

            If vFrameIndex < 0 Then
                vFrameIndex = vFrame
            End If

            ' When the parity flips, the order built so far is closed and a new one starts. Two
            ' adjacent orders that happen to share a parity are therefore read back as one.
            If vFrame <> vFrameIndex Then
                orderList.Add(order)
                order = New Puyo.COrder()
                vFrameIndex = vFrame
            End If

            ' The low 5 bits select the kind: 0 is an empty entry, 1 to 25 a colour pair, 26 to 30
            ' garbage, and 31 a wait.
            Select Case (vFirst Mod 32)
                Case 0
                    '----------------------------
                    ' 空のデータ
                    '----------------------------
                    order.Add(New Puyo.COrderData())
                Case 1 To 25
                    '----------------------------
                    ' 1 情報を 2 文字で表す
                    '----------------------------
                    ' 1 byte 目
                    Dim vTemp As Integer = vFirst Mod 32 - 1
                    Dim order_new As New Puyo.COrderData()
                    With order_new
                        ' The inverse of EncodeOrder's 1 + (Puyo1-1)*5 + (Puyo2-1). Example: 8
                        ' gives vTemp 7, so Puyo1 = 7 \ 5 + 1 = 2 and Puyo2 = 7 Mod 5 + 1 = 3.
                        .Puyo1 = vTemp \ 5 + 1
                        .Puyo2 = vTemp Mod 5 + 1
                    End With

                    ' 2 byte 目
                    Select Case vSecond
                        ' Values 0 to 3 carry no position: Col becomes 7 and the value is stored
                        ' as EndFlag.
                        Case 0 To 3
                            '----------------------------
                            ' 2 end_f
                            '----------------------------
                            With order_new
                                .Col = 7
                                .EndFlag = (vSecond Mod 4)
                            End With
                        Case 4 To 27
                            With order_new
                                ' Column in the high part and Direction in the low 2 bits.
                                ' Example: 13 gives Col 3 and Direction 1, matching EncodeOrder's
                                ' Col*4 + Direction.
                                .Col = (vSecond \ 4)
                                .Direction = (vSecond Mod 4)
                            End With
                        ' Values 28 to 63 fall outside columns 1 to 6 and are read as column 7
                        ' with EndFlag 0.
                        Case Else
                            With order_new
                                .Col = 7
                                .EndFlag = 0
                            End With
                    End Select

                    order.Add(order_new)
                Case 26 To 30
                    '----------------------------
                    ' ゴミ
                    ' 1 byte 目に BaseCount を加算し、
                    ' 2 byte 目に AddValue を入れる
                    '----------------------------
                    ' 1 byte 目
                    Dim vTemp As Integer = vFirst Mod 32 - 26
                    Dim order_new As New Puyo.COrderData()
                    With order_new
                        ' Puyo1 6 marks garbage. BaseCount 0 to 4 comes from the first character's
                        ' offset from 26, and AddValue takes the whole second character.
                        .Puyo1 = 6
                        .BaseCount = vTemp
                        .AddValue = vSecond                 ' 0 以上 63 以下
                    End With
                    order.Add(order_new)
                Case 31
                    '----------------------------
                    ' ウエイト
                    '----------------------------
                    Dim order_new As New Puyo.COrderData()
                    With order_new
                        ' Puyo1 8 marks a wait, and its length is the second character's full 0 to
                        ' 63 value.
                        .Puyo1 = 8
                        .WaitCount = vSecond
                    End With
                    order.Add(order_new)
                Case Else

            End Select
        Next

        ' The last order has no following parity change to close it, so it is added here. The list
        ' therefore always holds at least one order.
        orderList.Add(order)

        Return orderList
    End Function

    ''' <summary>
    ''' 謎文字列から謎オブジェクトを生成する
    ''' </summary>
    ''' <param name="NazoString">
    ''' 謎文字列
    ''' </param>
    ''' <param name="Nazo">
    ''' 謎オブジェクト
    ''' </param>
    ''' <returns>
    ''' 謎オブジェクト
    ''' </returns>
    ''' <remarks>
    ''' 謎オブジェクトが渡されなかった場合、
    ''' 新しい謎オブジェクトが生成される
    ''' </remarks>
    Private Shared Function DecodeNazo(ByVal NazoString As String, ByVal Nazo As Puyo.CNazo) As Puyo.CNazo

        Dim i As Integer
        Dim vChar As String
        Dim vValue As Integer

        If Nazo IsNot Nothing Then
            Nazo.Clear()
        Else
            Nazo = New Puyo.CNazo()
        End If
        With Nazo
            For i = 0 To (NazoString.Length - 1)
                vChar = NazoString.Substring(i, 1)
                ' An unknown character yields -1, which is stored as is.
                vValue = DATA_CHARS.IndexOf(vChar)
                ' Only the first three characters matter: they give the index, colour and count,
                ' in that order. Extra characters are ignored, and missing ones leave the cleared
                ' defaults.
                Select Case (i)
                    Case 0
                        '---------------------------
                        ' 1 謎番号
                        '---------------------------
                        .NazoIndex = vValue
                    Case 1
                        '---------------------------
                        ' 2 謎色
                        '---------------------------
                        .NazoColor = vValue
                    Case 2
                        '---------------------------
                        ' 3 消し数
                        '---------------------------
                        .NazoCount = vValue
                End Select
            Next
        End With

        Return Nazo
    End Function

    ''' <summary>
    ''' 消し数文字列をから消し数を SimuData オブジェクトに反映する
    ''' </summary>
    ''' <param name="conditionString">
    ''' 消し数文字列
    ''' </param>
    ''' <param name="simuData">
    ''' 反映したい SimuData オブジェクト
    ''' </param>
    Private Shared Sub DecodeCondition(ByVal conditionString As String, ByVal simuData As Puyo.CSimuData)

        Dim i As Integer
        Dim vChar As String
        Dim vValue As Integer
        With simuData
            For i = 0 To conditionString.Length - 1
                vChar = conditionString.Substring(i, 1)
                vValue = DATA_CHARS.IndexOf(vChar)
                Select Case i
                    Case 0
                        '----------------------------------------------------
                        ' 1 消し数
                        '----------------------------------------------------
                        .EraseCount = vValue
                        ' An unknown character (-1) and 0 both fall back to 4. This matches
                        ' EncodeCondition, which omits 4 as the default.
                        If .EraseCount <= 0 Then
                            .EraseCount = 4
                        End If
                End Select
            Next
        End With
    End Sub

#End Region

#Region "クラス解析 SimuData > Web の URL"
#Region "パブリック"
    ''' <summary>
    ''' SimuData オブジェクトを URL に変換
    ''' </summary>
    ''' <param name="simuData">
    ''' 変換したい SimuData オブジェクト
    ''' </param>
    ''' <param name="orderMax">
    ''' 変換したフレーム数の上限値
    ''' </param>
    ''' <returns>
    ''' 生成した URL
    ''' </returns>
    Public Shared Function EncodeURL(ByVal simuData As Puyo.CSimuData, _
                                     ByVal orderMax As Integer) As String
        '----------------------------------------------------
        ' モードに応じた URL を取得
        '----------------------------------------------------
        Dim url As String
        ' Always writes the https base. The path marker chosen here is what DecodeURL's Contains
        ' checks read back.
        Select Case simuData.Mode
            Case Puyo.CSimuData.EMode.Simu
                url = URL_BASE & URL_SIMU

            Case Puyo.CSimuData.EMode.View
                url = URL_BASE & URL_VIEW

            Case Puyo.CSimuData.EMode.Nazo
                url = URL_BASE & URL_NAZO

            Case Else
                url = URL_BASE & URL_EDIT
        End Select

        '----------------------------------------------------
        ' クエリー文字列を生成
        '----------------------------------------------------
        Dim Query As String = EncodeQueryString(simuData, orderMax)
        ' EncodeQueryString always returns at least the field segment, so the bare URL appears
        ' only when that is empty too.
        If 0 < Query.Length Then
            Return String.Format("{0}?{1}", url, Query)
        Else
            Return url
        End If
    End Function

    ''' <summary>
    ''' SimuData オブジェクトからクエリー文字列を生成
    ''' </summary>
    ''' <param name="simuData">
    ''' 変換したい SimuData オブジェクト
    ''' </param>
    ''' <param name="orderMax">
    ''' 変換したフレーム数の上限値
    ''' </param>
    ''' <returns>
    ''' 生成したクエリー文字列
    ''' </returns>
    Public Shared Function EncodeQueryString(ByVal simuData As Puyo.CSimuData, _
                                             ByVal orderMax As Integer) As String
        Dim vQuery As String = ""

        Dim vField As String = EncodeField(simuData.StartField)
        Dim vOrder As String = EncodeOrderList(simuData.OrderList, orderMax)
        Dim vNazo As String = EncodeNazo(simuData.Nazo)
        Dim vCondition As String = EncodeCondition(simuData)

        ' Trailing empty segments are dropped, but inner ones are kept. For example, empty nazo
        ' with condition "5" gives "field_order__5", so the condition stays in the fourth slot
        ' that DecodeQueryString reads.
        If 0 < vCondition.Length Then
            vQuery = String.Format("{0}_{1}_{2}_{3}", vField, vOrder, vNazo, vCondition)
        ElseIf 0 < vNazo.Length Then
            ' 後段が空の場合は削る
            vQuery = String.Format("{0}_{1}_{2}", vField, vOrder, vNazo)
        ElseIf 0 < vOrder.Length Then
            vQuery = String.Format("{0}_{1}", vField, vOrder)
        Else
            vQuery = String.Format("{0}", vField)
        End If

        Return vQuery
    End Function
#End Region

#Region "プライベート"
    ''' <summary>
    ''' フィールドオブジェクトをフィールド文字列に変換
    ''' </summary>
    ''' <param name="field">
    ''' 変換したいフィールドオブジェクト
    ''' </param>
    ''' <returns>
    ''' 生成したフィールド文字列
    ''' </returns>
    Private Shared Function EncodeField(ByVal field As Puyo.CField) As String
        Dim vField As String = ""

        With field
            Dim vCols As Integer = .Cols
            Dim vRows As Integer = .Rows

            '------------------------------------------------
            ' 旧バージョン形式が必要か
            ' (現行バージョン形式は 8 以上の値を扱えない)
            '------------------------------------------------
            Dim vOldFromat As Integer = 0

            ' Any cell of 8 or more forces the column-wise format, since the packed format gives
            ' each cell only 3 bits (0 to 7).
            For vRow As Integer = 1 To vRows
                For vCol As Integer = 1 To vCols
                    If 8 <= field(vCol, vRow) Then
                        vOldFromat = 1
                    End If
                    If vOldFromat = 1 Then Exit For
                Next
                If vOldFromat = 1 Then Exit For
            Next

            Select Case vOldFromat
                Case 1
                    '------------------------------------------------
                    ' 旧バージョン形式
                    '------------------------------------------------
                    Dim vRow As Integer
                    Dim vCol As Integer
                    Dim vChr As Integer
                    For vCol = 1 To vCols
                        ' Starts one past the last row. The scan below moves it to the first
                        ' occupied row, and a column with no cells keeps it, so the reverse loop
                        ' below does not run and the column encodes as "".
                        Dim vActiveRow As Integer = (vRows + 1)

                        For vRow = 1 To vRows
                            If 1 <= field(vCol, vRow) Then
                                vActiveRow = vRow
                                Exit For
                            End If
                        Next
                        Dim vTemp As String = ""
                        ' Writes from the last row back to the first occupied row, the order
                        ' DecodeField reads (character 0 to row 13). Empty cells above the highest
                        ' puyo are omitted.
                        For vRow = vRows To vActiveRow Step -1
                            vChr = field(vCol, vRow)
                            ' Values of 10 or more have no single-digit form and are written as
                            ' "0", which DecodeField reads back as empty.
                            If vChr >= 10 Then vChr = 0
                            vTemp = vTemp & DATA_CHARS.Substring(vChr, 1)
                        Next
                        If vCol = 1 Then
                            vField = vTemp
                        Else
                            vField = vField & "." & vTemp
                        End If
                    Next
                    ' Empty trailing columns leave bare separators, which are trimmed. Empty
                    ' columns between filled ones keep their "." so that later columns stay in
                    ' place.
                    Do While (0 < vField.Length) AndAlso (vField.Substring(vField.Length - 1, 1) = ".")
                        vField = vField.Substring(0, vField.Length - 1)
                    Loop

                    ' The "~" prefix is the only thing DecodeField uses to choose the column-wise
                    ' decoder.
                    vField = "~" & vField

                Case Else
                    '------------------------------------------------
                    ' 現行バージョン形式 (デフォルト)
                    '   1 セルを 3 bit とし、
                    '   1 つの文字 (64 の文字セット) に
                    '   2 セル分を持たせる。
                    '   先頭の空き部分は省く
                    '------------------------------------------------
                    Dim vRow As Integer
                    Dim vCol As Integer
                    Dim vValue As Integer
                    Dim vPuyo_1 As Integer
                    Dim vPuyo_2 As Integer
                    Dim vZero As Boolean = False
                    ' Columns are paired as (1,2), (3,4) and (5,6). This packed form only covers
                    ' six columns, whatever Cols is.
                    For vRow = 1 To vRows
                        For vCol = 0 To 2
                            Dim vCol_1 As Integer = (vCol * 2)
                            vPuyo_1 = field(vCol_1 + 1, vRow)
                            vPuyo_2 = field(vCol_1 + 2, vRow)
                            ' Never reached in practice, because any cell of 8 or more already
                            ' selected the column-wise format above. It keeps the value within 3
                            ' bits.
                            If 8 <= vPuyo_1 Then vPuyo_1 = 0
                            If 8 <= vPuyo_2 Then vPuyo_2 = 0
                            vValue = (vPuyo_1 * 8 + vPuyo_2)
                            ' Once a non-zero pair is seen, every later pair is written, zeros
                            ' included. Only the leading run of empty pairs is dropped, and
                            ' DecodeField restores it by padding to 39.
                            If 1 <= vValue Then
                                vZero = True
                            End If
                            ' Example: if only column 1 of row 13 holds 4, the output is "w00"
                            ' (32, 0, 0).
                            If vZero Then
                                vField = vField & DATA_CHARS.Substring(vValue, 1)
                            End If
                        Next
                    Next
            End Select
        End With

        Return vField
    End Function

    ''' <summary>
    ''' 手順リストを手順文字列に変換
    ''' </summary>
    ''' <param name="orderList">
    ''' 変換したい手順リスト
    ''' </param>
    ''' <param name="orderMax">
    ''' 変換したフレーム数の上限値
    ''' </param>
    ''' <returns>
    ''' 生成した手順文字列
    ''' </returns>
    Private Shared Function EncodeOrderList(ByVal orderList As Puyo.COrderList, _
                                            ByVal orderMax As Integer) As String
        Dim vOrder As String = ""

        Dim vCount As Integer = orderList.Count
        ' Each order gets its own index so that EncodeOrder can flip the parity bit between
        ' neighbours. That flip is the only separator DecodeOrder has.
        For orderIndex As Integer = 0 To vCount - 1
            Dim order As Puyo.COrder = orderList(orderIndex)
            vOrder = vOrder & EncodeOrder(orderIndex, order, orderMax)
        Next

        Return vOrder
    End Function

    ''' <summary>
    ''' 手順を手順文字列に変換
    ''' </summary>
    ''' <param name="orderIndex">
    ''' 変換したい手順のインデックス
    ''' </param>
    ''' <param name="order">
    ''' 変換したい手順
    ''' </param>
    ''' <param name="orderMax">
    ''' 変換したフレーム数の上限値
    ''' </param>
    ''' <returns>
    ''' 生成した手順文字列
    ''' </returns>
    Private Shared Function EncodeOrder(ByVal orderIndex As Integer, _
                                        ByVal order As Puyo.COrder, _
                                        ByVal orderMax As Integer) As String
        Dim vOrder As String = ""

        Dim vCount As Integer = order.Count
        Dim vOrderDataIndex As Integer = 0
        For vIndex As Integer = 0 To (vCount - 1)
            ' orderMax counts encoded entries within each order, not characters or orders. Entries
            ' skipped by the Select below do not count.
            If vOrderDataIndex >= orderMax Then
                Exit For
            End If

            Dim oData As Puyo.COrderData = order(vIndex)
            With oData
                ' 最初のバイト
                Select Case .Puyo1
                    Case 1 To 5
                        ' Parity bit for this order, then 1 + (Puyo1-1)*5 + (Puyo2-1). Example:
                        ' colours 2 and 3 in an odd-indexed order give 32 + 1 + 5 + 2 = 40.
                        Dim vValue As Integer = (orderIndex Mod 2) * 32
                        vValue = vValue + 1
                        vValue = vValue + (.Puyo1 - 1) * 5
                        vValue = vValue + (.Puyo2 - 1)
                        vOrder = vOrder & DATA_CHARS.Substring(vValue Mod 64, 1)

                        ' 次のバイト
                        Select Case .Col
                            Case 1 To 6
                                ' Col*4 + Direction stays within 4 to 27 for columns 1 to 6, which
                                ' DecodeOrder reads as a position.
                                vValue = (.Col * 4 + .Direction)
                            Case Else
                                ' Any other column writes EndFlag, which DecodeOrder reads back as
                                ' column 7 when it is 0 to 3.
                                vValue = .EndFlag
                        End Select
                        vOrder = vOrder & DATA_CHARS.Substring(vValue Mod 64, 1)

                        vOrderDataIndex += 1
                    Case 6
                        ' Garbage uses 26 + BaseCount, which DecodeOrder keeps within 26 to 30
                        ' only while BaseCount stays within 0 to 4. Its second character is
                        ' AddValue Mod 64.
                        Dim vValue As Integer = (orderIndex Mod 2) * 32
                        vValue = vValue + 26
                        vValue = vValue + .BaseCount
                        vOrder = vOrder & DATA_CHARS.Substring(vValue Mod 64, 1)

                        vOrder = vOrder & DATA_CHARS.Substring(.AddValue Mod 64, 1)

                        vOrderDataIndex += 1
                    Case 8
                        ' ウエイト
                        Dim vValue As Integer = (orderIndex Mod 2) * 32
                        ' 31 is the wait marker, and the wait count is reduced Mod 64 to fit one
                        ' character.
                        vValue = vValue + 31
                        vOrder = vOrder & DATA_CHARS.Substring(vValue Mod 64, 1)

                        vOrder = vOrder & DATA_CHARS.Substring(.WaitCount Mod 64, 1)

                        vOrderDataIndex += 1
                End Select
            End With
        Next

        Return vOrder
    End Function

    ''' <summary>
    ''' 謎オブジェクトを謎文字列に変換
    ''' </summary>
    ''' <param name="Nazo">
    ''' 変換したい謎オブジェクト
    ''' </param>
    ''' <returns>
    ''' 生成した謎文字列
    ''' </returns>
    Private Shared Function EncodeNazo(ByVal Nazo As Puyo.CNazo) As String
        Dim vNazo As String = ""

        With Nazo
            ' A nazo index of 0 writes nothing. EncodeQueryString then drops the segment unless a
            ' condition follows.
            If 0 < .NazoIndex Then
                vNazo = vNazo & DATA_CHARS.Substring(.NazoIndex, 1)
                vNazo = vNazo & DATA_CHARS.Substring(.NazoColor, 1)
                vNazo = vNazo & DATA_CHARS.Substring(.NazoCount, 1)
            End If
        End With

        Return vNazo
    End Function

    ''' <summary>
    ''' SimuData オブジェクトを消し数文字列に変換
    ''' </summary>
    ''' <param name="simuData">
    ''' 変換したい SimuData オブジェクト
    ''' </param>
    ''' <returns>
    ''' 生成した消し数文字列
    ''' </returns>
    Private Shared Function EncodeCondition(ByVal simuData As Puyo.CSimuData) As String
        Dim vCondition As String = ""

        With simuData
            ' 0 and 4 are both omitted as the default. DecodeCondition turns an empty or 0 value
            ' back into 4.
            Select Case .EraseCount
                Case 0, 4
                Case Else
                    vCondition = DATA_CHARS.Substring(.EraseCount, 1)
            End Select

        End With

        Return vCondition
    End Function
#End Region
#End Region
End Class
