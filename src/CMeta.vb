' Holds a name and value text pair, written out as name=value and parsed back by CreateMeta, which
' splits at the first separator.
Option Strict On

Public Class CMeta

Private Const SEPARATOR As Char = "="c

Private mName As String
Private mValue As String

Public Property Name() As String
 Get
Return mName
 End Get
 Set(ByVal Value As String)
mName = Value
 End Set
End Property

Public Property Value() As String
 Get
Return mValue
 End Get
 Set(ByVal Value As String)
mValue = Value
 End Set
End Property

Public Overrides Function ToString() As String
 ' Placeholder 1 is the name and 2 the value, so the separator lands between them.
 Return String.Format("{1}{0}{2}", SEPARATOR, mName, mValue)
End Function

Public Sub New(ByVal name As String, ByVal value As String)
 mName = name
 mValue = value
End Sub

Public Shared Function CreateMeta(ByVal text As String) As CMeta
 If (text.Length > 0) Then
' The limit of 2 keeps later separators in the value: "a=b=c" gives name "a" and value "b=c", and
' text without one becomes a name with an empty value.
Dim parts() As String = Split(text, SEPARATOR, 2)
Select Case parts.Length
  Case 0
Return New CMeta("", "")
  Case 1
Return New CMeta(parts(0), "")
  Case Else
Return New CMeta(parts(0), parts(1))
End Select
 Else
Return New CMeta("", "")
 End If
End Function

End Class
