''' <summary>
''' A list of COrder sequences with no members of its own.
''' </summary>
Public Class COrderList
    Inherits List(Of COrder)

End Class
