''' <summary>
''' A sequence of COrderData steps capped at 999 entries, with helpers to insert, delete, strip
''' blank steps, compare and deep-copy. InsertOrderData and DeleteOrderData both run CountFix, which
''' trims entries beyond 999 from the end and hands back the last one it removed. IsClearOperation
''' and ClearOperation apply the per-step operation logic of COrderData across the whole list.
''' </summary>
Public Class COrder
    Inherits List(Of COrderData)

    ''' <summary>
    ''' An empty list counts as cleared.
    ''' </summary>
    Public ReadOnly Property IsClearOperation() As Boolean
        Get
            Dim order As COrderData
            For Each order In Me
                If order.IsClearOperation = False Then Return False
            Next
            Return True
        End Get
    End Property

    Public Sub New()
        Call CountFix()
    End Sub

    Public Function CountFix() As COrderData
        Dim result As COrderData = Nothing

        'fill empty code
        If Count < 0 Then
            Dim insertCount As Integer = -Count
            Dim i As Integer
            For i = 1 To insertCount
                Add(New COrderData)
            Next
            Return result
        End If

        'delete exceed code
        If Count <= 999 Then Return result
        ' Trims from the end until 999 remain. With 1001 entries it removes index 1000 and then
        ' 999, returning the one that sat at 999; it returns Nothing when nothing was removed.
        Dim deleteCount As Integer = Count - 999
        Dim j As Integer
        For j = 1 To deleteCount
            result = Me(Count - 1)
            RemoveAt(Count - 1)
        Next
        Return result
    End Function

    Public Sub ClearOperation()
        Dim order As COrderData
        For Each order In Me
            order.ClearOperation()
        Next
    End Sub

    Public Function InsertOrderData(ByVal orderIndex As Integer, ByVal orderData As COrderData) As COrderData
        Insert(orderIndex, orderData)
        ' Returns the entry pushed past the 999 limit by the insertion, or Nothing.
        Return CountFix()
    End Function

    Public Function DeleteOrderData(ByVal orderIndex As Integer) As COrderData
        If 0 <= orderIndex AndAlso orderIndex < Count Then
            Dim order As COrderData = Me(orderIndex)
            RemoveAt(orderIndex)
            CountFix()
            Return order
        End If
        ' An index out of range changes nothing and returns Nothing.
        Return Nothing
    End Function

    Public Function RemoveBlankData() As Boolean
        Dim result As Boolean = False
        Dim d As Integer, i As Integer
        d = Count
        ' Walks backwards so that a removal does not shift entries that have not been visited yet.
        For i = d - 1 To 0 Step -1
            If Me(i).Puyo1 = 0 Then
                RemoveAt(i)
                result = True
            End If
        Next
        Return result
    End Function

    Public Function Equal(ByVal order As COrder) As Boolean
        If Me.Count <> order.Count Then
            Return False
        End If

        Dim direct As Integer = Math.Min(Me.Count, order.Count)
        Dim i As Integer
        For i = 0 To direct - 1
            If Me(i).Equal(order(i)) = False Then Return False
        Next
        Return True
    End Function

    Public Function Copy() As COrder
        Dim result As COrder = New COrder
        Dim order As COrderData
        For Each order In Me
            ' Each element is copied, so changes to the copy do not reach this list's items.
            result.Add(order.Copy)
        Next
        Return result
    End Function

End Class
