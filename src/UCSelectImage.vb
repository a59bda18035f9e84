''' <summary>
''' Shows an image scaled to fit the panel pnl, lets the user drag out and reshape a four-cornered
''' selection over it with the mouse, and crops or resamples the image through that selection. An
''' assigned bitmap is copied into mRestore, then SetSourceBitmap copies it into mSource and a
''' working mBitmap of at most 1000x1000, and wraps that in mColorData. DrawZoom fits mBitmap into
''' mBitmapZoom, and Draw copies that canvas and overlays the selection onto the PictureBox pic. The
''' selection lives in two linked coordinate spaces, mBitmap pixels and on-screen pixels, converted
''' by the same fit ratio. Every change of source image, by assignment, clipping or restore, clears
''' the selection.
''' </summary>
Public Class UCSelectImage

    ''' <summary>
    ''' Upper bound for the working bitmap; a larger source is passed to CColorData.ZoomBitmap with
    ''' a 1000x1000 target size, while smaller ones are copied as they are.
    ''' </summary>
    Const BITMAP_WIDTH_MAX As Integer = 1000
    Const BITMAP_HEIGHT_MAX As Integer = 1000

    ''' <summary>画像が変更された場合に発生するイベント</summary>
    Public Event BitmapChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>画像が切り取られた場合に発生するイベント</summary>
    Public Event BitmapClipped(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>画像が復元された場合に発生するイベント</summary>
    Public Event BitmapRestored(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>選択が変更された場合に発生するイベント</summary>
    Public Event SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#Region " 定数定義 "

    ''' <summary>マウスカーソルの選択モード</summary>
    Private Enum ESelectMode
        None
        ''' <summary>
        ''' Corner modes map to quad indices as GetQuad uses them: LT is point 0, RT point 1, RB
        ''' point 2 and LB point 3; Move shifts all four.
        ''' </summary>
        CornerLT
        CornerRT
        CornerRB
        CornerLB
        EdgeL
        EdgeT
        EdgeR
        EdgeB
        Move
    End Enum

#End Region

#Region " 選択処理用クラス "

    ''' <summary>四角形を表すクラス（座標値はPointFクラス）</summary>
    Class QuadrangleF

#Region " 変数 "

        ''' <summary>
        ''' Four corners, in the order GetQuad builds them: 0 top-left, 1 top-right, 2 bottom-right,
        ''' 3 bottom-left.
        ''' </summary>
        Dim mPoints(3) As PointF

#End Region

#Region " 関数 "

        ''' <summary>
        ''' Valid indices are 0 to 3; any other index throws from the array access.
        ''' </summary>
        Default Property Point(ByVal index As Integer) As PointF
            Get
                Return mPoints(index)
            End Get
            Set(ByVal value As PointF)
                mPoints(index) = value
            End Set
        End Property

        ''' <summary>コンストラクタ</summary>
        Sub New()
            Dim i As Integer
            For i = 0 To 3
                ' A Point widens to PointF here, so every corner starts at the origin.
                mPoints(i) = New System.Drawing.Point(0, 0)
            Next i
        End Sub

        ''' <summary>コンストラクタ</summary>
        Sub New(ByVal baseQuad As QuadrangleF)
            Dim i As Integer
            With baseQuad
                For i = 0 To 3
                    mPoints(i) = .Point(i)
                Next i
            End With
        End Sub

        ''' <summary>クリア</summary>
        Sub Clear()
            Dim i As Integer
            For i = 0 To 3
                mPoints(i) = New System.Drawing.Point(0, 0)
            Next i
        End Sub

        ''' <summary>クリアされているか</summary>
        Function IsClear() As Boolean
            ' Clear means all four corners coincide, wherever they are, so a zero-size quad left
            ' by a click without dragging also counts as no selection.
            Dim i As Integer
            Dim pntX As Single
            Dim pntY As Single

            pntX = mPoints(0).X
            pntY = mPoints(0).Y
            For i = 1 To 3
                If mPoints(i).X <> pntX OrElse mPoints(i).Y <> pntY Then
                    Return False
                End If
            Next i
            Return True
        End Function

        ''' <summary>座標値が等しいか</summary>
        Function CheckSame(ByVal quad As QuadrangleF) As Boolean
            Dim i As Integer
            For i = 0 To 3
                ' PointF values are compared exactly, so even a sub-pixel difference counts as a
                ' change.
                If mPoints(i) <> quad.Point(i) Then
                    Return False
                End If
            Next i
            Return True
        End Function

#End Region

    End Class

#End Region

#Region " 変数 "

    ''' <summary>
    ''' Copy of the bitmap last assigned through the Bitmap property; RestoreBitmap reloads from it,
    ''' and it is left untouched by clipping.
    ''' </summary>
    Dim mRestore As Bitmap
    ''' <summary>
    ''' Full-resolution current image: a copy of mRestore, or the cropped result of ClippingBitmap.
    ''' </summary>
    Dim mSource As Bitmap           '元画像
    ''' <summary>
    ''' Working image that selection coordinates refer to: mSource itself when within 1000x1000,
    ''' otherwise the zoomed copy.
    ''' </summary>
    Dim mBitmap As Bitmap           '元画像
    ''' <summary>
    ''' Panel-sized canvas holding mBitmap scaled to fit; Draw copies it each time so the overlay
    ''' never accumulates.
    ''' </summary>
    Dim mBitmapZoom As Bitmap       '表示画像
    Dim mColorData As CColorData    '色情報
    ''' <summary>
    ''' Handle size in on-screen pixels, used both to draw the corner squares and to hit-test them.
    ''' </summary>
    Dim mCornerSize As Integer = 10       '頂点の大きさ

    ''' <summary>
    ''' Selection in mBitmap pixels; this is what Extraction and ClippingBitmap read.
    ''' </summary>
    Dim mSelectQuadData As New QuadrangleF   '選択範囲データ（小さい状態での座標）
    ''' <summary>
    ''' Same selection scaled to on-screen pixels by GetMagnificationRatio; mouse handling and
    ''' drawing work on this copy.
    ''' </summary>
    Dim mSelectQuadView As New QuadrangleF   '選択範囲描画（拡張した状態での座標）

    ''' <summary>
    ''' Drag state: set in pic_MouseDown, read by MouseMove and reset in MouseUp; the anchor point
    ''' and the hit mode stay fixed for the whole drag.
    ''' </summary>
    Dim mMouseDown As Boolean = False '現在マウスが左クリックされているか
    Dim mMouseDownX As Integer              'マウス開始X
    Dim mMouseDownY As Integer              'マウス開始Y
    Dim mSelectMode As ESelectMode = ESelectMode.None

