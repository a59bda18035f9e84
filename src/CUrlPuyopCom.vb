''' <summary>
''' Converts simulator data to and from a shareable URL whose path after the base holds the start
''' field, a move list and an optional puzzle condition. Decoding splits the text after the base on
''' "_" and "-", hands each piece to its field, move or puzzle decoder, then picks a mode from what
''' came back. Encoding runs the same pieces in reverse and joins them as field, "_" moves, "-"
''' puzzle, leaving out empty parts. Both directions share one 64-character alphabet in which a
''' character's index is its value, and the encode and decode tables mirror each other so a round
''' trip keeps values.
''' </summary>
Public Class CUrlPuyopCom
    Private Const URL_BASE As String = "http://www.puyop.com/s/"
    ''' <summary>
    ''' Ten digits, 26 lower-case, 26 upper-case and two brackets make 64 characters, so IndexOf
    ''' gives a 6-bit value from 0 to 63 and Substring(n, 1) turns one back into a character.
    ''' </summary>
    Private Const DATA_CHARS As String = _
                  "0123456789" + _
                  "abcdefghijklmnopqrstuvwxyz" + _
                  "ABCDEFGHIJKLMNOPQRSTUVWXYZ[]"
    Private Const SPLITTER As String = "/s/"

    ''' <summary>
    ''' True only when the base text starts at position 0, so the same base later in the string does
    ''' not count.
    ''' </summary>
    Public Shared Function CheckUrl(ByVal url As String) As Boolean
        'URLのベース部分が一致するか
        Return (url.IndexOf(URL_BASE) = 0)
    End Function

    ''' <summary>
    ''' Takes the text after the first "/s/" as the query; with no marker the query is empty and an
    ''' empty edit-mode result comes back.
    ''' </summary>
    Public Shared Function DecodeURL(ByVal url As String) As CSimuData
        Dim idx As Integer
        Dim qs As String

        idx = url.IndexOf(SPLITTER)
        ' The marker must come after at least one character, so a string that starts with "/s/" is
        ' treated like one without it.
        If idx >= 1 Then
            qs = Right(url, url.Length - (idx + SPLITTER.Length))
        Else
            qs = ""
        End If
        DecodeURL = DecodeQueryString(qs)
        ' Mode order matters: a puzzle condition wins over moves, and moves win over plain
        ' editing, so a URL with both moves and a puzzle opens in puzzle mode.
        If DecodeURL.Nazo.NazoIndex > 0 Then
            DecodeURL.Mode = CSimuData.EMode.Nazo
        ElseIf DecodeURL.Order.Count > 0 Then
            DecodeURL.Mode = CSimuData.EMode.Simu
        Else
            DecodeURL.Mode = CSimuData.EMode.Edit
        End If

    End Function

    ''' <summary>
    ''' Expects "field_moves-puzzle", for example "abc_b0c0-1a0" gives field "abc", moves "b0c0" and
    ''' puzzle "1a0". With no moves, "abc-1a0" still works, because the field is the text before the
    ''' first "_" and then before any "-".
    ''' </summary>
    Public Shared Function DecodeQueryString(ByVal queryString As String) As CSimuData
        Dim data() As String
        Dim data1() As String
        DecodeQueryString = New CSimuData
        With DecodeQueryString
            data = queryString.Split("_".ToCharArray)
            If data.Length >= 1 Then
                '開始フィールドデコード
                .StartField = DecodeField(data(0).Split("-".ToCharArray)(0), .StartField)
            End If
            If data.Length >= 2 Then
                '手順リストのデコード
                data1 = data(1).Split("-".ToCharArray)
                If data1.Length >= 1 Then
                    .OrderList = DecodeOrder(data1(0), .OrderList)
                End If
            End If

            'なぞデータ
            data = queryString.Split("-".ToCharArray)
            ' The puzzle part is whatever follows the first "-" in the whole string, up to a
            ' second "-" if one is there.
            If data.Length >= 2 Then
                .Nazo = DecodeNazo(data(1), .Nazo)
            End If

        End With
        ' Runs after every part is filled so the result starts at its first position.
        DecodeQueryString.MoveFirst()

    End Function

    ''' <summary>
    ''' Reuses and clears the passed field, or makes a new one, and returns it. A leading "="
    ''' selects one digit per cell; anything else packs two cells into one alphabet character.
    ''' </summary>
    Public Shared Function DecodeField(ByVal fieldString As String, ByVal field As CField) As CField
        If Not field Is Nothing Then
            field.Clear()
        Else
            field = New CField
        End If

        Dim startBase As Integer

        If fieldString.Length >= 1 AndAlso fieldString.Substring(0, 1) = "=" Then
            ' Removes every "=", not just the first one.
            fieldString = fieldString.Replace("=", "")
            startBase = 1
        Else
            startBase = 0
        End If

        Select Case startBase
            Case 1
                '直デコード
                With field
                    Dim c As String = fieldString
                    ' The encoder drops leading zero cells, so the text is left-padded back to 78
                    ' digits (13 rows of 6). If the text is longer than 78, only the first 78
                    ' digits are read.
                    Do While c.Length < 13 * 6
                        c = "0" + c
                    Loop
                    For row As Integer = 1 To 13
                        For col As Integer = 1 To 6
                            Dim pos As Integer = (row - 1) * 6 + (col - 1)
                            Dim tmp As String = c.Substring(pos, 1)
                            Dim pval As Integer
                            ' Digits 7 and 9 are swapped relative to the cell value, matching the
                            ' encoder, so cell value 7 travels as "9". Any non-digit becomes 1.
                            Select Case tmp
                                Case "0" : pval = 0
                                Case "1" : pval = 1
                                Case "2" : pval = 2
                                Case "3" : pval = 3
                                Case "4" : pval = 4
                                Case "5" : pval = 5
                                Case "6" : pval = 6
                                Case "7" : pval = 9
                                Case "8" : pval = 8
                                Case "9" : pval = 7
                                Case Else : pval = 1
                            End Select
                            .Items(col, row) = pval
                        Next
                    Next
                End With
            Case Else
                'base64
                With field
                    ' Restores the leading characters the encoder dropped, up to 39 characters
                    ' (three per row). Characters past the 39th are never read.
                    Do While fieldString.Length < (6 * 13) \ 2
                        fieldString = "0" + fieldString
                    Loop

                    Dim F_LEN As Integer = fieldString.Length
                    Dim myrow As Integer
                    Dim mycol As Integer
                    Dim basePos As Integer
                    Dim tmp As Integer

                    For myrow = 1 To 13
                        For mycol = 0 To 2
                            basePos = (myrow - 1) * 3 + mycol
                            ' A string over 39 characters cannot reach this branch after padding,
                            ' so this only matters if the padding target and loop bounds stop
                            ' agreeing.
                            If basePos < F_LEN Then
                                tmp = DATA_CHARS.IndexOf(fieldString.Substring(basePos, 1))
                                If tmp >= 0 Then

                                    ' The high three bits go to the left cell and the low three to
                                    ' the right. For example "z" (index 35) gives 4 and 3, and
                                    ' index 63 gives 7 and 7, so cells range from 0 to 7.
                                    .Items(mycol * 2 + 1, myrow) = (tmp \ 8)
                                    .Items(mycol * 2 + 2, myrow) = (tmp Mod 8)

                                Else
                                    ' A character outside the alphabet clears both cells instead
                                    ' of failing.
                                    .Items(mycol * 2 + 1, myrow) = 0
                                    .Items(mycol * 2 + 2, myrow) = 0
                                End If
                            Else
                                'データ計算上限を超過した
                            End If

                        Next
                    Next

                End With
        End Select
        Return field

    End Function

    ''' <summary>
    ''' Reads two characters per move into one new move sequence, which is added to the cleared or
    ''' new list. Only the first character of each pair sets the colours; the second is read but not
    ''' used.
    ''' </summary>
    Private Shared Function DecodeOrder(ByVal orderString As String, ByVal orderList As COrderList) As COrderList

        If Not orderList Is Nothing Then
            orderList.Clear()
        Else
            orderList = New COrderList
        End If

        Dim cnt As Integer
        Dim c1 As Integer
        Dim c2 As Integer

        Dim newData As COrder

        newData = New COrder

        cnt = 1

        ' A single character becomes one empty move. An empty string adds a sequence with no
        ' moves, and an odd trailing character is ignored.
        If orderString.Length = 1 Then
            newData.Add(New COrderData)
        Else
            Do While (cnt * 2) <= orderString.Length
                c1 = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((cnt - 1) * 2, 1)))
                c2 = Math.Max(0, DATA_CHARS.IndexOf(orderString.Substring((cnt - 1) * 2 + 1, 1)))

                ' Indexes 0 to 24 cover the 5×5 colour pairs. For example "b" (index 11) gives
                ' Puyo1 = 11\5+1 = 3 and Puyo2 = 11 Mod 5+1 = 2. Higher indexes give an empty
                ' move, but still use a slot.
                Select Case c1
                    Case 0 To 24
                        Dim od As COrderData
                        'コード範囲内
                        od = New COrderData
                        With od
                            .Puyo1 = (c1 \ 5) + 1
                            .Puyo2 = (c1 Mod 5) + 1
                        End With
                        newData.Add(od)
                    Case Else
                        'コードがない…
                        newData.Add(New COrderData)
                End Select

                cnt += 1
            Loop
        End If
        orderList.Add(newData)
        Return orderList

    End Function

    ''' <summary>
    ''' Reuses and clears the passed object, or makes a new one. Short input is padded on the right
    ''' with "0", so missing high characters count as zero.
    ''' </summary>
    Private Shared Function DecodeNazo(ByVal NazoString As String, ByVal Nazo As CNazo) As CNazo

        If Not Nazo Is Nothing Then
            Nazo.Clear()
        Else
            Nazo = New CNazo
        End If

        Dim nstr As String = NazoString

        Do While nstr.Length < 3
            nstr = nstr + "0"
        Loop
        Dim c1 As Integer = Math.Max(0, DATA_CHARS.IndexOf(nstr.Substring(0, 1)))
        Dim c2 As Integer = Math.Max(0, DATA_CHARS.IndexOf(nstr.Substring(1, 1)))
        Dim c3 As Integer = Math.Max(0, DATA_CHARS.IndexOf(nstr.Substring(2, 1)))
        ' The three characters are read lowest first, in base 64: c1 + 64·c2 + 4096·c3.
        Dim val16 As Integer = (c3 * 4096) + (c2 * 64) + c1

        ' Bits are laid out as count·128 + colour·16 + index. For example "1a0" gives 1 + 10·64 =
        ' 641, so count 641\128 = 5, colour (641\16) Mod 8 = 0 and index 641 Mod 16 = 1.
        Dim nazoCount As Integer = (val16 \ (8 * 16))
        Dim nc As Integer = ((val16 \ 16) Mod 8)
        Dim ni As Integer = (val16 Mod 16)

        With Nazo
            ' Code 0 maps to NazoIndex 0, which DecodeURL reads as "no puzzle".
            Select Case ni
                Case 1 : .NazoIndex = 2
                Case 2 : .NazoIndex = 10
                Case 3 : .NazoIndex = 11
                Case 4 : .NazoIndex = 12
                Case 5 : .NazoIndex = 13

                Case 6 : .NazoIndex = 30
                Case 7 : .NazoIndex = 31
                Case 8 : .NazoIndex = 32
                Case 9 : .NazoIndex = 33
                Case 10 : .NazoIndex = 40
                Case 11 : .NazoIndex = 41
                Case 12 : .NazoIndex = 42
                Case 13 : .NazoIndex = 43
                Case 14 : .NazoIndex = 44
                Case 15 : .NazoIndex = 45
                Case Else : .NazoIndex = 0
            End Select
            Select Case nc
                Case 0 : .NazoColor = 1
                Case 1 : .NazoColor = 2
                Case 2 : .NazoColor = 3
                Case 3 : .NazoColor = 4
                Case 4 : .NazoColor = 5
                ' Codes 5 and 6 map to colours 7 and 6, and code 7 maps to colour 0; EncodeNazo
                ' uses the inverse table.
                Case 5 : .NazoColor = 7
                Case 6 : .NazoColor = 6
                Case 7 : .NazoColor = 0
                Case Else : .NazoColor = 0
            End Select
            ' Three characters can hold a count of up to 2047, so anything above 63 is capped to
            ' fit the encoder's range.
            Select Case nazoCount
                Case 0 To 63
                    .NazoCount = nazoCount
                Case Else
                    '上限
                    .NazoCount = 63
            End Select

        End With

        Return Nazo

    End Function

    ''' <summary>
    ''' Returns the bare base when the field, moves and puzzle all encode to nothing.
    ''' </summary>
    Public Shared Function EncodeURL(ByVal simuData As CSimuData, ByVal orderMax As Integer) As String
        Dim qs As String
        Dim base As String
        base = URL_BASE
        qs = EncodeQueryString(simuData, orderMax)
        If qs.Length > 0 Then
            Return String.Format("{0}{1}", base, qs)
        Else
            Return base
        End If
    End Function

    ''' <summary>
    ''' Each separator is added only when its part is non-empty, and the decoder's split on "_" and
    ''' then "-" depends on this order.
    ''' </summary>
    Public Shared Function EncodeQueryString(ByVal simuData As CSimuData, ByVal orderMax As Integer) As String
        'orderMax : 末尾から何プヨ分の手順を含めるかを指定
        Dim qs As String = ""
        Dim fieldData As String
        Dim orderData As String
        Dim nazoData As String
        fieldData = EncodeField(simuData.StartField)
        orderData = EncodeOrder(simuData.Order, orderMax)
        nazoData = EncodeNazo(simuData.Nazo)

        qs = fieldData
        If orderData.Length > 0 Then qs += "_" + orderData
        If nazoData.Length > 0 Then qs += "-" + nazoData

        Return qs
    End Function

    ''' <summary>
    ''' Encodes rows 1 to Rows and columns 1 to Cols. The packed form always reads columns 1 to 6,
    ''' and the decoder assumes a 6×13 grid.
    ''' </summary>
    Private Shared Function EncodeField(ByVal field As CField) As String
        Dim s As String = ""
        Dim c As Integer
        Dim r As Integer

        Dim useSimpleType As Integer '0:2セル1文字タイプ  1:1セル1文字タイプ

        c = field.Cols
        r = field.Rows

        ' A cell value above 6 switches the whole field to the one-digit-per-cell form.
        useSimpleType = 0
        '数字部分はすべて2セル1文字で表現できるか？
        For row As Integer = 1 To r
            For col As Integer = 1 To c
                If field.Items(col, row) > 6 Then
                    useSimpleType = 1
                End If
                If useSimpleType = 1 Then Exit For
            Next
            If useSimpleType = 1 Then Exit For
        Next
        Select Case useSimpleType
            Case 1
                '=単純表現
                Dim zflag As Boolean = False
                For row As Integer = 1 To r
                    For col As Integer = 1 To c
                        Dim pv As Integer = field.Items(col, row)
                        Dim tmp As String
                        Select Case pv
                            Case 0 : tmp = "0"
                            Case 1 : tmp = "1"
                            Case 2 : tmp = "2"
                            Case 3 : tmp = "3"
                            Case 4 : tmp = "4"
                            Case 5 : tmp = "5"
                            Case 6 : tmp = "6"
                            Case 7 : tmp = "9"
                            Case 8 : tmp = "8"
                            Case 9 : tmp = "7"
                            Case Else : tmp = "0"
                        End Select

                        If s <> "0" Then
                            zflag = True
                        End If
                        If zflag Then
                            s += tmp
                        End If
                    Next

                Next
                s = "=" + s

            Case Else
                'usesimpleType = 0 のとき
                Dim zflag As Boolean = False
                For row As Integer = 1 To r
                    Dim localBase As Integer
                    Dim c1 As Integer
                    Dim c2 As Integer
                    Dim tmp As Integer

                    ' Three pairs per row: value = left·8 + right, so left 4 and right 3 give 35,
                    ' which is written as "z".
                    For localBase = 0 To 2
                        tmp = (localBase * 2)
                        c1 = field.Items(tmp + 1, row)
                        c2 = field.Items(tmp + 2, row)
                        ' Values of 8 or more would overflow the three bits and are written as 0.
                        If c1 >= 8 Then c1 = 0
                        If c2 >= 8 Then c2 = 0
                        'pairchar
                        tmp = c1 * 8 + c2
                        ' Leading zero characters are skipped until the first non-zero pair, which
                        ' is why DecodeField pads on the left; an empty field gives an empty
                        ' string.
                        If tmp > 0 Then
                            zflag = True
                        End If
                        If zflag Then
                            s += DATA_CHARS.Substring(tmp, 1)
                        End If
                    Next
                Next

        End Select
        Return s

    End Function

    ''' <summary>
    ''' Walks the moves from index 0 and writes at most orderMax valid moves, each as two
    ''' characters. With orderMax of 0 or less the result is empty.
    ''' </summary>
    Private Shared Function EncodeOrder(ByVal order As COrder, ByVal orderMax As Integer) As String
        Dim s As String = ""
        Dim cnt As Integer
        Dim data As COrderData
        Dim Obase As Integer

        Dim tmp As Integer
        ' Web掲載上限
        cnt = Math.Min(order.Count, App.Config.Safety.WebOrderCountMax)
        tmp = 0
        For i As Integer = 0 To cnt - 1
            If tmp >= orderMax Then Exit For
            data = order(i)
            With data
                Select Case .Puyo1
                    Case 1 To 5
                        Select Case .Puyo2
                            Case 1 To 5
                                '普通に
                                Obase = (5 * (.Puyo1 - 1)) + (.Puyo2 - 1)
                                s = s + DATA_CHARS.Substring(Obase, 1) + "0"
                                ' Only moves that were written count toward orderMax; a move with
                                ' a colour outside 1 to 5 is skipped.
                                tmp += 1
                            Case Else
                                'パスできない
                        End Select
                    Case Else
                        'パスできない
                End Select
            End With
        Next
        Return s

    End Function

    ''' <summary>
    ''' Writes nothing when NazoIndex is 0 or less. A NazoIndex missing from the table still writes
    ''' three characters, but with code 0, which decodes back as "no puzzle".
    ''' </summary>
    Private Shared Function EncodeNazo(ByVal Nazo As CNazo) As String
        Dim s As String = ""
        With Nazo
            If .NazoIndex > 0 Then
                Dim nz As String
                Dim ni As Integer = 0
                Dim nc As Integer = 0
                Dim nazoCount As Integer
                Dim c1 As Integer
                Dim c2 As Integer
                Dim c3 As Integer
                Dim val16 As Integer

                nazoCount = .NazoCount

                Select Case .NazoIndex
                    Case 2 : ni = 1
                    Case 10 : ni = 2
                    Case 11 : ni = 3
                    Case 12 : ni = 4
                    Case 13 : ni = 5
                    Case 30 : ni = 6
                    Case 31 : ni = 7
                    Case 32 : ni = 8
                    Case 33 : ni = 9
                    Case 40 : ni = 10
                    Case 41 : ni = 11
                    Case 42 : ni = 12
                    Case 43 : ni = 13
                    Case 44 : ni = 14
                    Case 45 : ni = 15
                    Case Else : ni = 0
                End Select
                Select Case .NazoColor
                    Case 1 : nc = 0
                    Case 2 : nc = 1
                    Case 3 : nc = 2
                    Case 4 : nc = 3
                    Case 5 : nc = 4
                    Case 7 : nc = 5
                    Case 6 : nc = 6
                    Case 0 : nc = 7
                    Case Else : nc = 0
                End Select
                ' Count 5, colour code 0 and index code 1 give 5·128 + 0 + 1 = 641.
                val16 = (128 * nazoCount) + (16 * nc) + ni
                ' Split into base-64 digits, lowest first: 641 gives 1, 10 and 0, which is "1a0".
                ' With a count of at most 63 the highest value is 8191, so c3 stays 0 or 1.
                c1 = val16 Mod 64
                c2 = (val16 Mod (64 * 64)) \ 64
                c3 = val16 \ (64 * 64)

                nz = DATA_CHARS.Substring((c1 Mod 64), 1)
                nz += DATA_CHARS.Substring((c2 Mod 64), 1)
                nz += DATA_CHARS.Substring((c3 Mod 64), 1)

                s += nz

            End If
        End With

        Return s
    End Function

End Class
