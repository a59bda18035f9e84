''' <summary>
''' Draws a CField as a half-size preview by painting cells into an off-screen bitmap and then
''' showing a copy of that bitmap in pic. DrawAll rebuilds the whole buffer, DrawCell repaints one
''' cell into the existing buffer, and Draw copies the buffer into pic.Image, building it first if
''' none exists. InitControl must supply the field first; until then DrawAll, DrawCell and Draw
''' return without drawing. Rows before mHiddenRows are not drawn, and mMarginTop shifts every row
''' down by that many pixels.
''' </summary>
Public Class UCMiniField
    Private mImageBuffer As Bitmap = Nothing

    Private mMarginTop As Integer = 0
    Private mHiddenRows As Integer = 1

    Public Property Bitmap() As Bitmap
        Get
            Return pic.Bitmap
        End Get
        Set(ByVal bmp As Bitmap)
            pic.Bitmap = bmp
        End Set
    End Property

    Private mField As CField

    Public ReadOnly Property Field() As CField
        Get
            Return mField
        End Get
    End Property

    Public Sub InitControl(ByVal field As CField)
        mField = field
    End Sub

    Public Sub DrawAll(ByVal drawFlag As Boolean)

        '盤面が設定されていない場合は処理を中断する
        If mField Is Nothing Then
            Exit Sub
        End If

        '前回のイメージを解放
        If mImageBuffer IsNot Nothing Then
            mImageBuffer.Dispose()
        End If

        '描画用のイメージを作成
        mImageBuffer = New Bitmap(pic.ClientRectangle.Width, pic.ClientRectangle.Height)

        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            With mField
                Dim cols As Integer = .Cols
                Dim rows As Integer = .Rows
                ' Columns run from 0 to cols + 1 and rows up to rows + 1, one index past Cols and
                ' Rows. Example: with cols 6 and rows 12, columns 0 to 7 and rows 1 to 13 are
                ' drawn.
                For row As Integer = mHiddenRows To rows + 1
                    For col As Integer = 0 To cols + 1
                        DrawCell(g, col, row)
                    Next
                Next
            End With

        End Using

        '描画フラグが指定されていれば描画する
        If drawFlag Then
            Draw()
        End If

    End Sub

    Public Sub DrawCell(ByVal drawFlag As Boolean, ByVal col As Integer, ByVal row As Integer)
        If mField Is Nothing Then
            Exit Sub
        End If

        Using g As Graphics = pic.GraphicsFromImage(mImageBuffer)
            DrawCell(g, col, row)
        End Using

        '描画フラグが指定されていれば描画する
        If drawFlag Then
            Draw()
        End If

    End Sub

    Private Sub DrawCell(ByVal g As Graphics, ByVal col As Integer, ByVal row As Integer)
        If mField Is Nothing Then
            Exit Sub
        End If

        With mField
            ' Each preview cell is half of ChipSize, using integer division. Example: with
            ' ChipSize 32 a cell is 16 pixels, so col 3 is drawn at x 48 and row 3 at y (3 - 1) *
            ' 16 + mMarginTop, which is 32 plus the margin.
            Dim chip As Integer = pic.ChipSize \ 2
            Dim b As Rectangle = pic.GetMiniFieldRect
            Dim f As Rectangle = pic.GetMiniPuyoRect(mField(col, row))

            Dim x As Integer = col * chip
            Dim y As Integer = (row - mHiddenRows) * chip + mMarginTop
            ' The background chip is drawn first and the chip for the cell's value is drawn on top
            ' of it.
            pic.DrawChip(g, x, y, b)
            pic.DrawChip(g, x, y, f)
        End With
    End Sub

    Public Sub Draw()
        If mField Is Nothing Then
            Exit Sub
        End If

        '描画用のイメージが作成されていない場合は作成する
        If mImageBuffer Is Nothing Then
            DrawAll(False)
        End If

        If BackColor <> SystemColors.Control Then
            BackColor = SystemColors.Control
        End If

        ' pic gets its own copy, so mImageBuffer stays with this control and later DrawCell calls
        ' can keep writing to it; the image pic showed before is disposed once it has been
        ' replaced.
        Dim buffer As Bitmap = New Bitmap(mImageBuffer)

        Dim imgOld As Image = pic.Image
        pic.Image = buffer
        If imgOld IsNot Nothing Then
            imgOld.Dispose()
        End If
    End Sub

End Class