#End Region

    ''' <summary>
    ''' The getter returns the working mBitmap, which may be smaller than the image assigned, not
    ''' the assigned image itself.
    ''' </summary>
    Public Property Bitmap() As Bitmap
        Get
            Return mBitmap
        End Get
        Set(ByVal value As Bitmap)
            Dim bitmp As Bitmap
            If value IsNot Nothing Then
                ' The caller keeps ownership of value; only this copy is kept.
                bitmp = New Bitmap(value)
            Else
                bitmp = Nothing
            End If

            ' The previous restore image is disposed before being replaced, so earlier getter
            ' results of other images are unaffected but mRestore must not be shared.
            If mRestore IsNot Nothing Then
                mRestore.Dispose()
            End If

            mRestore = bitmp

            ' Loading resets the zoom, the colour data and the selection before BitmapChanged is
            ' raised.
            Me.SetSourceBitmap(mRestore)

            RaiseEvent BitmapChanged(Me, New System.EventArgs)
        End Set
    End Property

    Public ReadOnly Property ColorData() As CColorData
        Get
            ' mColorData is Nothing only before any image has been loaded; a new empty instance is
            ' then returned on every call.
            If mColorData Is Nothing Then
                Return New CColorData(Nothing)
            End If
            Return mColorData
        End Get
    End Property

    ''' <summary>
    ''' Setting this does not redraw; the new size takes effect at the next Draw and hit test.
    ''' </summary>
    Public Property CornerSize() As Integer
        Get
            Return mCornerSize
        End Get
        Set(ByVal value As Integer)
            mCornerSize = value
        End Set
    End Property

    ''' <summary>
    ''' The getter hands out the live instance, so changes made by the caller bypass the redraw and
    ''' ClearSelection clears it in place.
    ''' </summary>
    Public Property SelectedQuad() As QuadrangleF
        Get
            Return mSelectQuadData
        End Get
        Set(ByVal value As QuadrangleF)
            ' The value is kept by reference and is expected in mBitmap pixels; it is scaled to
            ' the view and drawn, but SelectionChanged is not raised.
            mSelectQuadData = value
            mSelectQuadView = GetSelectQuadView(value)
            Draw(mSelectQuadView)
        End Set
    End Property

#Region " パブリック関数 "

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only pic accepts drops here; the drag events are forwarded to this control at the end of
        ' the class.
        pic.AllowDrop = True
    End Sub

    ''' <summary>選択されているか</summary>
    Public Function IsSelected() As Boolean
        ' A quad whose corners all coincide is reported as not selected.
        If mSelectQuadData.IsClear() AndAlso mSelectQuadData.IsClear() Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>現在切り抜かれているか</summary>
    Public Function IsClipped() As Boolean
        ' Clipping is detected only by a size difference between the restore image and the current
        ' source, so a crop that keeps the full size reads as not clipped.
        If mRestore Is Nothing Then
            Return False
        End If

        If mSource Is Nothing Then
            Return False
        End If

        If mRestore.Width = mSource.Width AndAlso mRestore.Height = mSource.Height Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>選択をクリア</summary>
    Public Sub ClearSelection()
        ' Both quads are cleared in place rather than replaced, so any reference to them sees the
        ' cleared state.
        mSelectQuadData.Clear()
        mSelectQuadView.Clear()
        pic.Cursor = Cursors.Default
        Draw(mSelectQuadView)
        ' SelectionChanged is raised only while an image is loaded.
        If mBitmap IsNot Nothing Then
            RaiseEvent SelectionChanged(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>選択されている色情報を取得</summary>
    Public Function GetSelectedColorData(ByVal size As Size) As CColorData
        Return GetSelectedColorData(size, New Padding(0))
    End Function

    ''' <summary>選択されている色情報を取得</summary>
    Public Function GetSelectedColorData(ByVal size As Size, ByVal padding As Padding) As CColorData
        ' With a selection the quad is resampled into size with padding; without one the whole
        ' image is converted by ToBitmap at size and padding is ignored; with no image an empty
        ' CColorData is returned.
        If mColorData IsNot Nothing Then
            If Not mSelectQuadData.IsClear() Then
                Return Extraction(mColorData, mSelectQuadData, size, padding)
            Else
                Return New CColorData(mColorData.ToBitmap(size.Width, size.Height))
            End If
        Else
            Return New CColorData
        End If
    End Function

    ''' <summary>画像を切り取る</summary>
    Public Sub ClippingBitmap()
        If mSource Is Nothing Then
            Exit Sub
        End If

        If mBitmap Is Nothing Then
            Exit Sub
        End If

        If mSelectQuadData.IsClear() Then
            Exit Sub
        End If

        Dim newBitmap As Bitmap
        Dim newHeight As Integer
        Dim newWidth As Integer
        Dim magnifis As Double
        Dim vecF As RectangleF
        Dim rect As Rectangle

        ' Builds the axis-aligned bounding box of the quad, clamped to the bitmap; despite their
        ' names selRight and selBottom collect the minimum X and Y, and selLeft and selTop the
        ' maximum.
        With mSelectQuadData
            Dim right As Single = mBitmap.Width - 1
            Dim bottom As Single = mBitmap.Height - 1
            Dim selRight As Single = right
            Dim selBottom As Single = bottom
            Dim selLeft As Single = 0
            Dim selTop As Single = 0
            Dim i As Integer
            Dim cnvX As Single
            Dim cnvY As Single
            For i = 0 To 3
                ' Clamping keeps every corner within 0 to width-1 and 0 to height-1, so the crop
                ' never leaves the bitmap.
                cnvX = Math.Max(0, Math.Min(.Point(i).X, right))
                cnvY = Math.Max(0, Math.Min(.Point(i).Y, bottom))
                If selRight > cnvX Then selRight = cnvX
                If selBottom > cnvY Then selBottom = cnvY
                If selLeft < cnvX Then selLeft = cnvX
                If selTop < cnvY Then selTop = cnvY
            Next i
            ' The +1 includes both end pixels: corners spanning x 10 to 49 give X 10 and width 40.
            vecF = New RectangleF(selRight, selBottom, selLeft - selRight + 1, selTop - selBottom + 1)
        End With

        ' Box coordinates are in mBitmap pixels and are scaled back to mSource; the width ratio is
        ' used for both axes, e.g. a 2000-wide source with a 1000-wide working copy gives 2,
        ' turning X 10, width 40 into X 20, width 80.
        magnifis = mSource.Width / mBitmap.Width
        newWidth = vecF.Width * magnifis
        newHeight = vecF.Height * magnifis
        ' Assigning Double values to Integer rounds them to the nearest whole number.
        rect = New Rectangle(vecF.X * magnifis, vecF.Y * magnifis, vecF.Width * magnifis, vecF.Height * magnifis)

        ' The crop is drawn from the full-resolution mSource, not from the reduced mBitmap.
        newBitmap = New Bitmap(newWidth, newHeight)
        Using g As Graphics = Graphics.FromImage(newBitmap)
            g.DrawImage(mSource, New Rectangle(0, 0, newWidth, newHeight), rect, GraphicsUnit.Pixel)
        End Using
        ' SetSourceBitmap takes its own copy, so newBitmap can be disposed straight after;
        ' mRestore stays as it was.
        Me.SetSourceBitmap(newBitmap)
        newBitmap.Dispose()


        RaiseEvent BitmapClipped(Me, New System.EventArgs)
    End Sub

    ''' <summary>画像を復元する（拡大縮小を元に戻す）</summary>
    Public Sub RestoreBitmap()
        ' Returns to the last assigned image and clears the selection; listeners receive
        ' BitmapClipped here as well.
        Me.SetSourceBitmap(mRestore)
        RaiseEvent BitmapClipped(Me, New System.EventArgs)
    End Sub

    ''' <summary>一部をピクセル単位で抽出する</summary>
    ''' <param name="source">コピー元</param>
    ''' <param name="quad">コピー範囲</param>
    ''' <returns>コピー結果</returns>
    Public Function Extraction(ByVal source As CColorData, ByVal quad As QuadrangleF, ByVal size As Size) As CColorData
        Return Extraction(source, quad, size, New Padding(0))
    End Function

    ''' <summary>一部をピクセル単位で抽出する</summary>
    ''' <param name="source">コピー元</param>
    ''' <param name="quad">コピー範囲</param>
    ''' <param name="size">結果サイズ</param>
    ''' <returns>コピー結果</returns>
    Public Function Extraction(ByVal source As CColorData, ByVal quad As QuadrangleF, ByVal size As Size, ByVal padding As Padding) As CColorData
        ' For each destination pixel, finds where it falls in the quad and copies that source
        ' pixel, warping the four-cornered area into a rectangle.
        Dim sourceWidth As Integer = source.Width
        Dim sourceHeight As Integer = source.Height
        Dim destWidth As Integer = size.Width
        Dim destHeight As Integer = size.Height
        Dim marginTop As Integer = padding.Top
        Dim marginLeft As Integer = padding.Left
        ' The inner area excludes the padding: size 100 wide with left and right padding of 10
        ' leaves 80.
        Dim sizeWidth As Integer = size.Width - (padding.Left + padding.Right)
        Dim sizeHeight As Integer = size.Height - (padding.Top + padding.Bottom)
        Dim dest As New CColorData(destWidth, destHeight)

        Dim y0 As Integer
        Dim x0 As Integer
        Dim ypRate As Double
        Dim xpRate As Double
        Dim basePoint As Point
        For y0 = 0 To destHeight - 1
            ' Rates are fractions of the inner area: with left padding 10 and inner width 80, x0
            ' 10 gives 0 and x0 90 gives 1; padding pixels get rates outside 0 to 1 and so sample
            ' outside the quad.
            ypRate = (y0 - marginTop) / sizeHeight
            For x0 = 0 To destWidth - 1
                xpRate = (x0 - marginLeft) / sizeWidth
                basePoint = GetMatrixPoint(quad, xpRate, ypRate)
                ' Only samples that land inside the source are copied; other destination pixels
                ' keep whatever the new CColorData held.
                If 0 <= basePoint.X AndAlso basePoint.X < sourceWidth AndAlso _
                   0 <= basePoint.Y AndAlso basePoint.Y < sourceHeight Then

                    dest(x0, y0) = source(basePoint.X, basePoint.Y)
                End If
            Next x0
        Next y0

        Return dest
    End Function

    ''' <summary>
    ''' Adjusts the plain fractions before the bilinear mapping so that sampling is spaced
    ''' geometrically between two opposite sides of unequal length, then maps the adjusted fractions
    ''' to a point.
    ''' </summary>
    Private Function GetMatrixPoint(ByVal quad As QuadrangleF, _
                                    ByVal xp As Double, _
                                    ByVal yp As Double) As Point
        Dim width1 As Double
        Dim width2 As Double
        Dim xpRate As Double
        Dim height1 As Double
        Dim height2 As Double
        Dim ypRate As Double

        ' width1 is the right side (corners 1 to 2) and width2 the left side (0 to 3); equal
        ' lengths keep xp unchanged.
        width1 = GetNagasa(quad.Point(1), quad.Point(2))
        width2 = GetNagasa(quad.Point(0), quad.Point(3))
        If width1 - width2 = 0 Then
            xpRate = 1 * xp
        Else
            Dim w1 As Double
            Dim w2 As Double
            Dim w As Double
            Dim xp2 As Double
            If width2 = 0 Then
                w2 = 0
            Else
                w2 = Math.Log(width2, 2)
            End If
            If width1 = 0 Then
                w1 = 0
            Else
                w1 = Math.Log(width1, 2)
            End If
            ' Interpolates the side length on a log2 scale, so xp 0 gives width2 and xp 1 gives
            ' width1; with sides 50 and 200, xp 0.5 gives length 100.
            w = (1 * xp) * (w1 - w2) + w2
            xp2 = 2 ^ w
            ' Converts that length back to a linear fraction: (100 - 50) / 150 gives 0.333, so
            ' samples crowd toward the shorter side. A zero-length side is taken as log2 of 0,
            ' i.e. length 1.
            xpRate = (xp2 - width2) / (width1 - width2)
        End If

        ' Vertically, height1 is the top side (0 to 1) and height2 the bottom (3 to 2); yp 0 maps
        ' to the top and yp 1 to the bottom by the same log2 scheme.
        height1 = GetNagasa(quad.Point(0), quad.Point(1))
        height2 = GetNagasa(quad.Point(3), quad.Point(2))
        If height1 - height2 = 0 Then
            ypRate = 1 * yp
        Else
            Dim w1 As Double
            Dim w2 As Double
            Dim h As Double
            Dim yp2 As Double
            If height2 = 0 Then
                w2 = 0
            Else
                w2 = Math.Log(height2, 2)
            End If
            If height1 = 0 Then
                w1 = 0
            Else
                w1 = Math.Log(height1, 2)
            End If
            h = (1 * yp) * (w2 - w1) + w1
            yp2 = 2 ^ h
            ypRate = (yp2 - height1) / (height2 - height1)
        End If

        Return GetMatrixPoint(quad, New PointF(xpRate, ypRate))
    End Function

    ''' <summary>
    ''' The X and Y differences are rounded to whole numbers before the Euclidean distance, so (0,0)
    ''' to (3,4) gives 5.
    ''' </summary>
    Private Function GetNagasa(ByVal point1 As PointF, _
                               ByVal point2 As PointF) As Double
        Dim spanX As Integer = Math.Abs(CInt(point2.X - point1.X))
        Dim spanY As Integer = Math.Abs(CInt(point2.Y - point1.Y))
        Return Math.Sqrt((spanX ^ 2) + (spanY ^ 2))
    End Function

    ''' <summary>
    ''' Corner coordinates are rounded to Integer before interpolation, and X and Y are mapped
    ''' separately with the same fractions.
    ''' </summary>
    Private Function GetMatrixPoint(ByVal quad As QuadrangleF, _
                                    ByVal vecF As PointF) As Point
        Dim xValues() As Integer
        Dim yValues() As Integer
        Dim px As Integer
        Dim py As Integer
        ReDim xValues(3)
        For i As Integer = 0 To 3
            xValues(i) = quad.Point(i).X
        Next i
        px = GetMatrixPoint(xValues, vecF)
        ReDim yValues(3)
        For i As Integer = 0 To 3
            yValues(i) = quad.Point(i).Y
        Next i
        py = GetMatrixPoint(yValues, vecF)
        Return New Point(px, py)
    End Function

    ''' <summary>
    ''' Bilinear interpolation over one coordinate: fractions (0,0), (1,0), (1,1) and (0,1) return
    ''' corners 0, 1, 2 and 3 exactly.
    ''' </summary>
    Private Function GetMatrixPoint(ByVal values() As Integer, _
                                    ByVal vecF As PointF) As Integer
        Dim vx1 As Integer = values(1) - values(0)
        Dim vx2 As Integer = values(2) - values(0)
        Dim vx3 As Integer = values(3) - values(0)
        ' The cross term is nonzero only for a non-parallelogram; e.g. values 0, 100, 100, 0 with
        ' X 0.25 give 25 whatever Y is.
        Dim x1 As Double = (vx2 - vx3 - vx1) * vecF.X * vecF.Y
        Dim x2 As Double = vx1 * vecF.X
        Dim x3 As Double = vx3 * vecF.Y
        Return CInt(x1 + x2 + x3) + values(0)
    End Function

    ''' <summary>
    ''' Returns the scale that fits sizeSrc inside sizeDest while keeping its aspect: a 1000x500
    ''' image in a 400x400 panel gives min(0.4, 0.8) = 0.4; a non-positive width gives 1.
    ''' </summary>
    Private Shared Function GetMagnificationRatio(ByVal sizeSrc As Size, _
                                                  ByVal sizeDest As Size) As Double
        Dim width As Integer = sizeSrc.Width
        Dim height As Integer = sizeSrc.Height
        If width > 0 AndAlso width > 0 Then

            Dim ratioX As Double
            Dim ratioY As Double
            ratioX = sizeDest.Width / width
            ratioY = sizeDest.Height / height
            Return Math.Min(ratioX, ratioY)

        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Converts view coordinates to mBitmap pixels by dividing by the current fit ratio; without an
    ''' image the quad is copied unchanged.
    ''' </summary>
    Private Function GetSelectQuadData(ByVal viewQuad As QuadrangleF) As QuadrangleF
        If mBitmap Is Nothing Then
            Return New QuadrangleF(viewQuad)
        End If
        Dim dataQuad As New QuadrangleF
        Dim magnifisRatio As Double = GetMagnificationRatio(mBitmap.Size, pnl.ClientSize)
        Dim i As Integer
        For i = 0 To 3
            dataQuad.Point(i) = New PointF(viewQuad.Point(i).X / magnifisRatio, viewQuad.Point(i).Y / magnifisRatio)
        Next i
        Return dataQuad
    End Function

    ''' <summary>
    ''' Inverse of GetSelectQuadData, multiplying by the fit ratio; the ratio reflects the panel
    ''' size at call time, so a resize requires calling this again.
    ''' </summary>
    Private Function GetSelectQuadView(ByVal dataQuad As QuadrangleF) As QuadrangleF
        If mBitmap Is Nothing Then
            Return New QuadrangleF(dataQuad)
        End If
        Dim viewQuad As New QuadrangleF
        Dim magnifisRatio As Double = GetMagnificationRatio(mBitmap.Size, pnl.ClientSize)
        Dim i As Integer
        For i = 0 To 3
            viewQuad.Point(i) = New PointF(dataQuad.Point(i).X * magnifisRatio, dataQuad.Point(i).Y * magnifisRatio)
        Next i
        Return viewQuad
    End Function

#End Region

#Region " プライベート関数 "

    ''' <summary>描画ベースイメージをセット</summary>
    Private Sub SetSourceBitmap(ByVal sourceBitmap As Bitmap)
        ' The copy is taken before the old images are disposed, so passing mRestore in, as
        ' RestoreBitmap does, keeps mRestore usable and lets callers dispose their own bitmap.
        Dim bitmp As Bitmap
        If sourceBitmap IsNot Nothing Then
            bitmp = New Bitmap(sourceBitmap)
        Else
            bitmp = Nothing
        End If

        ' Both the previous source and working copy are released; the restore image is not touched
        ' here.
        If mSource IsNot Nothing Then
            mSource.Dispose()
        End If

        If mBitmap IsNot Nothing Then
            mBitmap.Dispose()
        End If

        mSource = bitmp

        If mSource IsNot Nothing Then
            ' Either dimension over the limit triggers the zoom to the 1000x1000 target.
            If mSource.Width > BITMAP_WIDTH_MAX OrElse mSource.Height > BITMAP_HEIGHT_MAX Then
                mBitmap = CColorData.ZoomBitmap(mSource, New Size(BITMAP_WIDTH_MAX, BITMAP_HEIGHT_MAX))
            Else
                mBitmap = New Bitmap(mSource)
            End If
        Else
            mBitmap = Nothing
        End If

        ' Colour data is rebuilt even when mBitmap is Nothing, so after the first load the
        ' ColorData property no longer takes its fallback path.
        mColorData = New CColorData(mBitmap)

        ' The zoom must be rebuilt before the selection is cleared, since ClearSelection redraws
        ' from mBitmapZoom.
        Me.DrawZoom()
        Me.ClearSelection()
    End Sub

    ''' <summary>ビットマップの描画データを作成</summary>
    Public Sub DrawZoom()
        ' Rebuilds the panel-sized canvas; called on load and on panel resize, and it ends by
        ' redrawing the current view selection.
        If mBitmapZoom IsNot Nothing Then
            mBitmapZoom.Dispose()
        End If

        Dim width As Integer
        Dim height As Integer
        Dim magnifisRatio As Double
        Dim iniWidth As Integer
        Dim iniHeight As Integer
        ' At least 1x1, since a Bitmap cannot have a zero dimension when the panel is collapsed.
        mBitmapZoom = New Bitmap(Math.Max(1, pnl.ClientSize.Width), Math.Max(1, pnl.ClientSize.Height))
        If mBitmap IsNot Nothing Then
            magnifisRatio = GetMagnificationRatio(mBitmap.Size, pnl.ClientSize)
            ' Int floors the scaled size, and the image is drawn at the top-left of the canvas.
            iniWidth = Math.Max(1, CInt(Int(mBitmap.Width * magnifisRatio)))
            iniHeight = Math.Max(1, CInt(Int(mBitmap.Height * magnifisRatio)))
            Using temp As New Bitmap(mBitmap, iniWidth, iniHeight)
                Using g As Graphics = Graphics.FromImage(mBitmapZoom)
                    g.DrawImage(temp, 0, 0, New Rectangle(0, 0, temp.Width, temp.Height), GraphicsUnit.Pixel)
                End Using
            End Using
        End If

        ' The canvas is already panel-sized, so pic ends up matching the panel.
        width = Math.Max(mBitmapZoom.Width, pnl.ClientSize.Width)
        height = Math.Max(mBitmapZoom.Height, pnl.ClientSize.Height)

        pic.Size = New Size(width, height)
        Me.Draw(mSelectQuadView)
    End Sub

    ''' <summary>描画</summary>
    ''' <param name="selectQuad">選択四角（拡大縮小されたものを渡す）</param>
    Public Sub Draw(ByVal selectQuad As QuadrangleF)
        ' Lazily builds the canvas; DrawZoom calls Draw again once mBitmapZoom exists, so this
        ' cannot recurse more than once.
        If mBitmapZoom Is Nothing Then
            Me.DrawZoom()
            Exit Sub
        End If

        ' The overlay is drawn on a fresh copy so the cached canvas stays clean for the next drag
        ' frame.
        Dim bitmapDraw As New Bitmap(mBitmapZoom)

        Using g As Graphics = Graphics.FromImage(bitmapDraw)
            With selectQuad

                '辺の描画
                If Not selectQuad.IsClear Then
                    ' Top and bottom use DrawHLine and the two vertical sides DrawVLine; the top
                    ' and left lines are shifted 2 pixels outward.
                    DrawHLine(g, .Point(0), .Point(1), -2)
                    DrawVLine(g, .Point(1), .Point(2), 0)
                    DrawHLine(g, .Point(2), .Point(3), 0)
                    DrawVLine(g, .Point(3), .Point(0), -2)

                    '頂点描画
                    Dim i As Integer
                    Dim rangeWidth As Integer
                    Dim point As PointF
                    Dim cnvPointX As Integer
                    Dim cnvPointY As Integer
                    Dim addX As Integer
                    Dim addY As Integer
                    Dim cnvSize As Integer
                    ' Handle squares sit up-left of their corner and are pushed right or down by
                    ' mCornerSize-2 for points 1, 2 and 3; with size 10 at (100,50), point 0 gets
                    ' (90,40,10,10) and point 2 gets (98,48,10,10).
                    For i = 0 To 3
                        Select Case i
                            Case 1 : addX = 1 : addY = 0
                            Case 2 : addX = 1 : addY = 1
                            Case 3 : addX = 0 : addY = 1
                            Case Else : addX = 0 : addY = 0
                        End Select
                        addX = addX * (mCornerSize - 2)
                        addY = addY * (mCornerSize - 2)
                        point = .Point(i)
                        cnvPointX = point.X - mCornerSize + addX
                        cnvPointY = point.Y - mCornerSize + addY
                        rangeWidth = mCornerSize
                        cnvSize = mCornerSize
                        g.FillRectangle(Brushes.White, New Rectangle(cnvPointX, cnvPointY, rangeWidth, cnvSize))
                        g.DrawRectangle(Pens.Black, New Rectangle(cnvPointX, cnvPointY, rangeWidth, cnvSize))
                    Next i
                End If

            End With

        End Using

        ' The new image is assigned before the old one is disposed, so pic never shows a disposed
        ' bitmap.
        Dim imgTmp As Image = pic.Image
        pic.Image = bitmapDraw
        If imgTmp IsNot Nothing Then
            imgTmp.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws three parallel lines offset vertically by -1, 0 and +1; -1 Mod 2 is -1, so the outer
    ''' two are black and the middle one white, visible on any background.
    ''' </summary>
    Private Sub DrawHLine(ByVal g As Graphics, _
                          ByVal p1 As PointF, _
                          ByVal p2 As PointF, _
                          ByVal margin As Integer)
        Dim i As Integer
        Dim penHV As Pen
        For i = -1 To 1
            If i Mod 2 = 0 Then
                penHV = Pens.White
            Else
                penHV = Pens.Black
            End If
            g.DrawLine(penHV, p1.X, _
                           p1.Y + i + margin, _
                           p2.X, _
                           p2.Y + i + margin)
        Next i
    End Sub

    ''' <summary>
    ''' Same three-line pattern as DrawHLine, offset horizontally for the vertical sides.
    ''' </summary>
    Private Sub DrawVLine(ByVal g As Graphics, _
                          ByVal p1 As PointF, _
                          ByVal p2 As PointF, _
                          ByVal margin As Integer)
        Dim i As Integer
        Dim penHV As Pen
        For i = -1 To 1
            If i Mod 2 = 0 Then
                penHV = Pens.White
            Else
                penHV = Pens.Black
            End If
            g.DrawLine(penHV, p1.X + i + margin, _
                           p1.Y, _
                           p2.X + i + margin, _
                           p2.Y)
        Next i
    End Sub

    ''' <summary>
    ''' Starts a drag: the anchor and the hit mode are fixed here and every later move is measured
    ''' from this point.
    ''' </summary>
    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseDown
        mMouseDown = True
        mMouseDownX = e.X
        mMouseDownY = e.Y
        mSelectMode = Me.GetSelectMode(mSelectQuadView, e.X, e.Y)
        Select Case mSelectMode
            Case ESelectMode.None
                ' A press outside every handle and outside the quad hides the view selection at
                ' once; mSelectQuadData is replaced only when the mouse is released.
                If Not mSelectQuadView.IsClear Then
                    mSelectQuadView.Clear()
                    Draw(mSelectQuadView)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' While dragging only a preview is drawn and nothing is stored; otherwise the cursor reflects
    ''' what a press at this point would grab.
    ''' </summary>
    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseMove
        If mMouseDown Then
            Dim quad As QuadrangleF
            'マウスダウンしたままの状態
            quad = GetQuad(mSelectQuadView, mSelectMode, mMouseDownX, mMouseDownY, e.X, e.Y)
            Draw(quad)
        ElseIf Not mSelectQuadView.IsClear Then
            Select Case GetSelectMode(mSelectQuadView, e.X, e.Y)
                Case ESelectMode.CornerLT, ESelectMode.CornerRB
                    pic.Cursor = Cursors.SizeNWSE
                Case ESelectMode.CornerRT, ESelectMode.CornerLB
                    pic.Cursor = Cursors.SizeNESW
                Case ESelectMode.EdgeL, ESelectMode.EdgeR
                    pic.Cursor = Cursors.SizeWE
                Case ESelectMode.Move
                    pic.Cursor = Cursors.SizeAll
                Case Else
                    pic.Cursor = Cursors.Default
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Commits the drag: the final quad is rebuilt from the same anchor as the previews, so the
    ''' result matches the last preview.
    ''' </summary>
    Private Sub pic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseUp
        If mMouseDown Then
            Dim quad As QuadrangleF
            quad = GetQuad(mSelectQuadView, mSelectMode, mMouseDownX, mMouseDownY, e.X, e.Y)

            ' Nothing is stored and no event is raised when the release leaves the quad unchanged.
            If Not quad.CheckSame(mSelectQuadView) Then

                mSelectQuadView = quad
                ' The data quad is derived from the view quad with the current fit ratio, keeping
                ' the two spaces in step.
                mSelectQuadData = Me.GetSelectQuadData(quad)
                Draw(quad)
                RaiseEvent SelectionChanged(Me, New System.EventArgs)
            End If

            ' Drag state is reset whether or not the quad changed.
            mMouseDown = False
            pic.Cursor = Cursors.Default
            mSelectMode = ESelectMode.None
        End If
    End Sub

    ''' <summary>選択領域を取得</summary>
    ''' <param name="selectMode">選択状態</param>
    ''' <param name="x1">マウスダウンX</param>
    ''' <param name="y1">マウスダウンY</param>
    ''' <param name="x2">マウスアップX</param>
    ''' <param name="y2">マウスアップY</param>
    ''' <returns>結果領域</returns>
    Private Function GetQuad(ByVal baseQuad As QuadrangleF, _
                             ByVal selectMode As ESelectMode, _
                             ByVal x1 As Integer, _
                             ByVal y1 As Integer, _
                             ByVal x2 As Integer, _
                             ByVal y2 As Integer) As QuadrangleF
        ' Returns a new quad and leaves baseQuad untouched, so previews can be discarded; the
        ' switch reads the field mSelectMode, which both callers also pass as selectMode.
        Dim quad As New QuadrangleF(baseQuad)

        With baseQuad

            Dim spanX As Integer = x2 - x1
            Dim spanY As Integer = y2 - y1
            Dim lockElement(3) As Boolean
            Dim i As Integer

            Select Case mSelectMode
                Case ESelectMode.CornerLT : lockElement(0) = True       'Left Top
                Case ESelectMode.CornerRT : lockElement(1) = True       'Right Top
                Case ESelectMode.CornerRB : lockElement(2) = True       'Right Bottom
                Case ESelectMode.CornerLB : lockElement(3) = True       'Left Bottom
                ' Edge modes lock the two corners of that side, so both move by the same offset.
                Case ESelectMode.EdgeL : lockElement(3) = True : lockElement(0) = True
                Case ESelectMode.EdgeT : lockElement(0) = True : lockElement(1) = True
                Case ESelectMode.EdgeR : lockElement(1) = True : lockElement(2) = True
                Case ESelectMode.EdgeB : lockElement(2) = True : lockElement(3) = True
                Case ESelectMode.Move : For i = 0 To 3 : lockElement(i) = True : Next i
                ' No handle hit: a new axis-aligned rectangle is built from the anchor and the
                ' current point, swapped so corner 0 is top-left; dragging from (50,40) to (10,80)
                ' gives (10,40), (50,40), (50,80), (10,80).
                Case Else
                    Dim tmp As Integer
                    If x1 > x2 Then
                        tmp = x1 : x1 = x2 : x2 = tmp
                    End If
                    If y1 > y2 Then
                        tmp = y1 : y1 = y2 : y2 = tmp
                    End If
                    quad.Point(0) = New Point(x1, y1)
                    quad.Point(1) = New Point(x2, y1)
                    quad.Point(2) = New Point(x2, y2)
                    quad.Point(3) = New Point(x1, y2)
            End Select

            ' Locked corners move by the full mouse offset from their position at press time, so
            ' moving one corner alone can leave a non-rectangular quad.
            For i = 0 To 3
                If lockElement(i) Then
                    quad.Point(i) = ChangePoint(.Point(i), _
                                                spanX, spanY)
                End If
            Next i

        End With

        Return quad
    End Function

    Private Function ChangePoint(ByVal p As PointF, _
                                 ByVal addX As Integer, _
                                 ByVal addY As Integer) As PointF
        Return New PointF(p.X + addX, p.Y + addY)
    End Function

    ''' <summary>
    ''' Hit-tests the corner handles in index order, then the interior; the first match wins and
    ''' anything else is None.
    ''' </summary>
    Private Function GetSelectMode(ByVal quad As QuadrangleF, _
                                   ByVal x As Integer, _
                                   ByVal y As Integer) As ESelectMode

        With quad

            If .IsClear Then
                Return ESelectMode.None
            End If

            Dim cornerSize As Integer = mCornerSize

            ' Each handle zone is a square of cornerSize lying outside its corner, on the side
            ' away from the quad for the usual corner order.
            If .Point(0).X - cornerSize <= x AndAlso x <= .Point(0).X Then
                If .Point(0).Y - cornerSize <= y AndAlso y <= .Point(0).Y Then
                    Return ESelectMode.CornerLT
                End If
            End If

            If .Point(1).X <= x AndAlso x <= .Point(1).X + cornerSize Then
                If .Point(1).Y - cornerSize <= y AndAlso y <= .Point(1).Y Then
                    Return ESelectMode.CornerRT
                End If
            End If

            If .Point(2).X <= x AndAlso x <= .Point(2).X + cornerSize Then
                If .Point(2).Y <= y AndAlso y <= .Point(2).Y + cornerSize Then
                    Return ESelectMode.CornerRB
                End If
            End If

            If .Point(3).X - cornerSize <= x AndAlso x <= .Point(3).X Then
                If .Point(3).Y <= y AndAlso y <= .Point(3).Y + cornerSize Then
                    Return ESelectMode.CornerLB
                End If
            End If

            ' Inside the quad the whole selection is moved.
            If Not .IsClear Then
                If CheckInsideQuad(quad, New Point(x, y)) = -1 Then
                    Return ESelectMode.Move
                End If
            End If

        End With


        Return ESelectMode.None
    End Function

    ''' <summary>
    ''' Splits the quad along the 0-2 diagonal into triangles 0-1-2 and 2-3-0.
    ''' </summary>
    Private Function CheckInsideQuad(ByVal quad As QuadrangleF, _
                                     ByVal point As Point) As Integer

        Dim t0 As Integer = CheckInsideTri(quad.Point(0), quad.Point(1), quad.Point(2), point)
        Dim t1 As Integer = CheckInsideTri(quad.Point(2), quad.Point(3), quad.Point(0), point)
        ' For a convex quad a point inside lies in one triangle and outside the other, giving -1;
        ' outside both gives 1, and a point on the diagonal gives 0. In square (0,0)-(10,10),
        ' (7,3) gives 1 times -1 = -1, while (5,5) gives 0.
        Dim total As Integer = t0 * t1
        Return total
    End Function

    ''' <summary>
    ''' Returns 1 when the point is on the same side of all three edges as the centroid, -1 when it
    ''' is across any edge, and 0 when the triangle is flat or the point lies on an edge line.
    ''' </summary>
    Private Function CheckInsideTri(ByVal tp1 As PointF, _
                                    ByVal tp2 As PointF, _
                                    ByVal tp3 As PointF, _
                                    ByVal point As Point) As Integer

        ' The cross product of two edges is zero when the three corners are collinear.
        If (tp1.X - tp3.X) * (tp1.Y - tp2.Y) = _
           (tp1.X - tp2.X) * (tp1.Y - tp3.Y) Then
            Return 0
        End If

        ' The centroid is rounded to whole pixels; it is the reference point known to lie inside
        ' the triangle.
        Dim rp As New Point
        rp.X = (tp1.X + tp2.X + tp3.X) / 3.0
        rp.Y = (tp1.Y + tp2.Y + tp3.Y) / 3.0

        Dim i As Integer
        Dim m As Double
        Dim w1 As PointF
        Dim w2 As PointF
        ' Checks edges 1-2, 1-3 and 2-3; the first edge separating the point from the centroid
        ' ends the test.
        For i = 0 To 2
            Select Case i
                Case 1 : w1 = tp1 : w2 = tp3
                Case 2 : w1 = tp2 : w2 = tp3
                Case Else : w1 = tp1 : w2 = tp2
            End Select
            m = IntersectM(w1, w2, point, rp)
            If m = 0 Then
                Return 0
            ElseIf m < 0 Then
                Return -1
            End If
        Next i

        Return 1
    End Function

    ''' <summary>
    ''' Multiplies the cross products that place sp1 and sp2 relative to the line through lp1 and
    ''' lp2: positive on the same side, negative on opposite sides, zero when either is on the line.
    ''' </summary>
    Private Function IntersectM(ByVal lp1 As PointF, _
                                ByVal lp2 As PointF, _
                                ByVal sp1 As PointF, _
                                ByVal sp2 As Point) As Double
        Return ((lp1.X - lp2.X) * (sp1.Y - lp1.Y) + (lp1.Y - lp2.Y) * (lp1.X - sp1.X)) * _
                ((lp1.X - lp2.X) * (sp2.Y - lp1.Y) + (lp1.Y - lp2.Y) * (lp1.X - sp2.X))
    End Function

#End Region

#Region " イベント "

    Private Sub pnl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnl.Resize
        ' The view quad must be rescaled before DrawZoom, which redraws it at the new fit ratio.
        mSelectQuadView = GetSelectQuadView(mSelectQuadData)
        DrawZoom()
    End Sub

    ''' <summary>
    ''' Forwards drags over the inner panel and picture box, so handlers attached to this control
    ''' receive them.
    ''' </summary>
    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnl.DragEnter, pic.DragEnter
        Me.OnDragEnter(e)
    End Sub

    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pnl.DragDrop, pic.DragDrop
        Me.OnDragDrop(e)
    End Sub

#End Region

End Class
