' Accumulates one or more pixel colors into eight running components and derives hue, saturation,
' value and percentage measures from those sums. Three components (R, G, B) feed one RGB channel
' each, three (Y, C, P) feed two channels each, and K and W hold each pixel's dark and light
' parts. Add(Color) splits a pixel into these components, Add(CColorInfo) merges two
' accumulations, and the shared helpers convert between RGB, HSV and component sums. The Color
' property caches a representative color: component setters and multi-pixel adds mark the cache
' stale, and the getter rebuilds it on demand. The lightest and darkest pixels and per-pixel
' saturation×value statistics are tracked alongside.
Option Strict On
Option Explicit On


Public Class CColorInfo

	''' <summary>
	''' True when mColor matches the current components; cleared by every component setter, by the
	''' ColorCount setter and by adding a second pixel or another accumulation.
	''' </summary>
	Private mUseColor As Boolean
	Private mColor As System.Drawing.Color
	Private mColorCount As Integer

	''' <summary>
	''' Chromatic parts of the accumulated pixels: when channels are rebuilt (see GetHueFromCI), mR,
	''' mG and mB feed only their own channel, mY feeds red and green, mC green and blue, and mP red
	''' and blue.
	''' </summary>
	Private mR As Double
	Private mG As Double
	Private mB As Double
	Private mY As Double
	Private mC As Double
	Private mP As Double
	''' <summary>
	''' mK sums 255 minus each pixel's largest channel and mW sums each pixel's smallest channel, so
	''' together with the chromatic parts every pixel added by Add(Color) contributes exactly 255 to
	''' Sum.
	''' </summary>
	Private mK As Double
	Private mW As Double

	''' <summary>
	''' Sentinels: lightest starts at black (RGB sum 0) and darkest at white (765), so the first
	''' added pixel replaces them unless it equals the sentinel.
	''' </summary>
	Private mLightestColor As System.Drawing.Color = Drawing.Color.Black
	Private mDarkestColor As System.Drawing.Color = Drawing.Color.White

	''' <summary>
	''' mPureSum sums saturation×value over the added pixels; mPureMax keeps the largest such
	''' product.
	''' </summary>
	Private mPureSum As Double
	Private mPureMax As Double


	Public Shared Function GetColorFromRGB(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As Color
		Return Color.FromArgb(r, g, b)
	End Function

	Public Shared Function GetPureColorFromColor(ByVal color As System.Drawing.Color) As System.Drawing.Color
		Return GetPureColorFromRGB(color.R, color.G, color.B)
	End Function
	''' <summary>
	''' 色相だけ抜き出した色を取得します。
	''' </summary>
	''' <param name="r"></param>
	''' <param name="g"></param>
	''' <param name="b"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function GetPureColorFromRGB(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As System.Drawing.Color
		' Full saturation and value keep only the hue; a gray input has hue 0 and so yields pure
		' red.
		Return GetColorFromHSV(GetHue(r, g, b), 1, 1)
	End Function
	Public Shared Function GetColorFromHSV(ByVal h As Double, ByVal s As Double, ByVal v As Double) As System.Drawing.Color
		Dim r, g, b As Byte
		Dim i As Integer
		Dim c, f As Double

		' All channels start at v×255, and a chromatic color lowers two of them according to its
		' 60-degree sector i and its position f inside it. For h=40, s=0.75, v=200/255: i=0,
		' f≈0.667, g=200×0.75=150, b=200×0.25=50, giving (200,150,50). v must stay in 0..1 or
		' CByte overflows.
		r = CByte(v * 255)
		g = r
		b = r

		If s > 0 Then
			' Division binds tighter than Mod, so this is (h/60) Mod 6, which puts hue 360 in
			' sector 0 like hue 0.
			c = h / 60 Mod 6
			i = CInt(Int(c))
			f = c - i
			Select Case i
				Case 0
					g = CByte(g * (1 - s * (1 - f)))
					b = CByte(b * (1 - s))
				Case 1
					r = CByte(r * (1 - s * f))
					b = CByte(b * (1 - s))
				Case 2
					r = CByte(r * (1 - s))
					b = CByte(b * (1 - s * (1 - f)))
				Case 3
					r = CByte(r * (1 - s))
					g = CByte(g * (1 - s * f))
				Case 4
					r = CByte(r * (1 - s * (1 - f)))
					g = CByte(g * (1 - s))
				Case 5
					g = CByte(g * (1 - s))
					b = CByte(b * (1 - s * f))
			End Select
		End If

		Return Color.FromArgb(r, g, b)

	End Function
	Public Shared Function GetColorFromCI(ByVal cR As Double, ByVal cG As Double, ByVal cB As Double, ByVal cY As Double, ByVal cC As Double, ByVal cP As Double, ByVal cK As Double, ByVal cW As Double) As System.Drawing.Color
		Dim h As Double
		Dim s As Double
		Dim v As Double

		' Each of the three is derived from the components and then converted back; for one pixel
		' added with Add, this reproduces that pixel up to rounding.
		h = GetHueFromCI(cR, cG, cB, cY, cC, cP, cK, cW)
		s = GetSaturationFromCI(cR, cG, cB, cY, cC, cP, cK, cW)
		v = GetValueFromCI(cR, cG, cB, cY, cC, cP, cK, cW)

		Return GetColorFromHSV(h, s, v)


	End Function
	Public Shared Function GetHueFromCI(ByVal cR As Double, ByVal cG As Double, ByVal cB As Double, ByVal cY As Double, ByVal cC As Double, ByVal cP As Double, ByVal cK As Double, ByVal cW As Double) As Double
		' Rebuilds each channel's excess over the pixel minimum, with each two-channel component
		' added to both of its channels. For (200,150,50) added once, R=50, Y=100 and P=0 give
		' r=150, g=100, b=0, and so hue 40.
		Dim r As Double = cR + cP + cY
		Dim g As Double = cG + cY + cC
		Dim b As Double = cB + cC + cP

		Return GetHue(r, g, b)

	End Function
	Public Shared Function GetSaturationFromCI(ByVal cR As Double, ByVal cG As Double, ByVal cB As Double, ByVal cY As Double, ByVal cC As Double, ByVal cP As Double, ByVal cK As Double, ByVal cW As Double) As Double
		Dim r As Double = cR + cP + cY
		Dim g As Double = cG + cY + cC
		Dim b As Double = cB + cC + cP

		' For a single pixel the rebuilt channels have minimum 0, so s is 1 whenever there is any
		' chroma; the white share then scales it down.
		Dim s As Double = GetSaturation(r, g, b)

		If cW > 0 Then
			' K is left out of the denominator. For one pixel the denominator is
			' (max−min)+min=max, so the result is 1−min/max, the HSV saturation; (200,150,50)
			' gives 0.75.
			Return s * (1 - cW / (cR + cG + cB + cY + cC + cP + cW))
		Else
			Return s
		End If
	End Function
	''' <summary>
	''' 明度を取得します。
	''' </summary>
	''' <param name="cR"></param>
	''' <param name="cG"></param>
	''' <param name="cB"></param>
	''' <param name="cY"></param>
	''' <param name="cC"></param>
	''' <param name="cP"></param>
	''' <param name="cK"></param>
	''' <param name="cW"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function GetValueFromCI(ByVal cR As Double, ByVal cG As Double, ByVal cB As Double, ByVal cY As Double, ByVal cC As Double, ByVal cP As Double, ByVal cK As Double, ByVal cW As Double) As Double
		' For one pixel the total is 255, so this is 1−(255−max)/255 = max/255. With no dark part,
		' including an empty accumulation, the value is 1.
		If cK > 0 Then
			Return 1 - cK / (cR + cG + cB + cY + cC + cP + cK + cW)
		Else
			Return 1
		End If
	End Function

	Public Shared Function GetHue(ByVal color As System.Drawing.Color) As Double
		Return GetHue(CDbl(color.R), CDbl(color.G), CDbl(color.B))
	End Function
	Public Shared Function GetHue(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As Double
		Return GetHue(CDbl(r), CDbl(g), CDbl(b))
	End Function
	Public Shared Function GetHue(ByVal r As Double, ByVal g As Double, ByVal b As Double) As Double
		Dim ma As Double
		Dim mi As Double
		Dim wa As Double
		mi = Math.Min(r, Math.Min(g, b))
		ma = Math.Max(r, Math.Max(g, b))
		wa = ma - mi

		Dim h As Double
		' Select Case tests ma against each case in order: a gray color (ma=mi) is caught first,
		' so wa is never zero in the dividing branches, and ties go to red, then green.
		Select Case ma
			Case mi
				h = 0
			Case r
				h = (g - b) * 60 / wa
			Case g
				h = 120 + (b - r) * 60 / wa
			Case b
				h = 240 + (r - g) * 60 / wa
			Case Else
				h = 0
		End Select
		' A red-dominant color with blue above green gives a negative angle, e.g. (100,0,50) gives
		' −30, which becomes 330.
		Do While h < 0
			h += 360
		Loop
		Return h Mod 360

	End Function
	Public Shared Function GetSaturation(ByVal color As System.Drawing.Color) As Double
		Return GetSaturation(CDbl(color.R), CDbl(color.G), CDbl(color.B))
	End Function
	Public Shared Function GetSaturation(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As Double
		Return GetSaturation(CDbl(r), CDbl(g), CDbl(b))
	End Function
	Public Shared Function GetSaturation(ByVal r As Double, ByVal g As Double, ByVal b As Double) As Double
		Dim ma As Double
		Dim mi As Double
		mi = Math.Min(r, Math.Min(g, b))
		ma = Math.Max(r, Math.Max(g, b))
		' Black would divide by zero, so it gets saturation 0.
		If ma > 0 Then
			Return (ma - mi) / ma
		Else
			Return 0
		End If
	End Function
	Public Shared Function GetValue(ByVal color As System.Drawing.Color) As Double
		Return GetValue(CDbl(color.R), CDbl(color.G), CDbl(color.B))
	End Function
	Public Shared Function GetValue(ByVal r As Byte, ByVal g As Byte, ByVal b As Byte) As Double
		Return GetValue(CDbl(r), CDbl(g), CDbl(b))
	End Function
	Public Shared Function GetValue(ByVal r As Double, ByVal g As Double, ByVal b As Double) As Double
		' Byte channels give a value in 0..1.
		Return Math.Max(r, Math.Max(g, b)) / 255
	End Function

	Public Shared Function GetRGBSum(ByVal color As System.Drawing.Color) As Integer
		' Widening the first channel to Integer makes the whole sum Integer; Byte+Byte stays Byte
		' and would overflow past 255.
		Return CInt(color.R) + color.G + color.B
	End Function

	''' <summary>
	''' ピクセルの色を取得します。mUseColorをFalseにした場合、CI値から変換します。
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property Color() As System.Drawing.Color
		Get
			' Rebuilds and caches the color only when the components changed since it was last
			' built.
			If mUseColor = False Then
				'色を更新
				mColor = CColorInfo.GetColorFromCI(mR, mG, mB, mY, mC, mP, mK, mW)
				mUseColor = True
			End If

			Return mColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
			' Assigning resets the accumulation to exactly this one pixel, which Add caches as the
			' exact color.
			Clear()
			Add(Value)
		End Set
	End Property


	''' <summary>
	''' ピクセル数を取得します。
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Property ColorCount() As Integer
		Get
			Return mColorCount
		End Get
		Set(ByVal Value As Integer)
			mColorCount = Value
			mUseColor = False
		End Set
	End Property
	''' <summary>
	''' CI値の合計を取得します。
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property Sum() As Double
		Get
			' Add(Color) adds 255 per pixel, so for such accumulations this is 255 × ColorCount.
			Return mR + mG + mB + mY + mC + mP + mK + mW
		End Get
	End Property

	Public Property R() As Double
		Get
			Return mR
		End Get
		Set(ByVal Value As Double)
			mR = Value
			mUseColor = False
		End Set
	End Property
	Public Property G() As Double
		Get
			Return mG
		End Get
		Set(ByVal Value As Double)
			mG = Value
			mUseColor = False
		End Set
	End Property
	Public Property B() As Double
		Get
			Return mB
		End Get
		Set(ByVal Value As Double)
			mB = Value
			mUseColor = False
		End Set
	End Property
	Public Property Y() As Double
		Get
			Return mY
		End Get
		Set(ByVal Value As Double)
			mY = Value
			mUseColor = False
		End Set
	End Property
	Public Property C() As Double
		Get
			Return mC
		End Get
		Set(ByVal Value As Double)
			mC = Value
			mUseColor = False
		End Set
	End Property
	Public Property P() As Double
		Get
			Return mP
		End Get
		Set(ByVal Value As Double)
			mP = Value
			mUseColor = False
		End Set
	End Property
	Public Property K() As Double
		Get
			Return mK
		End Get
		Set(ByVal Value As Double)
			mK = Value
			mUseColor = False
		End Set
	End Property
	Public Property W() As Double
		Get
			Return mW
		End Get
		Set(ByVal Value As Double)
			mW = Value
			mUseColor = False
		End Set
	End Property

	Public Property LightestColor() As System.Drawing.Color
		Get
			Return mLightestColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
			mLightestColor = Value
		End Set
	End Property
	Public Property DarkestColor() As System.Drawing.Color
		Get
			Return mDarkestColor
		End Get
		Set(ByVal Value As System.Drawing.Color)
			mDarkestColor = Value
		End Set
	End Property

	''' <summary>
	''' 色相を取得します。
	''' </summary>
	Public ReadOnly Property Hue() As Double
		Get
			Return GetHueFromCI(Me.mR, Me.mG, Me.mB, Me.mY, Me.mC, Me.mP, Me.mK, Me.mW)
		End Get
	End Property
	Public ReadOnly Property Saturation() As Double
		Get
			Return GetSaturationFromCI(Me.mR, Me.mG, Me.mB, Me.mY, Me.mC, Me.mP, Me.mK, Me.mW)
		End Get
	End Property
	Public ReadOnly Property Value() As Double
		Get
			Return GetValueFromCI(Me.mR, Me.mG, Me.mB, Me.mY, Me.mC, Me.mP, Me.mK, Me.mW)
		End Get
	End Property

	''' <summary>
	''' 色相を抽出した色を取得します
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property PureColor() As System.Drawing.Color
		Get
			' An achromatic result falls back to white or black by whether value exceeds one half;
			' an empty accumulation has value 1 and so gives white.
			If Me.Saturation > 0 Then
				Return GetColorFromHSV(Me.Hue, 1, 1)
			ElseIf Me.Value > 0.5 Then
				Return System.Drawing.Color.White
			Else
				Return System.Drawing.Color.Black
			End If
		End Get
	End Property
	Public Property PureSum() As Double
		Get
			Return mPureSum
		End Get
		Set(ByVal Value As Double)
			mPureSum = Value
		End Set
	End Property
	Public Property PureMax() As Double
		Get
			Return mPureMax
		End Get
		Set(ByVal Value As Double)
			mPureMax = Value
		End Set
	End Property
	Public ReadOnly Property PurePer() As Double
		Get
			' Average saturation×value per pixel as a percentage; 0 when nothing was added.
			If mColorCount > 0 Then
				Return mPureSum * 100 / mColorCount
			Else
				Return 0
			End If
		End Get
	End Property
	Public ReadOnly Property KPer() As Double
		Get
			' Dark part's share of all components in percent; with 255 per pixel in Sum, this is
			' the average of (255−max)/255×100.
			Dim s As Double = Me.Sum
			If s > 0 Then
				Return mK * 100 / s
			Else
				Return 0
			End If

		End Get
	End Property
	Public ReadOnly Property WPer() As Double
		Get
			Dim s As Double = Me.Sum
			If s > 0 Then
				' By the same reasoning, the average smallest channel as a percent of 255.
				Return mW * 100 / s
			Else
				Return 0
			End If
		End Get
	End Property
	Public ReadOnly Property LPer() As Double
		Get
			' RGB sum of the lightest pixel out of white's 765, in percent; the black sentinel of
			' an empty accumulation gives 0.
			Return GetRGBSum(mLightestColor) * 100 / 765
		End Get
	End Property
	Public ReadOnly Property DPer() As Double
		Get
			' The white sentinel of an empty accumulation gives 100.
			Return GetRGBSum(mDarkestColor) * 100 / 765
		End Get
	End Property

	Public ReadOnly Property LossPureColor() As Double
		Get
			' Amount shared by all three rebuilt channels. A single pixel always gives 0, because
			' one of its rebuilt channels is 0; mixing hues raises it, e.g. pure red, green and
			' blue each added once give 255.
			Dim r As Double = mR + mP + mY
			Dim g As Double = mG + mY + mC
			Dim b As Double = mB + mC + mP
			Return Math.Min(r, Math.Min(g, b))
		End Get
	End Property
	Public ReadOnly Property LossPureColorPer() As Double
		Get
			' Percent of the chromatic components only, without K and W; the red, green and blue
			' example gives 255×100/765 ≈ 33.3.
			Dim sum As Double = mR + mG + mB + mC + mP + mY
			If sum > 0 Then
				Return LossPureColor * 100 / sum
			Else
				Return 0
			End If
		End Get
	End Property


	''' <summary>
	''' The cache starts stale, so reading Color rebuilds it from all-zero components, which gives
	''' white as after Clear.
	''' </summary>
	Public Sub New()
	End Sub

	Public Sub New(ByVal color As System.Drawing.Color)
		Add(color)
	End Sub
	Public Sub New(ByVal colorInfo As CColorInfo)
		Add(colorInfo)
	End Sub


	''' <summary>
	''' 初期化します。
	''' </summary>
	''' <remarks></remarks>
	Public Sub Clear()
		' Empty state: the cache is marked valid as white, which is also what the all-zero
		' components would produce.
		mUseColor = True
		mColor = System.Drawing.Color.White
		mColorCount = 0

		mR = 0
		mG = 0
		mB = 0
		mY = 0
		mC = 0
		mP = 0
		mK = 0
		mW = 0

		mLightestColor = Color.Black
		mDarkestColor = Color.White

		mPureSum = 0
		mPureMax = 0

	End Sub
	''' <summary>
	''' 色を加算する。
	''' </summary>
	''' <param name="color"></param>
	''' <remarks></remarks>
	Public Sub Add(ByVal color As System.Drawing.Color)
		Dim cr As Integer
		Dim cg As Integer
		Dim cb As Integer
		Dim cMax As Integer
		Dim cMin As Integer
		Dim dif As Integer
		Dim rd As Integer
		Dim gd As Integer
		Dim bd As Integer
		Dim cAve As Integer
		Dim CS As Double

		cr = color.R
		cg = color.G
		cb = color.B

		' Works relative to the smallest channel: dif is the chroma, and rd, gd and bd are each
		' channel's excess over the minimum, at least one of which is 0.
		cMax = Math.Max(cr, Math.Max(cg, cb))
		cMin = Math.Min(cr, Math.Min(cg, cb))
		dif = cMax - cMin
		rd = cr - cMin
		gd = cg - cMin
		bd = cb - cMin

		' Cases are tried in order: a gray pixel adds no chroma, and ties go to the earlier
		' channel. The dominant primary receives what its excess leaves after the other two, and
		' the two adjacent two-channel components receive the rest. For (200,150,50): R+50, Y+100
		' and P+0, which sum to dif=150.
		Select Case cMax
			Case cMin
				'無彩色
			Case cr
				'R
				mR += rd - (gd + bd)
				mY += dif - (rd - gd)
				mP += dif - (rd - bd)
			Case cg
				'G
				mG += gd - (bd + rd)
				mC += dif - (gd - bd)
				mY += dif - (gd - rd)
			Case cb
				'B
				mB += bd - (gd + rd)
				mP += dif - (bd - rd)
				mC += dif - (bd - gd)
			Case Else
		End Select

		' Dark part is the gap from the largest channel to 255, and light part is the smallest
		' channel; (200,150,50) adds K 55 and W 50.
		mK += 255 - cMax
		mW += cMin
		mColorCount += 1

		' The first pixel is cached exactly, avoiding the rounding of the HSV round trip; later
		' pixels make the cache stale.
		If mColorCount = 1 Then
			mColor = System.Drawing.Color.FromArgb(cr, cg, cb)
			mUseColor = True
		Else
			mUseColor = False
		End If

		' cAve holds the RGB sum, not an average; strict comparisons keep the earlier pixel on
		' ties.
		cAve = cr + cg + cb
		If cAve > GetRGBSum(mLightestColor) Then
			mLightestColor = color
		End If
		If cAve < GetRGBSum(mDarkestColor) Then
			mDarkestColor = color
		End If

		' Per-pixel saturation×value; (200,150,50) gives 0.75×200/255 ≈ 0.59.
		CS = CColorInfo.GetSaturation(color) * CColorInfo.GetValue(color)
		mPureSum += CColorInfo.GetSaturation(color) * CColorInfo.GetValue(color)
		If mPureMax < CS Then
			mPureMax = CS
		End If

	End Sub

	''' <summary>
	''' Merges another accumulation: counts, components and PureSum add up, lightest, darkest and
	''' PureMax keep the extremes, and the cache becomes stale. The argument is only read.
	''' </summary>
	Public Sub Add(ByVal colorInfo As CColorInfo)
		With colorInfo
			mColorCount += .ColorCount

			mR += .R
			mG += .G
			mB += .B
			mY += .Y
			mC += .C
			mP += .P
			mK += .K
			mW += .W

			mUseColor = False

			If GetRGBSum(.LightestColor) > GetRGBSum(mLightestColor) Then mLightestColor = .LightestColor
			If GetRGBSum(.DarkestColor) < GetRGBSum(mDarkestColor) Then mDarkestColor = .DarkestColor

			mPureSum += .PureSum
			If mPureMax < .PureMax Then
				mPureMax = .PureMax
			End If
		End With
	End Sub

	''' <summary>
	''' 情報をコピーします
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function Copy() As CColorInfo
		' The property setters mark the copy's cache stale, so its Color is rebuilt from the
		' components rather than taken from this instance's cache.
		Dim ci As New CColorInfo

		With ci
			.ColorCount = mColorCount
			.R = mR
			.G = mG
			.B = mB
			.Y = mY
			.C = mC
			.P = mP
			.W = mW
			.K = mK
			.LightestColor = mLightestColor
			.DarkestColor = mDarkestColor

			.PureSum = mPureSum
			.PureMax = mPureMax
		End With

		Return ci
	End Function
End Class
