' Reads and writes simulation data as text files and guesses the character encoding of files it
' reads. OpenFile gets the decoded text from OpenTextFile and hands it to
' CInputText.CreateSimuData; SaveFile writes the start field as a framed grid, the erase count, an
' optional nazo title, each move list and the meta entries as UTF-8. GetTextEncoding runs
' per-encoding scorers over at most the first 500 bytes and takes the highest score under a fixed
' priority. A byte-order mark or JIS escape makes a scorer return the fixed value, ending the
' scoring early.
Imports System
Imports System.IO
Imports System.Text

Public Class CFileText
    ' UTF-16、UTF-8、JIS、SJIS、EUC それぞれと判断する割合をまとめる
    ' （この値以上だった場合、即決定）
    Const JUDGE_FIX_PER = 200.0#

    ' 判断に使う文字数
    Const JUDGE_CHECK_COUNT As Integer = 500

    ' 文字コードを推定する際、各文字コードの得点の重み付け
    Const SINGLE_BYTE_WEIGHT As Integer = 1
    ''' <summary>
    ''' A byte can earn at most 2 points and every scorer divides by checkCount * 2, so ordinary
    ''' scores top out at 100; JUDGE_FIX_PER at 200 is reached only when a scorer returns it for a
    ''' marker.
    ''' </summary>
    Const MULTI_BYTE_WEIGHT As Integer = 2

    Public Shared Function OpenFile(ByVal filePath As String) As CSimuData
        Return OpenFile(filePath, Nothing)
    End Function

    ''' <summary>
    ''' Reuses simuData after clearing it, or makes a new one when Nothing is passed; a missing file
    ''' returns the empty object rather than raising. Callers use the returned object, which comes
    ''' from CreateSimuData.
    ''' </summary>
    Public Shared Function OpenFile(ByVal filePath As String, ByVal simuData As CSimuData) As CSimuData
        If simuData IsNot Nothing Then
            simuData.Clear()
        Else
            simuData = New CSimuData()
        End If

        If My.Computer.FileSystem.FileExists(filePath) = True Then
            Dim inputText As String = OpenTextFile(filePath)

            simuData = CInputText.CreateSimuData(inputText, simuData)
        End If

        Return simuData
    End Function

    ''' <summary>
    ''' Writes UTF-8. The map is read from StartField with 1-based (x, y) indexing: rows 1 to Rows,
    ''' each with a frame column on both sides, then one closing frame row.
    ''' </summary>
    Public Shared Sub SaveFile(ByVal filePath As String, ByVal simuData As CSimuData)
        Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            '
            '   マップ部を出力する
            '
            Dim field As CField = simuData.StartField
            Dim rowsCount As Integer = field.Rows   '   ぷよぷよの行数
            Dim colsCount As Integer = field.Cols   '   ぷよぷよの列数

            For y As Integer = 1 To rowsCount + 1   '   最下部の枠も含めて出力する
                Select Case y
                    Case rowsCount + 1  '   最下部の枠を出力する
                        writer.Write("┗")
                        For x As Integer = 1 To colsCount
                            writer.Write("━")
                        Next
                        writer.Write("┛")
                        writer.WriteLine()
                    Case Else
                        For x As Integer = 0 To colsCount + 1   '   枠も出力する
                            Select Case x
                                Case 0, colsCount + 1   '   枠を出力する
                                    ' The top row is left open: full-width spaces stand in for the
                                    ' side bars, so only rows 2 and below are boxed.
                                    If y > 1 Then
                                        '   一番上の行以外なら縦線を出力する
                                        writer.Write("┃")
                                    Else
                                        writer.Write("　")
                                    End If
                                Case Else   '   枠以外ならぷよの状態を出力する
                                    writer.Write(CInputText.GetPuyoString(field(x, y)))
                            End Select
                        Next
                        writer.WriteLine()
                End Select
            Next
            field = Nothing

            '
            '   個消し数を出力する
            '
            If simuData.EraseCount <> 4 Then
                ' A count of 4 is not written; any other count is written number first, e.g. 5
                ' gives "5個消し".
                writer.WriteLine(String.Format("{1}{0}", "個消し", simuData.EraseCount))
            End If

            '
            '   謎ぷよモードならば謎ぷよのタイトルを出力する
            '
            If simuData.Mode = CSimuData.EMode.Nazo AndAlso simuData.Nazo.NazoIndex > 0 Then
                writer.WriteLine(simuData.Nazo.GetNazoTitle())
            End If

            '
            '   ぷよ譜を出力する
            '
            If simuData.OrderList.Count > 1 OrElse
               simuData.Order.Count > 0 Then
                ' The section is written when there is more than one list or the current order has
                ' moves, and it then covers every list in OrderList.
                Dim ordersCount As Integer = simuData.OrderList.Count

                For orderIndex As Integer = 0 To ordersCount - 1
                    writer.WriteLine()
                    ' A single list gets the plain header; with several, each header carries its
                    ' 1-based number in full-width digits from StrConv, e.g. the second list ends
                    ' in "２".
                    If orderIndex = 0 AndAlso
                       ordersCount = 1 Then
                        writer.WriteLine(String.Format("[{0}]", "ぷよ譜"))
                    Else
                        writer.WriteLine(String.Format("[{0}{1}]", "ぷよ譜", StrConv((orderIndex + 1).ToString(), VbStrConv.Wide)))
                    End If

                    Dim order As COrder = simuData.OrderList(orderIndex)
                    Dim ordersChildCount As Integer = order.Count

                    For orderChildIndex As Integer = 0 To ordersChildCount - 1
                        Dim orderData As COrderData = order(orderChildIndex)
                        Dim strOrder As String = ""

                        With orderData
                            ' EPuyo values without a case here also leave strOrder empty.
                            Select Case .Puyo1
                                Case EPuyo.Hole
                                Case EPuyo.Red, EPuyo.Green, EPuyo.Blue, EPuyo.Yellow, EPuyo.Purple
                                    strOrder += CInputText.GetPuyoString(.Puyo1) + CInputText.GetPuyoString(.Puyo2)

                                    ' Columns 1 to 6 write the column digit and direction; any
                                    ' other column writes the end-flag text instead.
                                    Select Case .Col
                                        Case 1 To 6
                                            strOrder += CInputText.GetNumberString(.Col) + CInputText.GetDirectionString(.Direction)
                                        Case Else
                                            strOrder += CInputText.GetEndFlagString(.EndFlag)
                                    End Select
                                ' Garbage entries write the puyo text followed by JyamaCountsText
                                ' in square brackets.
                                Case EPuyo.Ojyama
                                    '   [*][1,...,6]
                                    strOrder += String.Format("{0}[{1}]", CInputText.GetPuyoString(.Puyo1), .JyamaCountsText)
                                Case EPuyo.Wait
                                    ' Assigns rather than appends, giving e.g. "Wait(3)".
                                    strOrder = String.Format("Wait({0})", .WaitCount)
                            End Select
                        End With

                        ' Each move is numbered from 1 with two digits and a full-width colon,
                        ' e.g. "01：" followed by the move text. EPuyo.Hole leaves the text empty.
                        writer.WriteLine(String.Format("{1}{0}{2}", "：", (orderChildIndex + 1).ToString("00"), strOrder))
                    Next
                Next
            End If

            '
            '   メタ情報を出力する
            '
            With simuData
                ' Written only when entries exist, one "name：value" line each with a full-width
                ' colon.
                If .MetaList.Count > 0 Then
                    writer.WriteLine()
                    writer.WriteLine(String.Format("[{0}]", "メタ情報"))

                    For Each metaData In .MetaList
                        writer.WriteLine(String.Format("{1}{0}{2}", "：", metaData.Name, metaData.Value))
                    Next
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Returns an empty string for an empty path, a missing file or any exception while reading, so
    ''' all of these look to callers like an empty file.
    ''' </summary>
    Public Shared Function OpenTextFile(ByVal filePath As String) As String
        If filePath.Length = 0 Then
            Return ""
        End If

        If My.Computer.FileSystem.FileExists(filePath) = False Then
            Return ""
        End If

        Try
            Using stream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                ' CInt of the length throws for files over Integer.MaxValue bytes, and the Catch
                ' turns that into an empty string; an empty file gives a zero-length array.
                Dim bytesData As Byte() = New Byte(CInt(stream.Length) - 1) {}

                stream.Read(bytesData, 0, bytesData.Length)

                ' fixFlag is True here, so a byte-order mark or JIS escape ends the guessing
                ' early. The byte-order mark itself is not part of the text.
                Return GetTextEncoding(bytesData, True).GetString(bytesData).TrimStart(ChrW(&HFEFF))
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' バイトデータをテキストデータに変換する際、使用するエンコードを取得する
    ''' </summary>
    ''' <param name="data"></param>
    ''' <param name="fixFlag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetTextEncoding(ByVal data As Byte(), ByVal fixFlag As Boolean) As Encoding
        ' UBound of an empty array is -1, so empty data gives checkCount 0 and falls through to
        ' Shift-JIS (code page 932).
        Dim checkCount As Integer = Math.Min(UBound(data) + 1, JUDGE_CHECK_COUNT)

        If checkCount > 0 Then
            Dim maxCharScore As Double = 0.0#
            Dim encIndex As Integer = 0
            Dim charScores As Double() = New Double(5) {}
            Dim charScore As Double

            ' unicode 感じでチェック
            Do
                ' Scorers run in slot order UTF-8, UTF-16, UTF-7 (fixed at 0), JIS, Shift-JIS,
                ' EUC.
                Select Case encIndex
                    Case 0
                        charScore = GetPerUTF8(data, checkCount, fixFlag)
                    Case 1
                        charScore = GetPerUTF16(data, checkCount, fixFlag)
                    Case 2
                        charScore = 0
                    Case 3
                        charScore = GetPerJIS(data, checkCount, fixFlag)
                    Case 4
                        charScore = GetPerSJIS(data, checkCount)
                    Case 5
                        charScore = GetPerEUC(data, checkCount)
                    Case Else
                        charScore = 0
                End Select

                charScores(encIndex) = charScore
                maxCharScore = Math.Max(charScore, maxCharScore)

                ' Only a marker reaches 200, so this ends scoring at once and the later slots stay
                ' 0.
                If charScore >= JUDGE_FIX_PER Then
                    Exit Do
                End If

                encIndex = (encIndex + 1)
            Loop While encIndex <= 5

            ' The first case whose score reaches the maximum wins, so ties go by the priority
            ' Shift-JIS, UTF-8, EUC-JP, UTF-16, UTF-7, ISO-2022-JP. ASCII-only text scores 50 for
            ' UTF-8, JIS, Shift-JIS and EUC, so unless UTF-16 scores higher, Shift-JIS is chosen.
            ' With a UTF-8 byte-order mark slot 0 holds 200 and slot 4 holds 0, so UTF-8 is
            ' chosen.
            Select Case maxCharScore
                Case Is <= charScores(4)
                    Return Encoding.GetEncoding(932)
                Case Is <= charScores(0)
                    Return Encoding.UTF8
                Case Is <= charScores(5)
                    Return Encoding.GetEncoding(51932)
                Case Is <= charScores(1)
                    Return Encoding.Unicode
                Case Is <= charScores(2)
                    Return Encoding.UTF7
                Case Is <= charScores(3)
                    Return Encoding.GetEncoding(50220)
            End Select
        End If

        Return Encoding.GetEncoding(932)
    End Function

    ''' <summary>
    ''' Treats the data as little-endian UTF-16 and judges only the second byte of each pair: a
    ''' value in any of the rejecting ranges makes the whole sample score 0, and every other
    ''' complete pair adds 4. With fixFlag an FF FE pair at an even offset returns 200 at once. E.g.
    ''' 10 bytes, all accepted, give 20 * 100 / 20 = 100.
    ''' </summary>
    Private Shared Function GetPerUTF16(ByVal data As Byte(), ByVal checkCount As Integer, ByVal fixFlag As Boolean) As Double
        Dim score As Integer = 0
        Dim byte1 As Byte
        Dim byte2 As Byte
        Dim index As Integer = 0

        Do While (index < checkCount)
            byte1 = data(index)

            If fixFlag AndAlso (byte1 = &HFF) AndAlso (index + 1) < checkCount AndAlso (data(index + 1) = &HFE) Then
                Return JUDGE_FIX_PER
            End If

            ' A trailing odd byte is not scored.
            If (index + 1) >= checkCount Then Exit Do

            byte2 = data(index + 1)

            Select Case byte2
                Case 0
                    score += (2 * MULTI_BYTE_WEIGHT)
                Case &H1 To &H33
                    score += (2 * MULTI_BYTE_WEIGHT)
                Case &H34 To &H4D
                    Return 0#
                Case &H4E To &H9F
                    score += (2 * MULTI_BYTE_WEIGHT)
                Case &HA0 To &HAB
                    Return 0#
                Case &HAC To &HD7
                    Return 0#
                Case &HD8 To &HDF
                    score += (2 * MULTI_BYTE_WEIGHT)
                Case &HE0 To &HF7
                    Return 0#
                Case &HF8 To &HFF
                    score += (2 * MULTI_BYTE_WEIGHT)
            End Select

            index += 2
        Loop

        Return ((score * 100) / (checkCount * MULTI_BYTE_WEIGHT))
    End Function

    ''' <summary>
    ''' Each byte of a well-formed multibyte sequence earns 2 points and each ASCII byte 1, against
    ''' checkCount * 2, so pure ASCII scores 50 and pure multibyte text 100. With fixFlag an EF BB
    ''' BF sequence at any visited position returns 200.
    ''' </summary>
    Private Shared Function GetPerUTF8(ByVal data As Byte(), ByVal checkCount As Integer, ByVal fixFlag As Boolean) As Double
        Dim score As Integer = 0
        Dim byte1 As Byte
        Dim byte2, byte3 As Byte
        Dim udfFlag As Boolean
        Dim bitmasks As Byte()
        Dim len, index, checkIndex As Integer

        index = 0
        Do While (index < checkCount)
            byte1 = CType(data(index), Byte)

            If fixFlag AndAlso (byte1 = &HEF) AndAlso (index + 2) < checkCount Then
                byte2 = data(index + 1)
                byte3 = data(index + 2)

                If (byte2 = &HBB) AndAlso (byte3 = &HBF) Then
                    Return JUDGE_FIX_PER
                End If
            End If

            bitmasks = New Byte(5) {}

            bitmasks(0) = CType(&H0, Byte)
            bitmasks(1) = &HC0
            bitmasks(2) = &HE0
            bitmasks(3) = &HF0
            bitmasks(4) = &HF8
            bitmasks(5) = &HFC

            len = 0

            checkIndex = 5

            ' Takes the sequence length from the lead byte by testing masks from longest to
            ' shortest; len is the number of continuation bytes expected. E.g. &HE3 And &HF0 is
            ' &HE0, not &HF0, but &HE3 And &HE0 matches, so len = 2.
            Do While (checkIndex >= 1)
                If (byte1 And bitmasks(checkIndex)) = bitmasks(checkIndex) Then
                    len = checkIndex

                    Exit Do
                End If

                checkIndex -= 1
            Loop

            If len > 0 Then ' マルチバイト、unicodeでの範囲を表す、ただ、いまいち判別できない、ただの２バイト以上の文字である可能性もある
                ' A sequence that would run past the sample ends the scan.
                If (index + len) >= checkCount Then Exit Do

                udfFlag = True

                For i As Integer = 1 To len
                    Dim byteU As Byte

                    byteU = data(index + i)

                    Select Case byteU
                        Case &H80 To &HBF
                        Case Else
                            udfFlag = False
                            Exit For
                    End Select
                Next

                ' Only a fully valid sequence scores and is skipped; otherwise the lead byte
                ' scores nothing and scanning resumes at the next byte. Bytes 80 to BF met outside
                ' a sequence give len 0 and score nothing either.
                If udfFlag = True Then
                    score += (MULTI_BYTE_WEIGHT * (len + 1)) '   マルチバイト文字の数をカウント ( 2 * ( len + 1 )

                    index += len
                End If
            Else
                Select Case byte1
                    Case &H0 To &H7F
                        score += SINGLE_BYTE_WEIGHT
                End Select
            End If

            index += 1
        Loop

        Return (score * 100 / (checkCount * 2))
    End Function

    ''' <summary>
    ''' Tracks the character set chosen by the latest escape sequence in version and scores later
    ''' bytes by it: 0 to 2 count ASCII bytes, 3 counts bytes 21 to 5F, and 4 to 6 count pairs with
    ''' both bytes in 21 to 7E as 4 points. Before any escape, version 0 treats the input as ASCII.
    ''' A recognised escape adds 6 and skips its three bytes, and with fixFlag it returns 200
    ''' immediately.
    ''' </summary>
    Private Shared Function GetPerJIS(ByVal data As Byte(), ByVal checkCount As Integer, ByVal fixFlag As Boolean) As Double
        Dim index As Integer = 0
        Dim score As Integer = 0
        Dim version As Integer = 0
        Const PER_UNKNOWN_COUNT As Integer = 6

        Do While (index < checkCount)
            Dim byte1 As Byte = data(index)
            Dim byte2 As Byte
            Dim byte3 As Byte

            Select Case byte1
                Case &H1B
                    If (index + 2) < checkCount Then
                        byte2 = data(index + 1)
                        byte3 = data(index + 2)

                        Select Case byte2
                            Case &H28
                                Select Case byte3
                                    Case &H42
                                        version = 1
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                    Case &H4A
                                        version = 2
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                    Case &H49
                                        version = 3
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                End Select
                            Case &H24
                                Select Case byte3
                                    Case &H40
                                        version = 4
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                    Case &H42
                                        version = 5
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                    Case &H44
                                        version = 6
                                        score += PER_UNKNOWN_COUNT
                                        index += 2
                                        If fixFlag Then
                                            Return JUDGE_FIX_PER
                                        End If
                                End Select
                            ' An escape byte followed by anything else scores nothing, and only
                            ' the escape byte is passed.
                            Case &H25

                            Case &H26

                            Case &H27

                        End Select
                    End If
                Case Else
                    Select Case version
                        Case 0, 1, 2 '   ASCII
                            If byte1 >= &H0 AndAlso byte1 <= &H7F Then
                                score += SINGLE_BYTE_WEIGHT
                            End If
                        Case 3 ' 半角カナ
                            If byte1 >= &H21 AndAlso byte1 <= &H5F Then
                                score += SINGLE_BYTE_WEIGHT
                            End If
                        Case 4, 5, 6 ' マルチバイト文字
                            If (index + 1) < checkCount Then
                                byte2 = data(index + 1)
                                Select Case byte1
                                    Case &H21 To &H7E
                                        Select Case byte2
                                            Case &H21 To &H7E
                                                score += (MULTI_BYTE_WEIGHT * 2)
                                                index += 1 '   マルチバイト文字分２バイト飛ばす
                                        End Select
                                End Select
                            End If
                    End Select
            End Select

            index += 1
        Loop

        Return (score * 100 / (checkCount * 2))
    End Function

    ''' <summary>
    ''' A lead byte in 81–9F or E0–EF followed by a trail byte in 40–7E or 80–FC scores 4 and the
    ''' trail is skipped; a lead without a valid trail scores nothing. Single bytes in 00–7F or
    ''' A1–DF score 1. E.g. 41 82 A0 42 gives 1 + 4 + 1 = 6, and 6 * 100 / 8 = 75.
    ''' </summary>
    Private Shared Function GetPerSJIS(ByRef data() As Byte, ByVal checkCount As Integer) As Double
        Dim index As Integer = 0
        Dim score As Integer = 0
        Dim byte1, byte2 As Byte

        Do While (index < checkCount)
            byte1 = CType(data(index), Byte)

            Select Case byte1
                Case CByte(&H81) To CByte(&H9F), CByte(&HE0) To CByte(&HEF) ' マルチバイト
                    If (index + 1) < checkCount Then
                        byte2 = data(index + 1)

                        Select Case byte2
                            Case CByte(&H40) To CByte(&H7E), CByte(&H80) To CByte(&HFC)
                                score += (MULTI_BYTE_WEIGHT * 2)
                                index += 1
                        End Select
                    End If
                Case CByte(&HA1) To CByte(&HDF)
                    score += SINGLE_BYTE_WEIGHT
                Case CByte(&H20) To CByte(&H7E)
                    score += SINGLE_BYTE_WEIGHT
                Case CByte(&H0) To CByte(&H7F)
                    score += SINGLE_BYTE_WEIGHT
            End Select

            index += 1
        Loop

        Return ((score * 100) / (checkCount * MULTI_BYTE_WEIGHT))
    End Function

    ''' <summary>
    ''' Scores the two-byte forms 8E + A1–DF and A1–FE + A1–FE as 4, the three-byte form 8F + two
    ''' A1–FE bytes as 6, and ASCII bytes as 1; a lead with an invalid follower scores nothing. A
    ''' multibyte lead too close to the sample end stops the scan, so those last bytes add nothing.
    ''' </summary>
    Private Shared Function GetPerEUC(ByVal data As Byte(), ByVal checkCount As Integer) As Double
        Dim score As Integer = 0
        Dim index As Integer = 0
        Dim byte1, byte2, byte3 As Byte

        Do While (index < checkCount)
            byte1 = data(index)

            Select Case byte1
                Case &H8E
                    If (index + 1) >= checkCount Then
                        Exit Do
                    Else
                        byte2 = data(index + 1)

                        Select Case byte2
                            Case &HA1 To CByte(&HDF)
                                score += (MULTI_BYTE_WEIGHT * 2)
                                index += 1
                        End Select
                    End If

                Case &H8F
                    If (index + 2) >= checkCount Then
                        Exit Do
                    Else
                        byte2 = data(index + 1)
                        byte3 = data(index + 2)

                        Select Case byte2
                            Case &HA1 To &HFE
                                Select Case byte3
                                    Case &HA1 To &HFE
                                        score += (MULTI_BYTE_WEIGHT * 3)

                                        index += 2
                                End Select
                        End Select
                    End If

                Case &HA1 To &HFE
                    If (index + 1) >= checkCount Then
                        Exit Do
                    Else
                        byte2 = data(index + 1)

                        Select Case byte2
                            Case &HA1 To &HFE
                                score += (MULTI_BYTE_WEIGHT * 2)
                                index += 1
                        End Select
                    End If
                Case Else
                    Select Case byte1
                        Case CByte(&H0) To CByte(&H7F)
                            score += SINGLE_BYTE_WEIGHT
                    End Select
            End Select

            index += 1
        Loop

        Return ((score * 100) / (checkCount * MULTI_BYTE_WEIGHT))
    End Function
End Class
