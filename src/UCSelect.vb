''' <summary>
''' A selection panel that draws four boxed rows of chips (ten, seven, four and four choices), with
''' each box showing its current choice in a white cell left of a divider line. A mouse press and
''' release on the same chip sets the matching Select property, which stores the value, redraws and
''' raises that property's changed event. GetPoint turns pixel coordinates into (chip index, row)
''' using the same geometry that GetBoxRect and Draw use to lay the chips out. Any change to that
''' layout must be made in all three places.
''' </summary>
Public Class UCSelect

    Private mMouseDown As Boolean = False
    ''' <summary>
    ''' Item (column, row) under the pointer when the button went down; (-1, -1) once the press has
    ''' been cancelled.
    ''' </summary>
    Private mMouseDownPoint As Point
    ''' <summary>
    ''' Item (column, row) now under the pointer, or (-1, -1) when it is over no item or has left
    ''' the control.
    ''' </summary>
    Private mMousePoint As Point

    Public Event SelectPuyoChanged(ByVal sender As Object, ByVal e As SelectEventArgs)
    Public Event SelectNumberChanged(ByVal sender As Object, ByVal e As SelectEventArgs)
    Public Event SelectDirectionChanged(ByVal sender As Object, ByVal e As SelectEventArgs)
    Public Event SelectEndFlagChanged(ByVal sender As Object, ByVal e As SelectEventArgs)

    Private mSelectPuyo As Integer
    Private mSelectNumber As Integer
    Private mSelectDirection As Integer
    Private mSelectEndFlag As Integer

    Public Sub New()
        InitializeComponent()
        AddHandler pic.MouseLeave, AddressOf pic_MouseLeave
        AddHandler pic.MouseMove, AddressOf pic_MouseMove
    End Sub

    Public Class SelectEventArgs
        Inherits EventArgs

        Private mValue As Integer = 0
        Public Property Value() As Integer
            Get
                Return mValue
            End Get
            Set(ByVal value As Integer)
                mValue = value
            End Set
        End Property

        Sub New(ByVal value As Integer)
            mValue = value
        End Sub
    End Class

#Region "property"

    Public Property Bitmap() As Bitmap
        Get
            Return pic.Bitmap
        End Get
        Set(ByVal value As Bitmap)
            pic.Bitmap = value
        End Set
    End Property

    Public Property ChipSize() As Integer
        Get
            Return pic.ChipSize
        End Get
        Set(ByVal value As Integer)
            pic.ChipSize = value
        End Set
    End Property

    Public Property DrawSize() As Integer
        Get
            Return pic.DrawSize
        End Get
        Set(ByVal value As Integer)
            pic.DrawSize = value
        End Set
    End Property

    Public Property SelectPuyo() As Integer
        Get
            Return mSelectPuyo
        End Get
        Set(ByVal value As Integer)
            ' Setting the same value returns early, so there is no redraw and no event; the other
            ' three setters work the same way.
            If mSelectPuyo = value Then Exit Property
            mSelectPuyo = value
            Draw()
            RaiseEvent SelectPuyoChanged(Me, New SelectEventArgs(mSelectPuyo))
        End Set
    End Property

    Public Property SelectNumber() As Integer
        Get
            Return mSelectNumber
        End Get
        Set(ByVal value As Integer)
            If mSelectNumber = value Then Exit Property
            mSelectNumber = value
            Draw()
            RaiseEvent SelectNumberChanged(Me, New SelectEventArgs(mSelectNumber))
        End Set
    End Property

    Public Property SelectDirection() As Integer
        Get
            Return mSelectDirection
        End Get
        Set(ByVal value As Integer)
            If mSelectDirection = value Then Exit Property
            mSelectDirection = value
            Draw()
            RaiseEvent SelectDirectionChanged(Me, New SelectEventArgs(mSelectDirection))
        End Set
    End Property

    Public Property SelectEndFlag() As Integer
        Get
            Return mSelectEndFlag
        End Get
        Set(ByVal value As Integer)
            If mSelectEndFlag = value Then Exit Property
            mSelectEndFlag = value
            Draw()
            RaiseEvent SelectEndFlagChanged(Me, New SelectEventArgs(mSelectEndFlag))
        End Set
    End Property

