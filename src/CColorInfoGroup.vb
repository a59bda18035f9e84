' Collects CColorInfo samples as a list and keeps running minima and maxima of their hue and
' percentage measures. The shadowing Add updates these ranges before appending each item, treating
' hue as circular so a range can cross 0/360. Check accepts a candidate when each tested measure
' falls inside its learned range widened by a fixed margin. The ranges only grow and change only
' through this Add; because Shadows is not an override, items added through a List(Of CColorInfo)
' reference or other inherited members, and removals, leave them unchanged.
Option Strict On
Option Explicit On


Public Class CColorInfoGroup
	Inherits List(Of CColorInfo)

	''' <summary>
	''' The hue range may be shifted into 360..720, so that min ≤ max even when it spans 0 degrees.
	''' </summary>
	Private mHueMin As Double
	Private mHueMax As Double

	Private mPurePerMin As Double
	Private mPurePerMax As Double

	Private mKPerMin As Double
	Private mKPerMax As Double
	Private mWPerMin As Double
	Private mWPerMax As Double

	''' <summary>
	''' Ranges of KPer+WPer, KPer−WPer and WPer−KPer per item.
	''' </summary>
	Private mKWPerMin As Double
	Private mKWPerMax As Double
	Private mKKPerMin As Double
	Private mKKPerMax As Double
	Private mWWPerMin As Double
	Private mWWPerMax As Double

	Private mDPerMin As Double
	Private mDPerMax As Double
	Private mLPerMin As Double
	Private mLPerMax As Double

	Private mPureMax As Double

	Public ReadOnly Property HueMin() As Double
		Get
			Return mHueMin
		End Get
	End Property
	Public ReadOnly Property HueMax() As Double
		Get
			Return mHueMax
		End Get
	End Property
	Public ReadOnly Property PurePerMin() As Double
		Get
			Return mPurePerMin
		End Get
	End Property
	Public ReadOnly Property PurePerMax() As Double
		Get
			Return mPurePerMax
		End Get
	End Property
	Public ReadOnly Property KPerMin() As Double
		Get
			Return mKPerMin
		End Get
	End Property
	Public ReadOnly Property KPerMax() As Double
		Get
			Return mKPerMax
		End Get
	End Property
	Public ReadOnly Property WPerMin() As Double
		Get
			Return mWPerMin
		End Get
	End Property
	Public ReadOnly Property WPerMax() As Double
		Get
			Return mWPerMax
		End Get
	End Property
	Public ReadOnly Property KWPerMin() As Double
		Get
			Return mKWPerMin
		End Get
	End Property
	Public ReadOnly Property KWPerMax() As Double
		Get
			Return mKWPerMax
		End Get
	End Property
	Public ReadOnly Property KKPerMin() As Double
		Get
			Return mKKPerMin
		End Get
	End Property
	Public ReadOnly Property KKPerMax() As Double
		Get
			Return mKKPerMax
		End Get
	End Property
	Public ReadOnly Property WWPerMin() As Double
		Get
			Return mWWPerMin
		End Get
	End Property
	Public ReadOnly Property WWPerMax() As Double
		Get
			Return mWWPerMax
		End Get
	End Property
	Public ReadOnly Property DPerMin() As Double
		Get
			Return mDPerMin
		End Get
	End Property
	Public ReadOnly Property DPerMax() As Double
		Get
			Return mDPerMax
		End Get
	End Property
	Public ReadOnly Property LPerMin() As Double
		Get
			Return mLPerMin
		End Get
	End Property
	Public ReadOnly Property LPerMax() As Double
		Get
			Return mLPerMax
		End Get
	End Property

	Public ReadOnly Property PureMax() As Double
		Get
			Return mPureMax
		End Get
	End Property
	Public ReadOnly Property RAve() As Double
		Get
			' Averages run over items, not pixels, so an item that accumulated more pixels weighs
			' more through its larger component sums.
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.R
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property GAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.G
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property BAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.B
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property YAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.Y
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property PAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.P
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property CAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.C
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property KAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.K
			Next
			Return ret / Me.Count

		End Get
	End Property
	Public ReadOnly Property WAve() As Double
		Get
			If Me.Count = 0 Then Return 0

			Dim ret As Double = 0
			For Each color As CColorInfo In Me
				ret += color.W
			Next
			Return ret / Me.Count

		End Get
	End Property

	Public Shadows Sub Add(ByVal item As CColorInfo)
		With item
			' The first item seeds every range as a single point.
			If Me.Count = 0 Then
				Me.mHueMin = .Hue
				mHueMax = mHueMin

				mPurePerMin = .PurePer
				mPurePerMax = mPurePerMin

				mKPerMin = .KPer
				mKPerMax = mKPerMin
				mWPerMin = .WPer
				mWPerMax = mWPerMin

				mKWPerMin = mKPerMin + mWPerMin
				mKWPerMax = mKWPerMin
				mKKPerMin = mKPerMin - mWPerMin
				mKKPerMax = mKKPerMin
				mWWPerMin = mWPerMin - mKPerMin
				mWWPerMax = mWWPerMin
				mDPerMin = .DPer
				mDPerMax = mDPerMin
				mLPerMin = .LPer
				mLPerMax = mLPerMin

				mPureMax = .PureMax
			Else
				Dim h As Double
				h = .Hue
				' Keeps the hue range contiguous across 0/360. First 350, then 10: the range
				' exceeds 10 by 340, so h becomes 370 and the range becomes 350..370. First 10,
				' then 350: 350 exceeds the range by 340, so the range moves to 370..370 and then
				' widens to 350..370. Gray items count as hue 0.
				If Math.Max(h - mHueMin, h - mHueMax) > 180 Then
					' Mod 360 keeps this shift from stacking: an already shifted 370 stays 370.
					mHueMin = (mHueMin Mod 360) + 360
					mHueMax = (mHueMax Mod 360) + 360
				ElseIf Math.Max(mHueMin - h, mHueMax - h) > 180 Then
					h += 360
				End If
				SetValueMinMax(h, mHueMin, mHueMax)

				SetValueMinMax(.PurePer, mPurePerMin, mPurePerMax)

				SetValueMinMax(.KPer, mKPerMin, mKPerMax)
				SetValueMinMax(.WPer, mWPerMin, mWPerMax)
				SetValueMinMax(.KPer + .WPer, mKWPerMin, mKWPerMax)
				SetValueMinMax(.KPer - .WPer, mKKPerMin, mKKPerMax)
				SetValueMinMax(.WPer - .KPer, mWWPerMin, mWWPerMax)
				SetValueMinMax(.DPer, mDPerMin, mDPerMax)
				SetValueMinMax(.LPer, mLPerMin, mLPerMax)

				mPureMax = Math.Max(mPureMax, .PureMax)

			End If
		End With

		MyBase.Add(item)
	End Sub
	''' <summary>
	''' Widens the caller's range, passed by reference, to include value.
	''' </summary>
	Private Sub SetValueMinMax(ByVal value As Double, ByRef valueMin As Double, ByRef valueMax As Double)
		If valueMin > value Then valueMin = value
		If valueMax < value Then valueMax = value
	End Sub

	Public Function Check(ByVal ci As CColorInfo) As Boolean
		Dim h As Double
		Dim p As Double

		h = ci.Hue
		' Hue passes if it lies within 10 degrees of the range as stored or shifted by ±360; the
		' range 350..370 accepts 5 through its −360 copy, −20..20.
		If (h >= mHueMin - 10 AndAlso h <= mHueMax + 10) = False AndAlso _
				(h >= mHueMin - 360 - 10 AndAlso h <= mHueMax - 360 + 10) = False AndAlso _
				(h >= mHueMin + 360 - 10 AndAlso h <= mHueMax + 360 + 10) = False Then
			Return False
		End If

		' The remaining tests use percentage-point margins of 5 for PurePer and 10 for the others,
		' and the first failure returns False. On an empty group every range is 0, so only
		' candidates near 0 on each measure pass.
		p = ci.PurePer
		If p >= mPurePerMin - 5 AndAlso p <= mPurePerMax + 5 Then
		Else
			Return False
		End If

		p = ci.KPer
		If p >= mKPerMin - 10 AndAlso p <= mKPerMax + 10 Then
		Else
			Return False
		End If

		p = ci.WPer
		If p >= mWPerMin - 10 AndAlso p <= mWPerMax + 10 Then
		Else
			Return False
		End If

		p = ci.DPer
		If p >= mDPerMin - 10 AndAlso p <= mDPerMax + 10 Then
		Else
			Return False
		End If

		p = ci.LPer
		If p >= mLPerMin - 10 AndAlso p <= mLPerMax + 10 Then
		Else
			Return False
		End If

		Return True

	End Function
End Class
