' Draws the order list of a CSimuData as a one-column table, one row per COrderData, using tiles
' and glyphs from the CChip sheet. MakeBitmap sets the small flag, row height and chip size, sizes
' the bitmap from them and calls DrawRow for each entry. DrawRow paints the row background, grid,
' outer frame lines, two column separators and the row number. It then draws a content cell chosen
' by Puyo1: a pair with a column and direction or an end flag, a value-6 row with its text, or a
' WAIT count. DrawString and DrawMiniString lay glyphs out at a fixed advance of half a chip.
Imports System.Drawing


Public Class COutputImageOrder

    Private mChip As CChip
    Private mSimuData As PuyoSet.CSimuData


    ''' <summary>
    ''' Thickness in pixels of the lines between rows and of the outer frame; the image size and
    ''' every position in DrawRow are derived from them.
    ''' </summary>
    Private mGridWeight As Integer = 1
    Private mBorderWeight As Integer = 1

    Private mSmallFlag As Boolean = False
    ''' <summary>
    ''' Initial values only; MakeBitmap replaces both from the chip before anything is measured or
    ''' drawn.
    ''' </summary>
    Private mRowHeight As Integer = 18
    Private mChipSize As Integer = 16


    Public Sub New(ByVal chip As CChip, ByVal simudata As PuyoSet.CSimuData)
        mChip = chip
        mSimuData = simudata
    End Sub

    ''' <summary>
    ''' mSmallFlag must be set before mRowHeight and mChipSize, and those before GetImageWidth and
    ''' GetImageHeight, which read them. With ChipSize 16, full size gives 16-pixel chips and
    ''' 18-pixel rows, and small gives 8 and 10. An empty order yields a 3-pixel-high blank image
    ''' with no rows drawn.
    ''' </summary>
    Public Function MakeBitmap(ByVal smallFlag As Boolean) As Bitmap
        mSmallFlag = smallFlag
        mRowHeight = GetRowHeight()
        mChipSize = GetChipSize()

        Dim bmp As Bitmap

        With mSimuData.Order
            Dim width As Integer = GetImageWidth()
            Dim height As Integer = GetImageHeight()

            bmp = New Bitmap(width, height)

            Using g As Graphics = Graphics.FromImage(bmp)
                Dim count As Integer = .Count

                If (0 < count) Then
                    For rowIndex As Integer = 0 To count - 1
                        DrawRow(g, rowIndex)
                    Next rowIndex
                End If
            End Using

        End With

        Return bmp
    End Function

    ''' <summary>
    ''' Rows are stacked at a pitch of mRowHeight + mGridWeight. With default weights and 18-pixel
    ''' rows, row 0 starts at y 2, row 1 at y 21, and content starts at x 2. Indexes past Count are
    ''' accepted and drawn as empty rows on the control color.
    ''' </summary>
    Private Sub DrawRow(ByVal g As Graphics, ByVal rowIndex As Integer)
        If (rowIndex < 0) Then
            Exit Sub
        End If


        Dim chipSize As Integer

        With mSimuData.Order
            If (1) Then
                chipSize = mChipSize

                Dim toY As Integer = (mRowHeight + mGridWeight) * rowIndex + mGridWeight + mBorderWeight
                Dim toX As Integer = mBorderWeight + mGridWeight
                Dim rowWidth As Integer = GetImageWidth() - (mGridWeight + mBorderWeight) * 2
                Dim rowHeight As Integer = mRowHeight

                If (rowIndex < .Count) Then
                    g.FillRectangle(Brushes.White, New Rectangle(toX, toY, rowWidth, rowHeight))
                Else
                    Dim back As New SolidBrush(SystemColors.Control)
                    g.FillRectangle(back, New Rectangle(toX, toY, rowWidth, rowHeight))
                    back.Dispose()
                End If

                'border.Top
                If (rowIndex <= 0) Then
                    ' The top frame is drawn only above row 0; with default weights it is the line
                    ' y = 0.
                    For i As Integer = 1 To mBorderWeight
                        Dim x1 As Integer = toX - mGridWeight - mBorderWeight
                        Dim x2 As Integer = toX + (rowWidth - 1) + mGridWeight + mBorderWeight
                        Dim y As Integer = toY - mGridWeight - i
                        g.DrawLine(Pens.Black, x1, y, x2, y)
                    Next i
                End If

                'border.Bottom
                If (.Count - 1 <= rowIndex) Then
                    ' The bottom frame is drawn under the last row or any later one. For 14
                    ' full-size rows it lands at y 268, the last pixel of the 269-pixel image.
                    For i As Integer = 1 To mBorderWeight
                        Dim x1 As Integer = toX - mGridWeight - mBorderWeight
                        Dim x2 As Integer = toX + (rowWidth - 1) + mGridWeight + mBorderWeight
                        Dim y As Integer = toY + (rowHeight - 1) + mGridWeight + i
                        g.DrawLine(Pens.Black, x1, y, x2, y)
                    Next i
                End If

                'grid
                For i As Integer = 1 To mGridWeight
                    ' Each grid rectangle grows outward by i. Because rows are one grid width
                    ' apart, a row's bottom line and the next row's top line share a y, e.g. 20
                    ' between rows 0 and 1.
                    g.DrawRectangle(Pens.Black, New Rectangle(toX - i, toY - i, rowWidth - 1 + i * 2, rowHeight - 1 + i * 2))
                Next i

                'border
                For i As Integer = 1 To mBorderWeight
                    ' Side frame lines span from this row's top to its bottom frame edge, at x 0
                    ' and x 155 in the 156-pixel full-size image.
                    Dim x1 As Integer = toX - mGridWeight - i
                    Dim x2 As Integer = toX + (rowWidth - 1) + mGridWeight + i

                    Dim y1 As Integer = toY - mGridWeight - mBorderWeight
                    Dim y2 As Integer = toY + (rowHeight - 1) + mGridWeight + mBorderWeight

                    g.DrawLine(Pens.Black, x1, y1, x1, y2)
                    g.DrawLine(Pens.Black, x2, y1, x2, y2)
                Next i

                ' Separators follow the number cell and the two puyo cells: x 20 and 55 at full
                ' size, and x 20 and 39 in small mode.
                Dim puyoSpaceDraw As Integer
                If (mSmallFlag = False) Then
                    puyoSpaceDraw = toX + chipSize * 1 + 2
                Else
                    puyoSpaceDraw = toX + chipSize * 2 + 2
                End If
                Dim endDirSpaceDraw As Integer = puyoSpaceDraw + chipSize * 2 + 3

                Dim y1s As Integer = toY - mGridWeight - mBorderWeight
                Dim y2s As Integer = toY + (rowHeight - 1) + mGridWeight + mBorderWeight
                g.DrawLine(Pens.Black, puyoSpaceDraw, y1s, puyoSpaceDraw, y2s)
                g.DrawLine(Pens.Black, endDirSpaceDraw, y1s, endDirSpaceDraw, y2s)


                With g
                    '行数描画
                    Dim numberX As Integer = GetNumberX(toX)
                    Dim numberY As Integer = toY + 1  'チップサイズ / 2

                    ' Full size prints two digits. From 100 on it splits the number into a
                    ' hundreds digit with the last two digits half a chip below, in mini glyphs,
                    ' so 123 becomes 1 over 23. Small mode keeps only the last two digits, so 100
                    ' shows 00.
                    If (mSmallFlag = False) Then
                        Dim num As Integer = rowIndex + 1

                        If (num < 100) Then
                            DrawString(g, numberX, numberY, num.ToString("00"))
                        Else
                            Dim numstr As String = num.ToString("000")
                            DrawMiniString(g, numberX, numberY, numstr.Substring(0, 1))
                            DrawMiniString(g, numberX, numberY + chipSize \ 2, numstr.Substring(1, 2))
                        End If

                    Else
                        Dim num As Integer = (rowIndex + 1) Mod 100
                        DrawMiniString(g, numberX, numberY, num.ToString("00"))
                    End If


                    ' Rows past the order get a fresh COrderData, drawn only as far as its default
                    ' Puyo1 selects.
                    Dim oData As PuyoSet.COrderData
                    If (rowIndex < mSimuData.Order.Count) Then
                        oData = mSimuData.Order.Item(rowIndex)
                    Else
                        oData = New PuyoSet.COrderData()
                    End If

                    Dim dataY As Integer = toY + 1  'チップサイズ / 2
                    Dim dataX As Integer
                    Dim rect As Rectangle
                    Select Case oData.Puyo1
                        ' Pair row: Puyo1 goes in cell 0 and Puyo2 in cell 1. For columns 1 to 6
                        ' the column number and direction follow; for any other column an end flag
                        ' is drawn when the direction is 1 to 3, and the cell stays blank
                        ' otherwise.
                        Case 1 To 5
                            '入力消し
                            dataX = GetDataX(toX, 0)
                            rect = GetPuyoRect(oData.Puyo1)
                            g.DrawImage(mChip.Bitmap, _
                                New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                rect, _
                                GraphicsUnit.Pixel)

                            '消しぷよ
                            dataX = GetDataX(toX, 1)
                            rect = GetPuyoRect(oData.Puyo2)
                            g.DrawImage(mChip.Bitmap, _
                                New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                rect, _
                                GraphicsUnit.Pixel)

                            'Col
                            Dim col As Integer = oData.Col
                            Dim dir As Integer = oData.Direction
                            Select Case col
                                Case 1 To 6
                                    '列指定
                                    dataX = GetDataX(toX, 2)
                                    rect = GetNumRect(col)
                                    g.DrawImage(mChip.Bitmap, _
                                        New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                        rect, _
                                        GraphicsUnit.Pixel)

                                    '向き
                                    dataX = GetDataX(toX, 3)
                                    rect = GetDirRect(dir)
                                    g.DrawImage(mChip.Bitmap, _
                                        New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                        rect, _
                                        GraphicsUnit.Pixel)

                                Case Else
                                    '終了指定
                                    Select Case dir
                                        Case 1 To 3
                                            dataX = GetDataX(toX, 2)
                                            rect = GetEndFlagRect(dir)
                                            g.DrawImage(mChip.Bitmap, _
                                                New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                                rect, _
                                                GraphicsUnit.Pixel)

                                    End Select
                            End Select

                        ' Places the tile half a chip right of cell 0, between the two puyo cells,
                        ' and puts JyamaCountsText in cell 2, bracketed at full size.
                        Case 6
                            'ジャマ
                            dataX = GetDataX(toX, 0) + chipSize \ 2
                            rect = GetPuyoRect(oData.Puyo1)
                            g.DrawImage(mChip.Bitmap, _
                                New Rectangle(dataX, dataY, rect.Width, rect.Height), _
                                rect, _
                                GraphicsUnit.Pixel)

                            dataX = GetDataX(toX, 2)
                            If (mSmallFlag = False) Then
                                DrawString(g, dataX, dataY, _
                                    String.Format("[{0}]", oData.JyamaCountsText))
                            Else
                                DrawMiniString(g, dataX, dataY, _
                                    String.Format("{0}", oData.JyamaCountsText))
                            End If

                        ' The count is printed with two digits, e.g. 5 becomes WAIT(05) at full
                        ' size and WAIT05 in small mode.
                        Case 8
                            'WAIT
                            dataX = GetDataX(toX, 2)
                            Dim count As Integer = oData.WaitCount
                            If (mSmallFlag = False) Then
                                DrawString(g, dataX, dataY, _
                                    String.Format("WAIT({0})", count.ToString("00")))
                            Else
                                DrawMiniString(g, dataX, dataY, _
                                    String.Format("WAIT{0}", count.ToString("00")))
                            End If

                    End Select
                End With

            End If
        End With
    End Sub


    ''' <summary>
    ''' With default weights, full size gives 16*9 + 6 + 6 = 156 for 16-pixel chips, and small mode
    ''' gives 8*10 + 6 + 6 + 1 = 93.
    ''' </summary>
    Private Function GetImageWidth() As Integer
        If (mSmallFlag = False) Then
            Return mChipSize * 9 + (mBorderWeight + mGridWeight + 1) * 2 + (mBorderWeight + 2) * 2
        Else
            Return mChipSize * 10 + (mBorderWeight + mGridWeight + 1) * 2 + (mBorderWeight + 2) * 2 + 1
        End If
    End Function

    ''' <summary>
    ''' Frame height plus one pitch per row: 14 full-size rows give 19*14 + 1 + 2 = 269. With no
    ''' order object the height is 1.
    ''' </summary>
    Private Function GetImageHeight() As Integer
        If (mSimuData.Order Is Nothing) Then
            Return 1
        Else
            Return (mRowHeight + mGridWeight) * mSimuData.Order.Count + mGridWeight + mBorderWeight * 2
        End If
    End Function

    Private Function GetNumberX(ByVal left As Integer) As Integer
        Return left + 1
    End Function

    ''' <summary>
    ''' Cells 0 and 1 start 4 pixels past their chip boundary and later cells 8 pixels past it,
    ''' clearing the separators; small mode counts from chip 2 instead of chip 1. With left 2, full
    ''' size gives x 22, 38, 58 and 74 for cells 0 to 3, and small size gives 22, 30, 42 and 50.
    ''' </summary>
    Private Function GetDataX(ByVal left As Integer, ByVal dataIndex As Integer) As Integer
        Dim num As Integer

        If (mSmallFlag = False) Then
            num = 1
        Else
            num = 2
        End If

        Select Case dataIndex
            Case 0, 1
                Return left + mChipSize * (num + dataIndex) + 4
            Case Else
                Return left + mChipSize * (num + dataIndex) + 8
        End Select
    End Function

    Private Function GetChipSize() As Integer
        If (mSmallFlag = False) Then
            Return mChip.ChipSize
        Else
            Return mChip.ChipSize \ 2
        End If
    End Function

    ''' <summary>
    ''' Rows are two pixels taller than a chip, leaving one pixel above and one below the content
    ''' drawn at toY + 1.
    ''' </summary>
    Private Function GetRowHeight() As Integer
        If (mSmallFlag = False) Then
            Return mChip.ChipSize + 2
        Else
            Return mChip.ChipSize \ 2 + 2
        End If
    End Function

    Private Function GetFieldRect() As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetFieldRect()
        Else
            Return mChip.GetMiniFieldRect()
        End If
    End Function

    Private Function GetFieldOutRect() As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetFieldOutRect()
        Else
            Return mChip.GetMiniFieldRect()
        End If
    End Function

    Private Function GetPuyoRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetPuyoRect(puyo)
        Else
            Return mChip.GetMiniPuyoRect(puyo)
        End If
    End Function

    Private Function GetNumRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetNumberRect(puyo)
        Else
            Return mChip.GetMiniNumberRect(puyo)
        End If
    End Function

    Private Function GetDirRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetDirectionRect(puyo)
        Else
            Return mChip.GetMiniDirectionRect(puyo)
        End If
    End Function

    Private Function GetEndFlagRect(ByVal puyo As Integer) As Rectangle
        If (mSmallFlag = False) Then
            Return mChip.GetEndFlagRect(puyo)
        Else
            Return mChip.GetMiniEndFlagRect(puyo)
        End If
    End Function


    ''' <summary>
    ''' Each character advances by half the full ChipSize whatever the small flag is; e.g. WAIT(05)
    ''' at ChipSize 16 spans 64 pixels. Nothing is drawn when the chip has no bitmap.
    ''' </summary>
    Public Sub DrawString(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal text As String)
        If (mChip.Bitmap Is Nothing) Then
            Exit Sub
        End If

        Dim chipWidth As Integer = mChip.ChipSize \ 2

        Dim textlen As Integer = text.Length

        For i As Integer = 0 To textlen - 1
            'Rectを取得して描画
            Dim srcRect As Rectangle = mChip.GetAsciiRect(text.Substring(i, 1))
            Dim rect As Rectangle = New Rectangle(x + chipWidth * i, y, _
                srcRect.Width, srcRect.Height)

            g.DrawImage(mChip.Bitmap, rect, srcRect, _
                GraphicsUnit.Pixel)
        Next i
    End Sub

    ''' <summary>
    ''' Mini glyphs advance by half of mChipSize, which with ChipSize 16 is 8 pixels at full size
    ''' and 4 in small mode. Like DrawString, it draws nothing without a chip bitmap.
    ''' </summary>
    Public Sub DrawMiniString(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal text As String)
        If (mChip.Bitmap Is Nothing) Then
            Exit Sub
        End If

        Dim chipWidth As Integer = mChipSize \ 2

        Dim textlen As Integer = text.Length

        For i As Integer = 0 To textlen - 1
            'Rectを取得して描画
            Dim srcRect As Rectangle = mChip.GetMiniAsciiRect(text.Substring(i, 1))
            Dim rect As Rectangle = New Rectangle(x + chipWidth * i, y, _
                srcRect.Width, srcRect.Height)

            g.DrawImage(mChip.Bitmap, rect, srcRect, _
                GraphicsUnit.Pixel)
        Next i
    End Sub

End Class
