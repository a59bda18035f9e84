' Turns plain puzzle text into a CSimuData holding a starting board, piece pairs, order entries, a
' puzzle condition, an erase count and metadata. CreateSimuData reads the text line by line and
' switches section when a line starts with "[". It hands each line to the parsing helpers below
' and keeps board rows until the end, when SetFieldLineList writes them into the board. GetPuyo
' and the character constants define the cell codes the other parsers share: 0 for empty, 1 to 5
' for the colors, and 6 to 9 for the other kinds. The matching Get...String functions give text
' back for each code.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Public Class CInputText
    ''' <summary>
    ''' Sets how CreateSimuData treats a non-header line. The Select in CreateSimuData has no case
    ''' for Etc, so lines under an unrecognized header are ignored.
    ''' </summary>
    Private Enum EDataMode
        Etc
        Field
        Order
        Meta
    End Enum
    ''' <summary>
    ''' GetPuyo checks each of these lists one character at a time, in declaration order, and the
    ''' position of a list in that order is its code. The first character of each list is the one
    ''' GetPuyoString writes back.
    ''' </summary>
    Public Const PUYO_SPACE_CHARS As String = "　＿無0０ .．･・sSｓＳ"
    ''' <summary> 赤ぷよの文字 </summary>
    Public Const PUYO_RED_CHARS As String = "□■赤1１rRｒＲaAａＡ"
    ''' <summary> 緑ぷよの文字 </summary>
    Public Const PUYO_GREEN_CHARS As String = "○●緑2２gGｇＧdDｄＤ"
    ''' <summary> 青ぷよの文字 </summary>
    Public Const PUYO_BLUE_CHARS As String = "△▲青3３bBｂＢ"
    ''' <summary> 黄ぷよの文字 </summary>
    Public Const PUYO_YELLOW_CHARS As String = "☆★黄4４yYｙＹcCｃＣ"
    ''' <summary> 紫ぷよの文字 </summary>
    Public Const PUYO_PURPLE_CHARS As String = "◇◆紫5５pPｐＰeEｅＥ"
    ''' <summary> おじゃま文字 </summary>
    Public Const PUYO_OJYAMA_CHARS As String = "×※お邪6６oOjJｏＯｊＪ"
    ''' <summary> 壁文字 </summary>
    Public Const PUYO_WALL_CHARS As String = "壁7７wWｗＷ"
    ''' <summary> 鉄文字 </summary>
    Public Const PUYO_TETSU_CHARS As String = "鉄8８tTiIｉＩ"
    ''' <summary> 固文字 </summary>
    Public Const PUYO_KATA_CHARS As String = "固9９kKｋＫ"
    ''' <summary> 空白の文字 </summary>
    Public Const BLANK_CHAR As String = " "
    ''' <summary> ぷよ図のトークン </summary>
    Public Const SECTION_FIELD As String = "ぷよ図"
    ''' <summary> ぷよ譜のトークン </summary>
    Public Const SECTION_ORDER As String = "ぷよ譜"
    ''' <summary> メタ情報のトークン </summary>
    Public Const SECTION_META As String = "メタ情報"
    ''' <summary> 消し数のトークン </summary>
    Public Const TEXT_ERASE_COUNT As String = "個消し"
    ''' <summary> セパレータートークン </summary>
    Public Const SEPARATOR As String = "："

    ''' <summary>
    ''' Always builds a new CSimuData.
    ''' </summary>
    Public Shared Function CreateSimuData(ByVal text As String) As CSimuData
        Return CreateSimuData(text, Nothing)
    End Function
    ''' <summary>
    ''' When simuData is passed, it is cleared and filled in place, and the same instance is
    ''' returned.
    ''' </summary>
    Public Shared Function CreateSimuData(ByVal text As String, _
                                          ByVal simuData As CSimuData) As CSimuData

        If simuData IsNot Nothing Then
            simuData.Clear()
        Else
            simuData = New CSimuData()
        End If

        Dim orderData As COrder = Nothing
        ' Field is the starting mode, so text before any header line is read as board data.
        Dim dataMode As EDataMode = EDataMode.Field
        Dim fieldLineList As New List(Of List(Of Integer))
        Dim kumiPuyoList As New List(Of CKumiPuyo)
        ' None of these flags is ever reset. Once a kind of data is complete, later lines in any
        ' section no longer add to it.
        Dim isFieldPuyoComplete As Boolean = False
        Dim isKumiPuyoComplete As Boolean = False
        Dim isNazoComplete As Boolean = False
        Dim fieldPuyoCount As Integer = 0
        ' Caps how many board-mode lines are examined. Lines past the cap are skipped, but
        ' erase-count lines are still read.
        Dim fieldLineMax As Integer = App.Config.Safety.InputTextFieldLineMax

        ' Turns CRLF and bare CR into LF so that one Split handles any line-ending style.
        text = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        For Each line As String In Split(text, vbLf)

            Dim firstChar As String
            If line.Length >= 1 Then
                firstChar = line.Substring(0, 1)
            Else
                firstChar = ""
            End If

            ' Headers are matched by substring, so any bracketed line containing the token counts.
            ' The first order header reuses simuData.Order, and each later one adds a new list
            ' with AddOrder.
            If firstChar = "[" Then
                If line.IndexOf(SECTION_FIELD) >= 0 Then
                    dataMode = EDataMode.Field
                ElseIf line.IndexOf(SECTION_ORDER) >= 0 Then
                    dataMode = EDataMode.Order
                    If orderData Is Nothing Then
                        orderData = simuData.Order
                    Else
                        Dim newIndex As Integer = simuData.AddOrder()
                        orderData = simuData.OrderList(newIndex)
                    End If
                ElseIf line.IndexOf(SECTION_META) >= 0 Then
                    dataMode = EDataMode.Meta
                Else
                    dataMode = EDataMode.Etc
                End If
            Else
                Select Case dataMode
                    Case EDataMode.Field
                        ' "N個消し" sets the erase count and is not a board row.
                        If line.IndexOf(TEXT_ERASE_COUNT) >= 0 Then
                            ' Val reads the leading number, so "4個消し" gives 4. A line that starts
                            ' with a non-digit gives 0.
                            simuData.EraseCount = CInt(Val(line))
                            Continue For
                        End If
                        If fieldPuyoCount > fieldLineMax Then
                            Continue For
                        End If
                        fieldPuyoCount += 1
                        Dim lineKumiList As New List(Of CKumiPuyo)
                        ' Pairs are read only while the board or the pair list is still open.
                        ' Otherwise lineKumiList stays empty.
                        If isFieldPuyoComplete = False OrElse isKumiPuyoComplete = False Then
                            lineKumiList = GetKumiPuyoList(line)
                        End If
                        If isFieldPuyoComplete = False Then
                            Dim lineList As List(Of Integer)
                            lineList = GetFieldPuyoList(line)
                            ' A line with recognized cells and fewer than 3 pairs counts as a
                            ' board row. The first line after the rows that fails this test ends
                            ' the board. That line also throws away the pairs gathered so far and
                            ' restarts pair collection from itself.
                            If lineList.Count > 0 AndAlso lineKumiList.Count < 3 Then
                                fieldLineList.Add(lineList)
                            ElseIf fieldLineList.Count > 0 Then
                                isFieldPuyoComplete = True
                                kumiPuyoList.Clear()
                                isKumiPuyoComplete = False
                            End If
                        End If
                        If isKumiPuyoComplete = False Then
                            ' With no pairs, the line is skipped until the first pair, and after
                            ' that it ends the list. One pair is added to a one-pair-per-line
                            ' list. Two or more pairs replace the list and end it.
                            Select Case lineKumiList.Count
                                Case 0
                                    If kumiPuyoList.Count < 1 Then
                                        'まだ開始位置を取得できていない。スキップ
                                    Else
                                        isKumiPuyoComplete = True
                                    End If
                                Case 1
                                    kumiPuyoList.Add(lineKumiList(0))
                                Case Else
                                    kumiPuyoList = lineKumiList
                                    isKumiPuyoComplete = True
                                    Exit Select
                            End Select
                        End If
                        If isNazoComplete = False Then
                            Dim nazo As CNazo
                            ' Which syntax GetNazo tries depends on the two completion flags. Only
                            ' the first line that yields a condition is used.
                            nazo = GetNazo(line, _
                                           isFieldPuyoComplete, _
                                           isKumiPuyoComplete)
                            If nazo IsNot Nothing Then
                                simuData.Nazo.NazoIndex = nazo.NazoIndex
                                simuData.Nazo.NazoColor = nazo.NazoColor
                                simuData.Nazo.NazoCount = nazo.NazoCount
                                isNazoComplete = True
                            End If
                        End If
                    Case EDataMode.Order
                        Dim od As COrderData

                        If orderData Is Nothing Then
                            orderData = simuData.Order
                        End If
                        od = GetOrderData(line)
                        If od IsNot Nothing Then
                            orderData.Add(od)
                        End If

                    Case EDataMode.Meta
                        Dim control As CMeta
                        control = GetMeta(line)
                        If control.Name.Length > 0 AndAlso _
                           control.Value.Length > 0 Then
                            simuData.MetaList.Add(control)
                        End If
                End Select
            End If
        Next
        ' Rows are written only if at least one was collected. This keeps the non-empty list that
        ' SetFieldLineList needs.
        If fieldLineList.Count > 0 Then
            SetFieldLineList(simuData.StartField, _
                             fieldLineList)
        End If

        ' orderData is the list of the last order header seen, or simuData.Order if there was
        ' none. The pairs from the board section go into that list.
        If orderData Is Nothing Then
            orderData = simuData.Order
        End If

        ' Pairs become order entries only when that list has no entries of its own. Explicit order
        ' lines take priority over pairs.
        If kumiPuyoList.Count > 0 AndAlso _
            orderData.Count = 0 Then
            '組ぷよ処理
            For Each kp As CKumiPuyo In kumiPuyoList
                Dim od As New COrderData()
                od.Puyo1 = kp.Puyo1
                od.Puyo2 = kp.Puyo2
                orderData.Add(od)
            Next
        End If
        ' The mode is chosen in priority order. A puzzle condition gives Nazo. Otherwise entries
        ' in simuData.Order give Simu or View, depending on IsClearOperation. With neither, the
        ' mode is Edit.
        If simuData.Nazo.NazoIndex > 0 Then
            simuData.Mode = CSimuData.EMode.Nazo
        ElseIf simuData.Order.Count > 0 Then
            If simuData.Order.IsClearOperation Then
                simuData.Mode = CSimuData.EMode.Simu
            Else
                simuData.Mode = CSimuData.EMode.View
            End If
        Else
            simuData.Mode = CSimuData.EMode.Edit
        End If
        Return simuData
    End Function
    ''' <summary>
    ''' Splits a line at the first full-width colon. A line without one gives an empty pair, which
    ''' CreateSimuData drops.
    ''' </summary>
    Public Shared Function GetMeta(ByVal line As String) As CMeta

        If line.IndexOf(SEPARATOR) >= 0 Then
            Dim arr As String()

            ' The limit of 2 keeps any later colons in the value, so "key：a：b" gives "key" and
            ' "a：b".
            arr = Split(line, SEPARATOR, 2)
            Return New CMeta(arr(0), arr(1))
        End If
        Return New CMeta("", "")
    End Function
    ''' <summary>
    ''' Reads a puzzle condition in one of two forms. The numeric form is tried when the pair list
    ''' is complete and the line has 3 or more space-separated tokens. The text form is tried
    ''' otherwise, but only once the board is complete.
    ''' </summary>
    Private Shared Function GetNazo(ByVal line As String, _
                                    ByVal fieldPuyoComplete As Boolean, _
                                    ByVal orderPuyoComplete As Boolean _
                                    ) As CNazo
        Dim strNazo As String = line
        Dim arr() As String
        Dim nazo As CNazo

        arr = strNazo.Split(" "c)
        Dim i_nazo As Integer
        Dim i_color As Integer
        Dim i_count As Integer

        ' When this branch is taken and the code is not in the table, the result is Nothing and
        ' the text form is never tried.
        If orderPuyoComplete AndAlso _
            arr.Length >= 3 Then
            ' Each token gives up to its first two digits. For example, "6 3 12" gives the code 6,
            ' color 3 and count 12.
            i_nazo = CInt(Val(GetIntegerString(arr(0), 2)))
            i_color = CInt(Val(GetIntegerString(arr(1), 2)))
            i_count = CInt(Val(GetIntegerString(arr(2), 2)))
            nazo = New CNazo()
            With nazo
                ' Lookup from the numeric code to NazoIndex. With a code not listed here,
                ' NazoIndex is not set, and the result is returned only if NazoIndex ends up at 1
                ' or more.
                Select Case i_nazo
                    Case 1
                        .NazoIndex = 2
                    Case 6
                        .NazoIndex = 30
                    Case 7
                        .NazoIndex = 31
                    Case 8
                        .NazoIndex = 32
                    Case 9
                        .NazoIndex = 33
                    Case 20
                        .NazoIndex = 40
                    Case 21
                        .NazoIndex = 41
                    Case 22
                        .NazoIndex = 42
                    Case 23
                        .NazoIndex = 43
                    Case 24
                        .NazoIndex = 44
                    Case 25
                        .NazoIndex = 45
                End Select
                ' Colors 1 to 5 pass through unchanged, and 29 and 30 are remapped. Any other
                ' value leaves NazoColor unset.
                Select Case i_color
                    Case 1 To 5
                        .NazoColor = i_color
                    Case 29
                        .NazoColor = 7
                    Case 30
                        .NazoColor = 6
                End Select
                ' The count is capped at 63, so "6 3 99" stores 99 as 63.
                .NazoCount = Math.Min(63, _
                                      i_count _
                                      )
            End With
            If nazo.NazoIndex >= 1 Then
                Return nazo
            Else
                Return Nothing
            End If
        Else
            If fieldPuyoComplete Then
                ' Condition texts are tried from index 63 down to 1. When several match, the
                ' highest index wins.
                For i As Integer = 63 To 1 Step -1
                    Dim cond As String = CNazo.GetConditionText(i)
                    If cond.Length <> 0 Then
                        Dim pattern As String
                        ' In each condition template, "c" becomes any text and "n" becomes one or
                        ' two digits. The pattern has no anchors, so it can match anywhere in the
                        ' line.
                        pattern = cond.Replace("c", ".*").Replace("n", "\d{1,2}")

                        Dim re As New Regex(pattern, RegexOptions.IgnoreCase)
                        If re.IsMatch(line) Then
                            nazo = New CNazo()
                            nazo.NazoIndex = i
                            If cond.IndexOf("c") >= 0 Then
                                ' The color is the first of 1 to 7 whose color text appears in the
                                ' line. If none appears, NazoColor is left unset.
                                For j As Integer = 1 To 7
                                    If line.IndexOf(CNazo.GetConditionColor(j)) >= 0 Then
                                        nazo.NazoColor = j
                                        Exit For
                                    End If
                                Next
                            End If
                            If cond.IndexOf("n") >= 0 Then
                                ' The count comes from the first one or two digits anywhere in the
                                ' line, capped at 63.
                                nazo.NazoCount = Math.Min(63, _
                                                          CInt(Val(GetIntegerString(line, 2))))
                            End If
                            Return nazo
                        End If

                    End If
                Next
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Converts characters to cell codes. Unrecognized characters before the first cell are
    ''' skipped, and the first unrecognized character after it ends the row. For example, "|rgb|"
    ''' gives 1, 2, 3. Spaces are in the empty list, so they count as empty cells.
    ''' </summary>
    Public Shared Function GetFieldPuyoList(ByVal line As String) As List(Of Integer)
        Dim result As New List(Of Integer)
        Dim cnv As Integer
        For Each c As Char In line
            Dim s As String = c
            cnv = GetPuyo(s)
            If cnv >= 0 Then
                result.Add(cnv)
            Else
                If result.Count > 0 Then
                    Exit For
                End If
            End If
        Next
        Return result
    End Function
    ''' <summary>
    ''' Finds pairs in a line split by commas and then by single spaces. A token is a pair only if
    ''' it is exactly two characters, both colors 1 to 5. Non-pair tokens before the first pair are
    ''' ignored.
    ''' </summary>
    Public Shared Function GetKumiPuyoList(ByVal line As String) As List(Of CKumiPuyo)
        Dim arr1 As String()
        Dim result As New List(Of CKumiPuyo)

        arr1 = line.Trim().Split(","c)
        For Each s1 As String In arr1

            Dim arr2 As String()

            arr2 = s1.Trim().Split(" "c)
            For Each s2 As String In arr2

                Dim list As List(Of Integer)
                s2 = s2.Trim()
                list = GetFieldPuyoList(s2)

                If s2.Length = 2 AndAlso _
                    list.Count = 2 AndAlso _
                    list(0) >= 1 AndAlso _
                    list(0) <= 5 AndAlso _
                    list(1) >= 1 AndAlso _
                    list(1) <= 5 Then

                    result.Add(New CKumiPuyo(list(0), list(1)))
                Else
                    ' A non-pair token after a pair throws away the whole line, so "rg by rgb"
                    ' gives nothing. Two spaces in a row produce an empty token and have the same
                    ' effect.
                    If result.Count >= 1 Then
                        '連結組ぷよ定義完了
                        Return New List(Of CKumiPuyo)
                    End If
                End If
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Writes the collected rows into the board from the bottom up. The list must hold at least one
    ''' non-empty row, because the last row is read without a check.
    ''' </summary>
    Public Shared Sub SetFieldLineList(ByVal field As CField, _
                                       ByVal fieldLineList As List(Of List(Of Integer)) _
                                       )
        Dim i As Integer

        ' Runs backwards so that RemoveAt does not shift the rows still to be checked.
        With fieldLineList
            For i = .Count - 1 To 0 Step -1
                If .Item(i).Count = 0 Then
                    .RemoveAt(i)
                End If
            Next
        End With

        With fieldLineList
            Dim lastIndex As Integer
            Dim lineList As List(Of Integer)
            Dim flag As Boolean

            ' A final row shorter than 6 cells that holds only empty cells is dropped, such as a
            ' trailing "..." line. A row with any cell above 0 is kept.
            lastIndex = .Count
            lineList = .Item(lastIndex - 1)
            If lineList.Count < 6 Then
                flag = True
                For Each puyo As Integer In lineList
                    If puyo > 0 Then
                        flag = False
                        Exit For
                    End If
                Next
                If flag Then
                    .RemoveAt(lastIndex - 1)
                End If
            End If
        End With

        ' The left column is stripped only if every non-empty row starts with empty or wall and at
        ' least one row has 8 or more cells, and then only from rows wider than the field. Example:
        ' "壁rgbyp.壁" becomes "rgbyp.壁", and only its first six cells are used.
        Dim cnvOK As Boolean = True
        Dim sideWall As Boolean = False
        For Each lineList As List(Of Integer) In fieldLineList
            If lineList.Count >= 8 Then
                sideWall = True
            End If
            If lineList.Count > 0 Then
                If lineList(0) <> 0 AndAlso _
                   lineList(0) <> 7 Then
                    cnvOK = False
                    Exit For
                End If
            End If
        Next
        If cnvOK Then
            If sideWall Then
                For Each lineList As List(Of Integer) In fieldLineList

                    ' Only rows wider than field.Cols lose their first cell. Narrower rows keep
                    ' their leading empty or wall cell.
                    If lineList.Count > field.Cols Then
                        lineList.RemoveAt(0)
                    End If
                Next
            End If
        End If
        '変換処理
        With fieldLineList

            ' The last text row goes to the bottom row, y = field.Rows, and each earlier text row
            ' goes one row higher.
            Dim loop_j As Integer = .Count
            Dim y As Integer = field.Rows

            For j As Integer = loop_j - 1 To 0 Step -1
                Dim lineList As List(Of Integer)

                lineList = .Item(j)
                ' At most the first 6 cells of each row are written to x 1 to 6. Board cells that
                ' no row covers are not written here.
                Dim maxColumn As Integer = Math.Min(6, _
                                                    lineList.Count _
                                                    )
                For i = 0 To maxColumn - 1
                    Dim x As Integer = i + 1
                    field(x, y) = lineList.Item(i)
                Next
                y -= 1
                ' Stops once the top row is filled, so extra rows at the start of the text are
                ' dropped.
                If y <= 0 Then
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Parses one order line, reading the part after the first full-width colon if there is one. A
    ''' blank line gives Nothing, and any other line gives a COrderData, which may be left unset.
    ''' </summary>
    Public Shared Function GetOrderData(ByVal line As String) As COrderData
        Dim str1 As String

        If line.IndexOf(SEPARATOR) >= 0 Then
            Dim arr As String()

            arr = Split(line, SEPARATOR, 2)
            str1 = arr(1).Trim()
        Else
            str1 = line.Trim()
        End If
        If str1.Length > 0 Then
            Dim od As COrderData
            Dim num1 As Integer

            od = New COrderData()
            ' The first character chooses the entry kind: a color starts a pair, the ojama code
            ' starts an ojama count, and other characters are checked below.
            num1 = GetPuyo(str1.Substring(0, 1))

            Select Case num1
                Case 1 To 5
                    Dim num2 As Integer
                    Dim num3 As Integer
                    Dim num4 As Integer
                    Dim num5 As Integer

                    If str1.Length >= 2 Then

                        num2 = GetPuyo(str1.Substring(1, 1))
                        If num2 >= 1 AndAlso _
                           num2 <= 5 Then
                            od.Puyo1 = num1
                            od.Puyo2 = num2
                            ' Placement needs 4 characters. For example, "rg3→" gives pair 1, 2,
                            ' column 3 and direction 1. "rg" alone sets only the pair.
                            If str1.Length >= 4 Then
                                num3 = GetNumber(str1.Substring(2, 1))
                                Select Case num3
                                    Case 1 To 6
                                        num4 = GetDirection(str1.Substring(3, 1))

                                        od.Col = num3
                                        od.Direction = num4
                                    Case Else
                                        ' A third character that is not a column 1 to 6 is read as
                                        ' an end flag, so "rgWIN" gives EndFlag 1.
                                        num5 = GetEndFlag(str1.Substring(2, 1))
                                        od.EndFlag = num5
                                End Select
                            End If
                        End If
                    End If
                Case 6
                    Dim ojama As String
                    ' Up to 6 digits after the first character are kept as text, and non-digits
                    ' between them are skipped.
                    ojama = GetIntegerString(str1.Substring(1, str1.Length - 1), _
                                             6 _
                                             )
                    od.JyamaCountsText = ojama
                Case Else
                    If str1.Substring(0, 1) = "[" Then
                        Dim ojama As String
                        ojama = GetIntegerString(str1.Substring(1, str1.Length - 1), _
                                                 6 _
                                                 )
                        od.JyamaCountsText = ojama
                        Exit Select
                    End If
                    Select Case str1.Substring(0, 1)
                        ' Wait lines keep their first two digits, capped at 63, so "w12" gives 12.
                        ' "w" also reaches this branch, because GetPuyo maps it to wall code 7.
                        Case "w", "W", "ｗ", "Ｗ", "待", "("
                            Dim num5 As Integer

                            num5 = Math.Min(63, CInt(Val(GetIntegerString(str1, 2))))
                            od.WaitCount = num5
                    End Select
            End Select
            Return od
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the code of the first list that contains the character, or -1 if no list does.
    ''' Callers pass one character at a time.
    ''' </summary>
    Public Shared Function GetPuyo(ByVal puyoString As String) As Integer

        If PUYO_SPACE_CHARS.IndexOf(puyoString) >= 0 Then
            Return 0
        ElseIf PUYO_RED_CHARS.IndexOf(puyoString) >= 0 Then
            Return 1
        ElseIf PUYO_GREEN_CHARS.IndexOf(puyoString) >= 0 Then
            Return 2
        ElseIf PUYO_BLUE_CHARS.IndexOf(puyoString) >= 0 Then
            Return 3
        ElseIf PUYO_YELLOW_CHARS.IndexOf(puyoString) >= 0 Then
            Return 4
        ElseIf PUYO_PURPLE_CHARS.IndexOf(puyoString) >= 0 Then
            Return 5
        ElseIf PUYO_OJYAMA_CHARS.IndexOf(puyoString) >= 0 Then
            Return 6
        ElseIf PUYO_WALL_CHARS.IndexOf(puyoString) >= 0 Then
            Return 7
        ElseIf PUYO_TETSU_CHARS.IndexOf(puyoString) >= 0 Then
            Return 8
        ElseIf PUYO_KATA_CHARS.IndexOf(puyoString) >= 0 Then
            Return 9
        End If

        Return -1
    End Function
    ''' <summary>
    ''' Inverse of GetPuyo. Codes outside 1 to 9 give the first empty character, a full-width space.
    ''' </summary>
    Public Shared Function GetPuyoString(ByVal puyo As Integer) As String
        Dim str As String

        Select Case puyo
            Case 1
                str = PUYO_RED_CHARS
            Case 2
                str = PUYO_GREEN_CHARS
            Case 3
                str = PUYO_BLUE_CHARS
            Case 4
                str = PUYO_YELLOW_CHARS
            Case 5
                str = PUYO_PURPLE_CHARS
            Case 6
                str = PUYO_OJYAMA_CHARS
            Case 7
                str = PUYO_WALL_CHARS
            Case 8
                str = PUYO_TETSU_CHARS
            Case 9
                str = PUYO_KATA_CHARS
            Case Else
                str = PUYO_SPACE_CHARS
        End Select
        Return str.Substring(0, 1)
    End Function

    ''' <summary>
    ''' Reads the first digit, half or full width. A string with no digit gives 0.
    ''' </summary>
    Public Shared Function GetNumber(ByVal numberString As String) As Integer
        Return CInt(Val(GetIntegerString(numberString, 1)))
    End Function
    ''' <summary>
    ''' Gives full-width digits. Any value outside 1 to 9 gives "０".
    ''' </summary>
    Public Shared Function GetNumberString(ByVal number As Integer) As String
        Select Case number
            Case 1
                Return "１"
            Case 2
                Return "２"
            Case 3
                Return "３"
            Case 4
                Return "４"
            Case 5
                Return "５"
            Case 6
                Return "６"
            Case 7
                Return "７"
            Case 8
                Return "８"
            Case 9
                Return "９"
            Case Else
                Return "０"
        End Select
    End Function

    ''' <summary>
    ''' "↑" and any other text give 0, which matches the default of GetDirectionString.
    ''' </summary>
    Public Shared Function GetDirection(ByVal directionString As String) As Integer

        Select Case directionString
            Case "→"
                Return 1
            Case "↓"
                Return 2
            Case "←"
                Return 3
            Case Else
                Return 0
        End Select
    End Function
    Public Shared Function GetDirectionString(ByVal direction As Integer) As String

        Select Case direction
            Case 1
                Return "→"
            Case 2
                Return "↓"
            Case 3
                Return "←"
        End Select
        Return "↑"
    End Function
    Public Shared Function GetEndFlag(ByVal endFlagString As String) As Integer
        Dim str As String

        ' The added space stops Substring from failing on empty input. Only the upper-cased first
        ' letter matters, so "win" and "Win" both give 1.
        str = UCase((endFlagString & " ").Substring(0, 1))
        Select Case str
            Case "W", "Ｗ"
                Return 1
            Case "L", "Ｌ"
                Return 2
            Case "E", "Ｅ"
                Return 3
        End Select

        Return 0
    End Function
    ''' <summary>
    ''' Each text starts with the letter GetEndFlag reads, so the output can be parsed back. Code 0
    ''' and unknown codes give an empty string.
    ''' </summary>
    Public Shared Function GetEndFlagString(ByVal endFlag As Integer) As String

        Select Case endFlag
            Case 1
                Return "WIN"
            Case 2
                Return "LOSE"
            Case 3
                Return "END"
        End Select

        Return ""
    End Function

    ''' <summary>
    ''' Collects digits in order, skipping non-digits, until ketaMax digits are found. For example,
    ''' "a1b23" with ketaMax 2 gives "12". With no digits, the result is an empty string, which Val
    ''' reads as 0.
    ''' </summary>
    Public Shared Function GetIntegerString(ByVal text As String, _
                                            ByVal ketaMax As Integer _
                                            ) As String
        Dim result As String = ""
        Dim len1 As Integer
        len1 = text.Length

        Dim i As Integer
        Dim str1 As String
        Dim num1 As Integer

        For i = 0 To len1 - 1
            str1 = text.Substring(i, 1)
            ' Full-width digits sit 10 places after their half-width forms, so index Mod 10 gives
            ' their value. For example, "３" is at index 13 and gives 3.
            num1 = "0123456789０１２３４５６７８９".IndexOf(str1)
            If num1 >= 0 Then
                result &= (num1 Mod 10).ToString()
                If result.Length >= ketaMax Then
                    Exit For
                End If
            End If
        Next
        Return result
    End Function
End Class
