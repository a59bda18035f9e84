' Keeps CMeta entries with lookup by name or by name and value, a copy of each entry, and an
' order-independent comparison.
Option Strict On

Public Class CMetaList
Inherits List(Of CMeta)

''' <summary>
''' Returns the index of the first entry with that name, or -1.
''' </summary>
Public Function GetMetaIndex(ByVal name As String) As Integer
 Dim cnt As Integer = Me.Count, meta As CMeta
 For i As Integer = 0 To cnt - 1
meta = Me(i)
If (meta.Name = name) Then Return i
 Next i
 Return -1
End Function

Public Function GetMetaIndex(ByVal name As String, ByVal value As String) As Integer
 Dim cnt As Integer = Me.Count, meta As CMeta
 For i As Integer = 0 To cnt - 1
meta = Me(i)
If (meta.Name = name AndAlso meta.Value = value) Then Return i
 Next i
 Return -1
End Function

''' <summary>
''' Compares as multisets: each entry here removes one matching entry from a copy of the other, so
''' order is ignored but duplicates must agree in number. Example: [a=1, a=1] against [a=1, a=2]
''' fails on the second a=1.
''' </summary>
Public Function Equal(ByVal metaList As CMetaList) As Boolean
 With Me
If .Count <> metaList.Count Then Return False
Dim cp As CMetaList = metaList.Copy
For Each meta As CMeta In Me
  Dim pos As Integer = cp.GetMetaIndex(meta.Name, meta.Value)
  If pos >= 0 Then
cp.RemoveAt(pos)
  Else : Return False
  End If
Next
 End With
 Return True
End Function

Public Function Copy() As CMetaList
 Dim metaList As CMetaList = New CMetaList()
 With Me
For Each meta As CMeta In Me
  metaList.Add(New CMeta(meta.Name, meta.Value))
Next
 End With
 Return metaList
End Function

End Class
