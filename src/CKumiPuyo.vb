''' <summary>
''' Holds a pair of piece values, Puyo1 and Puyo2, set together by the constructor and changeable
''' afterward through the properties.
''' </summary>
Public Class CKumiPuyo

Sub New(ByVal puyo1 As Integer, ByVal puyo2 As Integer)
 Me.mPuyo1 = puyo1
 Me.mPuyo2 = puyo2
End Sub

Public Property Puyo1() As Integer
 Get
Return mPuyo1
 End Get
 Set(ByVal Value As Integer)
mPuyo1 = Value
 End Set
End Property
Dim mPuyo1 As Integer

Public Property Puyo2() As Integer
 Get
Return mPuyo2
 End Get
 Set(ByVal Value As Integer)
mPuyo2 = Value
 End Set
End Property
Dim mPuyo2 As Integer

End Class
