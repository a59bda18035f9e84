''' <summary>
''' Renders an order list (a COrder) as a table of small fixed-height rows into an off-screen bitmap
''' and shows a copy of it through the pic control. InitControl must supply the list first, and
''' every drawing method returns early while it is Nothing. DrawAll rebuilds the whole buffer.
''' DrawResize resizes it, keeps the old pixels and repaints only the last row. The public DrawRow
''' repaints one row in the existing buffer, and each of these can finish with Draw, which swaps a
''' fresh copy of the buffer into pic.Image.
''' </summary>
Public Class UCMiniOrder
    ''' <summary>
    ''' Off-screen image that all rows are painted into; DrawAll and DrawResize replace it, and Draw
    ''' copies it out.
    ''' </summary>
    Private mImageBuffer As Bitmap = Nothing
    ''' <summary>
    ''' Pixel height of a row's content area, not counting grid lines.
    ''' </summary>
    Private mRowHeight As Integer = 10
    ''' <summary>
    ''' Line thicknesses in pixels; the row, list and image height formulas and every line loop in
    ''' DrawRow depend on them.
    ''' </summary>
    Private mGridWeight As Integer = 1
    Private mBorderWeight As Integer = 1

    Public Property Bitmap() As Bitmap
        Get
            Return pic.Bitmap
        End Get
        Set(ByVal value As Bitmap)
            pic.Bitmap = value
        End Set
    End Property

    Public Property RowHeight() As Integer
        Get
            Return mRowHeight
        End Get
        Set(ByVal value As Integer)
            mRowHeight = value
        End Set
    End Property

    Public ReadOnly Property ListHeight() As Integer
        Get
            If mOrder Is Nothing Then Return 0
            ' Each row takes its content height plus one grid line, then one closing grid line and
            ' two border lines are added; with the defaults and 3 rows this is 3*11 + 1 + 2 = 36.
            Return mOrder.Count * (mRowHeight + mGridWeight) + (mGridWeight + mBorderWeight * 2)
        End Get
    End Property

    Private mOrder As COrder
    Public Sub InitControl(ByVal order As COrder)
        Me.mOrder = order

    End Sub

    Public Sub DrawAll(ByVal drawFlag As Boolean)
        If mOrder Is Nothing Then Return

        Dim w As Integer = pic.ClientRectangle.Width
        Dim h As Integer = GetImageHeight()

        ' The old buffer is disposed and a blank one made, so every row is painted again from
        ' scratch.
        If mImageBuffer IsNot Nothing Then mImageBuffer.Dispose()
        mImageBuffer = New Bitmap(w, h)

        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            Dim count As Integer = mOrder.Count
            If count > 0 Then
                For i As Integer = 0 To count - 1
                    DrawRow(g, i)
                Next
            End If
        End Using


        If drawFlag Then Draw()

    End Sub

    ''' <summary>
    ''' Resizes the buffer to the current list length, keeps the existing pixels and repaints only
    ''' the final row, which fits a list that changed at its end; with no buffer yet it falls back
    ''' to DrawAll.
    ''' </summary>
    Public Sub DrawResize(ByVal drawFlag As Boolean)
        If mOrder Is Nothing Then Return

        If mImageBuffer IsNot Nothing Then
            Dim orgImage As Image = mImageBuffer

            Dim w As Integer = pic.ClientRectangle.Width
            Dim h As Integer = GetImageHeight()

            mImageBuffer = New Bitmap(w, h)
            Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)

                Dim count As Integer = mOrder.Count
                If count > 0 Then
                    ' The old image is copied at its own pixel size to the origin, cropped if the
                    ' list shrank; the redrawn last row then adds the bottom border, and its
                    ' background fill covers the bottom border that the previous last row left at
                    ' this row's top.
                    g.DrawImage(orgImage, 0, 0, New Rectangle(0, 0, orgImage.Width, orgImage.Height), GraphicsUnit.Pixel)
                    DrawRow(g, count - 1)
                End If
            End Using

            ' The previous buffer is released only after its pixels have been copied.
            orgImage.Dispose()

            If drawFlag Then Draw()
        Else
            DrawAll(drawFlag)
        End If
    End Sub

    ''' <summary>
    ''' Repaints one row into the existing buffer, which DrawAll or DrawResize must have created
    ''' first.
    ''' </summary>
    Public Sub DrawRow(ByVal drawFlag As Boolean, ByVal rowIndex As Integer)
        If mOrder Is Nothing Then Return

        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            DrawRow(g, rowIndex)
        End Using

        If drawFlag Then Draw()
    End Sub

    Private Sub DrawRow(ByVal g As Graphics, ByVal rowIndex As Integer)
        If mOrder Is Nothing Then Return
        If rowIndex < 0 Then Return

        ' Row r starts below the border, the leading grid line and r earlier rows; with the
        ' defaults top is 11*r + 2, left is 2, and the content area is 89 by mRowHeight pixels.
        Dim top As Integer = (mRowHeight + mGridWeight) * rowIndex + mGridWeight + mBorderWeight
        Dim left As Integer = mBorderWeight + mGridWeight
        Dim wdt As Integer = 89
        Dim hgt As Integer = mRowHeight
        Dim half As Integer = pic.ChipSize \ 2
        ' Lines are drawn with no pixel offset so they land on whole pixels; the mode switches to
        ' Half before the text and chips.
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

        '背景
        If rowIndex < mOrder.Count Then
            ' Rows inside the list get a white background, and indices past its end get the
            ' control colour.
            g.FillRectangle(Brushes.White, New Rectangle(left, top, wdt, hgt))
        Else
            Dim backBrush As New SolidBrush(SystemColors.Control)
            g.FillRectangle(backBrush, New Rectangle(left, top, wdt, hgt))
            backBrush.Dispose()
        End If


        '上枠・下枠を描画
        If rowIndex <= 0 Then
            ' Negative indices have already returned, so only row 0 draws the top border, with
            ' mBorderWeight lines stacked upward above its top grid line.
            For i As Integer = 1 To mBorderWeight
                Dim x1 As Integer = left - (mGridWeight + mBorderWeight)
                Dim x2 As Integer = left + wdt - 1 + (mGridWeight + mBorderWeight)
                Dim top2 As Integer = top - mGridWeight - i
                g.DrawLine(Pens.Black, x1, top2, x2, top2)
            Next
        End If
        ' The bottom border goes under the last row and under any index past the end, so redrawing
        ' only the last row leaves a closed table.
        If rowIndex >= mOrder.Count - 1 Then
            For i As Integer = 1 To mBorderWeight
                Dim x1 As Integer = left - (mGridWeight + mBorderWeight)
                Dim x2 As Integer = left + wdt - 1 + (mGridWeight + mBorderWeight)
                Dim btm2 As Integer = top + hgt - 1 + mGridWeight + i
                g.DrawLine(Pens.Black, x1, btm2, x2, btm2)
            Next
        End If

        '外枠を描画
        For i As Integer = 1 To mGridWeight
            ' Each pass widens the rectangle by one pixel per side, so neighbouring rows share
            ' grid lines: with the defaults row r spans y 11*r+1 to 11*r+12, the line where row
            ' r+1 begins.
            g.DrawRectangle(Pens.Black, New Rectangle(left - i, top - i, wdt - 1 + i * 2, hgt - 1 + i * 2))
        Next


        '左枠・中枠・右枠を描画
        For i As Integer = 1 To mBorderWeight
            ' Side borders extend past the row by grid plus border width at both ends, so the
            ' borders of adjacent rows overlap into one continuous line.
            Dim x1 As Integer = left - mGridWeight - i
            Dim x2 As Integer = left + wdt - 1 + mGridWeight + i
            Dim y1 As Integer = top - mGridWeight - mBorderWeight
            Dim y2 As Integer = top + hgt - 1 + mGridWeight + mBorderWeight
            g.DrawLine(Pens.Black, x1, y1, x1, y2)
            g.DrawLine(Pens.Black, x2, y1, x2, y2)
        Next

        With g
            ' Two vertical separators follow the row-number column and the piece-pair column; with
            ' ChipSize 8 (half 4) they fall at x 12 and 23.
            Dim x1 As Integer = left + half * 2 + 2
            Dim x2 As Integer = x1 + half * 2 + 3
            Dim y1 As Integer = top - mGridWeight - mBorderWeight
            Dim y2 As Integer = top + hgt - 1 + mGridWeight + mBorderWeight
            g.DrawLine(Pens.Black, x1, y1, x1, y2)
            g.DrawLine(Pens.Black, x2, y1, x2, y2)
        End With

        '行番号を描画
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
        With g
            Dim numX As Integer = GetNumberX(left)
            Dim numY As Integer = top + 1
            ' Numbers are 1-based and wrap at 100, so index 0 shows 01 and index 99 shows 00.
            pic.DrawMiniString(g, numX, numY, ((rowIndex + 1) Mod 100).ToString("00"))
        End With

        '操作を描画
        Dim kumi As COrderData
        If rowIndex < mOrder.Count Then
            kumi = mOrder(rowIndex)
        Else
            kumi = New COrderData
        End If

        With g
            Dim row As Integer = top + 1
            Dim left2 As Integer
            ' Puyo1 selects the layout. 1 to 5 draws a pair plus a column and direction or an end
            ' flag. 6 draws one chip and six counts, 8 draws WAIT with a two-digit count, and any
            ' other value draws nothing after the row number.
            Select Case kumi.Puyo1
                Case 1 To 5
                    left2 = GetDataX(left, 0)
                    pic.DrawChip(g, left2, row, pic.GetMiniPuyoRect(kumi.Puyo1))
                    left2 = GetDataX(left, 1)
                    pic.DrawChip(g, left2, row, pic.GetMiniPuyoRect(kumi.Puyo2))

                    Dim col As Integer = kumi.Col
                    Dim dir As Integer = kumi.Direction
                    Select Case col
                        Case 1 To 6
                            left2 = GetDataX(left, 2)
                            pic.DrawChip(g, left2, row, pic.GetMiniNumberRect(col))
                            left2 = GetDataX(left, 3)
                            pic.DrawChip(g, left2, row, pic.GetMiniDirectionRect(dir))
                        ' With no column in 1 to 6, a Direction of 1 to 3 puts an end-flag chip in
                        ' the column slot.
                        Case Else
                            Select Case dir
                                Case 1 To 3
                                    left2 = GetDataX(left, 2)
                                    pic.DrawChip(g, left2, row, pic.GetMiniEndFlagRect(dir))
                            End Select
                    End Select

                Case 6
                    ' The single chip is shifted right by a quarter chip; ChipSize 8 shifts it 2
                    ' pixels.
                    left2 = GetDataX(left, 0) + half \ 2
                    pic.DrawChip(g, left2, row, pic.GetMiniPuyoRect(kumi.Puyo1))
                    Dim counts() As Integer = kumi.JyamaCounts
                    ' Counts are read from JyamaCounts indices 1 to 6 into data slots 2 to 7, so
                    ' the array needs at least seven elements.
                    For i As Integer = 1 To 6
                        left2 = GetDataX(left, i + 1)
                        pic.DrawChip(g, left2, row, pic.GetMiniNumberRect(counts(i)))

                    Next

                Case 8
                    left2 = GetDataX(left, 2)
                    Dim wait As Integer = kumi.WaitCount
                    ' A wait count of 5 is shown as WAIT05.
                    pic.DrawMiniString(g, left2, row, String.Format("WAIT{0}", wait.ToString("00")))

            End Select

        End With
    End Sub

    Public Sub Draw()
        If mOrder Is Nothing Then Return
        ' Draw builds the buffer on first use, so it works without an earlier DrawAll.
        If mImageBuffer Is Nothing Then DrawAll(False)

        If Me.BackColor <> SystemColors.Control Then Me.BackColor = SystemColors.Control
        ' pic gets its own copy of the buffer, so DrawAll and DrawResize can dispose and replace
        ' mImageBuffer while the shown image stays valid; the previous shown image is disposed
        ' only after it has been replaced.
        Dim bmp As New Bitmap(mImageBuffer)

        Dim oldImage As Image = pic.Image
        pic.Image = bmp
        If oldImage IsNot Nothing Then oldImage.Dispose()

    End Sub

    Private Function GetImageHeight() As Integer
        ' Unlike ListHeight, which returns 0 with no list, this returns 1 so a bitmap can still be
        ' created; an empty list gives 1 + 2 = 3 with the defaults.
        If mOrder Is Nothing Then Return 1
        Return (mRowHeight + mGridWeight) * mOrder.Count + mGridWeight + mBorderWeight * 2
    End Function

    Private Function GetNumberX(ByVal l As Integer) As Integer
        Return l + 1
    End Function
    ''' <summary>
    ''' Slots 0 and 1 add 4 pixels and later slots add 8; VB applies * before \, so the chip term is
    ''' ChipSize divided by 2*(2+dataIndex).
    ''' </summary>
    Private Function GetDataX(ByVal l As Integer, ByVal dataIndex As Integer) As Integer
        Select Case dataIndex
            Case 0, 1
                Return l + pic.ChipSize \ 2 * (2 + dataIndex) + 4
            Case Else
                Return l + pic.ChipSize \ 2 * (2 + dataIndex) + 8
        End Select
    End Function

End Class
