' Holds a width×height grid of CColorInfo cells, one per pixel, indexed as (x, y). Resize
' reallocates the array and Clear fills every cell with a fresh one-color CColorInfo, so the Init
' overloads call them in that order; Init(Bitmap) then overwrites each cell with its bitmap pixel.
' The whole-grid queries scan rows top to bottom and each row left to right, reading each cell's
' Color, which may rebuild and cache it. ToBitmap scales the grid back into a bitmap by
' nearest-neighbour sampling.
Option Strict On
Option Explicit On


Public Class CColorInfoData

	Private mWidth As Integer
	Private mHeight As Integer
	''' <summary>
	''' Allocated with upper bounds Width and Height, one larger than needed in each direction; only
	''' indices 0..Width−1 and 0..Height−1 hold cells.
	''' </summary>
	Private mItems(,) As CColorInfo

	Public ReadOnly Property Width() As Integer
		Get
			Return mWidth
		End Get
	End Property
	Public ReadOnly Property Height() As Integer
		Get
			Return mHeight
		End Get
	End Property
	Public ReadOnly Property Size() As System.Drawing.Size
		Get
			Return New System.Drawing.Size(mWidth, mHeight)
		End Get
	End Property
	Default Public Property Item(ByVal x As Integer, ByVal y As Integer) As CColorInfo
		Get
			Return mItems(x, y)
		End Get
		Set(ByVal Value As CColorInfo)
			mItems(x, y) = Value
		End Set
	End Property


	Public ReadOnly Property ColorInfoSum() As CColorInfo
		Get
			' Merges every cell into one new accumulation; the cells themselves are only read.
			Dim ci As New CColorInfo
			Dim x, y As Integer

			For y = 0 To mHeight - 1
				For x = 0 To mWidth - 1
					ci.Add(mItems(x, y))
				Next
			Next
			Return ci
		End Get
	End Property

	Public ReadOnly Property AverageColor() As System.Drawing.Color
		Get
			Dim x, y As Integer
			Dim color As System.Drawing.Color
			Dim r, g, b As Double
			Dim n As Integer

			r = 0
			g = 0
			b = 0
			n = 0
			For y = 0 To mHeight - 1
				For x = 0 To mWidth - 1
					color = mItems(x, y).Color
					r += CDbl(color.R)
					g += CDbl(color.G)
					b += CDbl(color.B)
					n += 1
				Next
			Next
			If n > 0 Then
				' Totals are truncated and then integer-divided, so averages round down: a channel
				' total of 21 over 2 cells gives 10.
				Dim rr As Byte = CByte(CInt(Int(r)) \ n)
				Dim gg As Byte = CByte(CInt(Int(g)) \ n)
				Dim bb As Byte = CByte(CInt(Int(b)) \ n)
				Return System.Drawing.Color.FromArgb(rr, gg, bb)
			Else
				Return System.Drawing.Color.White
			End If

		End Get
	End Property

	''' <summary>
	''' 最も明るいピクセルを取得します
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property LightestColor() As System.Drawing.Color
		Get
			Dim x, y As Integer
			Dim color As System.Drawing.Color
			Dim tmpColor As System.Drawing.Color = Drawing.Color.Black
			Dim maxAve As Integer = 0
			Dim tmpAve As Integer

			For y = 0 To mHeight - 1
				For x = 0 To mWidth - 1
					color = mItems(x, y).Color
					tmpAve = CInt(color.R) + color.G + color.B
					' Starting from black with sum 0 and a strict test keeps the first brightest
					' cell in scan order; an all-black or empty grid gives black.
					If tmpAve > maxAve Then
						tmpColor = color
						maxAve = tmpAve
					End If
				Next
			Next

			Return tmpColor
		End Get

	End Property
	''' <summary>
	''' 最も暗いピクセルを取得します
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property DarkestColor() As System.Drawing.Color
		Get
			Dim x, y As Integer
			Dim color As System.Drawing.Color
			Dim tmpColor As System.Drawing.Color = Drawing.Color.White
			Dim minAve As Integer = 3 * 255
			Dim tmpAve As Integer

			For y = 0 To mHeight - 1
				For x = 0 To mWidth - 1
					color = mItems(x, y).Color
					tmpAve = CInt(color.R) + color.G + color.B
					' Starts from white's 765, so an all-white or empty grid gives white; ties
					' keep the earlier cell.
					If tmpAve < minAve Then
						tmpColor = color
						minAve = tmpAve
					End If
				Next
			Next

			Return tmpColor
		End Get

	End Property


	Public Sub New()
		Init(0, 0)
	End Sub
	Public Sub New(ByVal width As Integer, ByVal height As Integer)
		Init(width, height)
	End Sub
	Public Sub New(ByVal bmp As Bitmap)
		Init(bmp)
	End Sub
	Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal Color As System.Drawing.Color)
		Init(width, height, Color)
	End Sub

	Public Sub Init(ByVal width As Integer, ByVal height As Integer)
		Resize(width, height)
		Clear(Drawing.Color.White)
	End Sub
	Public Sub Init(ByVal width As Integer, ByVal height As Integer, ByVal Color As System.Drawing.Color)
		Resize(width, height)
		Clear(Color)
	End Sub
	Public Sub Init(ByVal bmp As Bitmap)

		Dim x, y As Integer

		If bmp IsNot Nothing Then
			Resize(bmp.Width, bmp.Height)
			Clear(Drawing.Color.White)

			' Each cell's Color setter resets that cell to this one pixel, so after loading, every
			' cell counts exactly one pixel.
			Using bma As New CColorData.CBitmapAccess(bmp)
				With bma
					.BeginAccess(Imaging.ImageLockMode.ReadOnly)
					For y = 0 To mHeight - 1
						For x = 0 To mWidth - 1
							Me.Item(x, y).Color = .GetPixel(x, y)
						Next
					Next
					.EndAccess()
				End With
			End Using
		Else
			' A missing bitmap leaves an empty 0×0 grid.
			Init(0, 0)
		End If

	End Sub

	Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
		' ReDim without Preserve discards every cell, so Clear must follow before Item is read.
		mWidth = width
		mHeight = height

		'インスタンスを作成
		ReDim mItems(Math.Max(0, mWidth), Math.Max(0, mHeight))
	End Sub

	Public Sub Clear(ByVal color As System.Drawing.Color)

		Dim x, y As Integer
		For y = 0 To mHeight - 1
			For x = 0 To mWidth - 1
				' A fresh instance per cell, so no two cells share state.
				mItems(x, y) = New CColorInfo
				mItems(x, y).Color = color
			Next
		Next

	End Sub

	''' <summary>
	''' 指定されたパラメータの座標を取得する
	''' </summary>
	''' <param name="ci">検索するCI値</param>
	''' <returns>座標</returns>
	''' <remarks></remarks>
	Public Function Find(ByVal ci As CColorInfo) As System.Drawing.Point
		Dim x, y As Integer

		For y = 0 To mHeight - 1
			For x = 0 To mWidth - 1
				' Matches by reference with Is, not by equal values; returns (−1, −1) when the
				' instance is absent.
				If mItems(x, y) Is ci Then Return New System.Drawing.Point(x, y)
			Next
		Next

		Return New System.Drawing.Point(-1, -1)

	End Function

	''' <summary>
	''' ビットマップにします。
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ToBitmap() As Bitmap
		Return ToBitmap(mWidth, mHeight)
	End Function
	''' <summary>
	''' ビットマップにします。
	''' </summary>
	Public Function ToBitmap(ByVal width As Integer, ByVal height As Integer) As Bitmap
		' A non-positive size or an empty grid returns a 1×1 bitmap.
		If width > 0 AndAlso height > 0 AndAlso mWidth > 0 AndAlso mHeight > 0 Then
			Dim bmp As New Bitmap(width, height)

			Dim x, y As Integer
			Dim xFrom, yFrom As Integer
			Using bma As New CColorData.CBitmapAccess(bmp)
				With bma
					.BeginAccess()
					For y = 0 To height - 1
						' Nearest-neighbour source index. y×mHeight\height stays below mHeight
						' because y < height; a 4-wide grid drawn 10 wide maps x=9 to 36\10=3.
						yFrom = (CInt(y) * mHeight) \ height
						For x = 0 To width - 1
							xFrom = (CInt(x) * mWidth) \ width
							.SetPixel(x, y, mItems(xFrom, yFrom).Color)
						Next
					Next
					.EndAccess()
				End With
			End Using
			Return bmp
		Else
			Return New Bitmap(1, 1)
		End If

	End Function

	Public Function Copy() As CColorInfoData
		' The constructor fills the grid with white cells, which are then replaced by deep copies,
		' so the two grids share no CColorInfo.
		Dim ci As New CColorInfoData(Me.mWidth, mHeight)
		Dim x, y As Integer
		For y = 0 To mHeight - 1
			For x = 0 To mWidth - 1
				ci.Item(x, y) = mItems(x, y).Copy
			Next
		Next

		Return ci
	End Function


End Class