#End Region

    ''' <summary>
    ''' 座標から選択項目番号を求める
    ''' </summary>
    Private Function GetPoint(ByVal x As Integer, ByVal y As Integer) As Point

        ' Rows start 3 pixels inside their boxes and are spaced drawSize + 4 apart, matching
        ' GetBoxRect plus the 3-pixel inset used in Draw. Chips start drawSize + 6 from the box's
        ' left edge, past the current-value cell and divider. Example with drawSize 16: y = 10 is
        ' in row 0 (3 to 18), and x = 54 gives (54 - 22) \ 16 = 2, so the result is (2, 0).
        Dim drawSize As Integer = pic.DrawSize

        If 3 <= y AndAlso y < (3 + drawSize) Then
            Dim xMin As Integer = drawSize + 6
            If xMin <= x Then
                Dim no As Integer = (x - xMin) \ drawSize
                ' The limits 10, 7 and 4 match the chip counts that Draw paints in each row; a hit
                ' beyond the last chip is not an item.
                If no < 10 Then
                    Return New Point(no, 0)
                End If
            End If
        ElseIf (7 + drawSize) <= y AndAlso y < (7 + drawSize * 2) Then
            Dim xMin As Integer = drawSize + 6
            If xMin <= x Then
                Dim no As Integer = (x - xMin) \ drawSize
                If no < 7 Then
                    Return New Point(no, 1)
                End If
            End If
        ElseIf (11 + drawSize * 2) <= y AndAlso y < (11 + drawSize * 3) Then
            Dim xMin As Integer = drawSize + 6
            If xMin <= x Then
                Dim no As Integer = (x - xMin) \ drawSize
                If no < 4 Then
                    Return New Point(no, 2)
                End If
            End If
            ' The right-hand box of the third row starts at drawSize * 6, so its chips begin at 7
            ' * drawSize + 6. A left-half index of 4 or more falls through to this check.
            xMin = drawSize * 6 + drawSize + 6
            If xMin <= x Then
                Dim no As Integer = (x - xMin) \ drawSize
                If no < 4 Then
                    Return New Point(no, 3)
                End If
            End If
        End If

        ' (-1, -1) is the "no item" marker that the mouse handlers test for.
        Return New Point(-1, -1)
    End Function

#Region "mouse"

    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseDown
        ' Refreshes mMousePoint from the press position before it is latched, so a click with no
        ' earlier move still hits the right item.
        pic_MouseMove(sender, e)
        mMouseDown = True
        mMouseDownPoint = mMousePoint
    End Sub

    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim point As Point = GetPoint(e.X, e.Y)
        ' ボタンを押している間は、押した項目の上にあるときだけ追従する
        If Not mMouseDown OrElse mMouseDownPoint = point Then
            mMousePoint = point
        Else
            mMousePoint = New Point(-1, -1)
            mMouseDownPoint = New Point(-1, -1)
        End If
    End Sub

    Private Sub pic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leaving the control clears the hover, so a release outside commits nothing.
        mMousePoint = New Point(-1, -1)
    End Sub

    Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseUp
        If mMouseDown = False Then Exit Sub
        ' Any button's release ends the press, but only the left button commits a choice below.
        mMouseDown = False
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Dim point As Point = mMousePoint
                If point.X < 0 OrElse point.Y < 0 Then Exit Select
                ' The row number picks the property and the column becomes its value, e.g. (3, 1)
                ' sets SelectNumber to 3.
                Select Case point.Y
                    Case 0
                        SelectPuyo = point.X
                    Case 1
                        SelectNumber = point.X
                    Case 2
                        SelectDirection = point.X
                    Case 3
                        SelectEndFlag = point.X
                End Select
        End Select
    End Sub

#End Region

    Public Sub Draw()
        ' The control's background is forced back to the system control colour on every draw.
        If Me.BackColor <> SystemColors.Control Then Me.BackColor = SystemColors.Control
        Using g As Graphics = pic.AutoGraphics
            Dim drawSize As Integer = pic.DrawSize
            Dim pen As Pen = Pens.Black
            Dim x, y As Integer
            ' Borders are drawn with no pixel offset and chips with half-pixel offset; all borders
            ' are drawn in a first pass before any chip.
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None
            Dim i As Integer
            For i = 0 To 3
                Dim rect As Rectangle = GetBoxRect(i, drawSize)
                ' The divider sits at box left + drawSize + 4, just right of the current-value
                ' cell that begins 3 pixels in.
                DrawBox(g, rect.X, rect.Y, rect.Width, rect.Height, rect.X + drawSize + 4, pen)
            Next
            Dim chip As Integer
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            For i = 0 To 3
                Dim rect As Rectangle = GetBoxRect(i, drawSize)
                ' These chip counts are the same limits that GetPoint checks for each row.
                Select Case i
                    Case 1
                        chip = 7
                    Case 2
                        chip = 4
                    Case 3
                        chip = 4
                    Case Else
                        chip = 10
                End Select
                Dim chipRect As Rectangle
                Select Case i
                    Case 1
                        chipRect = pic.GetNumberRect(mSelectNumber)
                    Case 2
                        chipRect = pic.GetDirectionRect(mSelectDirection)
                    Case 3
                        chipRect = pic.GetEndFlagRect(mSelectEndFlag)
                    Case Else
                        chipRect = pic.GetPuyoRect(mSelectPuyo)
                End Select
                x = rect.X + 3
                y = rect.Y + 3
                ' First chip in each box is the currently selected value, drawn left of the
                ' divider.
                pic.DrawChip(g, x, y, chipRect)
                For j As Integer = 0 To chip - 1
                    ' Choice j sits at box left + drawSize + 6 + drawSize * j, the exact inverse
                    ' of GetPoint's index division.
                    x = rect.X + drawSize + 6 + drawSize * j
                    y = rect.Y + 3
                    Select Case i
                        Case 1
                            chipRect = pic.GetNumberRect(mSelectNumber)
                            pic.DrawChip(g, x, y, pic.GetNumberRect(j))
                        Case 2
                            chipRect = pic.GetDirectionRect(mSelectDirection)
                            pic.DrawChip(g, x, y, pic.GetDirectionRect(j))
                        Case 3
                            chipRect = pic.GetEndFlagRect(mSelectEndFlag)
                            pic.DrawChip(g, x, y, pic.GetEndFlagRect(j))
                        Case Else
                            chipRect = pic.GetPuyoRect(mSelectPuyo)
                            pic.DrawChip(g, x, y, pic.GetPuyoRect(j))
                    End Select
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Box 0 is the top row and box 1 sits below it; boxes 2 and 3 share the third row, with box 3
    ''' starting at drawSize * 6. Each box is drawSize + 5 high, and rows start drawSize + 4 apart.
    ''' Example with drawSize 16: box 2 is at (0, 40) with size 97 by 21.
    ''' </summary>
    Private Function GetBoxRect(ByVal no As Integer, ByVal drawSize As Integer) As Rectangle
        Dim x, y, width, height As Integer

        Select Case no
            Case 1
                x = 0
                y = drawSize * 1 + 4
                width = drawSize * 11 + 8
                height = drawSize + 5
            Case 2
                x = 0
                y = drawSize * 2 + 8
                width = drawSize * 6 + 1
                height = drawSize + 5
            Case 3
                x = drawSize * 6
                y = drawSize * 2 + 8
                width = drawSize * 5 + 8
                height = drawSize + 5
            Case Else
                x = 0
                y = 0
                width = drawSize * 11 + 8
                height = drawSize + 5
        End Select

        Return New Rectangle(x, y, width, height)
    End Function

    Private Sub DrawBox(ByVal g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal lineX As Integer, ByVal pen As Pen)
        ' Only the area left of the divider is filled white, which forms the current-value cell.
        g.FillRectangle(Brushes.White, New Rectangle(x, y, lineX - x, height))
        g.DrawRectangle(pen, New Rectangle(x, y, width, height))
        ' A second rectangle one pixel inside the first gives a double-thickness border.
        g.DrawRectangle(pen, New Rectangle(x + 1, y + 1, width - 2, height - 2))
        g.DrawLine(pen, lineX, y, lineX, y + height)
    End Sub

End Class
