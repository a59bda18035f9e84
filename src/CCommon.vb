' Shared helpers that sanitise file names, test file extensions and compute a control's position
' relative to an ancestor.
Imports System.Drawing

Public Class CCommon
    Public Shared Function GetSafeFileName(ByVal fileName As String) As String
        ' The literal holds nine characters (the doubled quote is one), each replaced by "x", so
        ' "a:b?.txt" becomes "axbx.txt" and the length is unchanged.
        Dim c As Integer = "\/?:*""><|".Length
        For i As Integer = 0 To c - 1
            fileName = fileName.Replace("\/?:*""><|".Substring(i, 1), "x")
        Next
        Return fileName
    End Function

    Public Shared Function GetControlLocationXXX(ByVal ctl As Control, ByVal ctlParent As Control) As Point
        ' Sums Left and Top up the parent chain until ctlParent or the top. A button at (5,5) in a
        ' panel at (10,20) on the form gives (15,25). If ctlParent is not an ancestor, the
        ' top-level control's own offset is included.
        If ctl Is Nothing OrElse ctl Is ctlParent Then Return New Point(0, 0)
        Dim pt As Point = GetControlLocationXXX(ctl.Parent, ctlParent)
        Return New Point(pt.X + ctl.Left, pt.Y + ctl.Top)
    End Function

    Public Shared Function CheckDataFileExt(ByVal filePath As String) As Boolean
        If filePath.Length = 0 Then Return False
        ' Compared in lower case, so ".SPF" counts; an empty path is rejected first.
        Dim ext As String = LCase(IO.Path.GetExtension(filePath))
        Select Case ext
            Case ".spf", ".dpf", ".txt"
                Return True
        End Select
        Return False
    End Function
    Public Shared Function CheckTextFileExt(ByVal filePath As String) As Boolean
        If filePath.Length = 0 Then Return False
        Dim ext As String = LCase(IO.Path.GetExtension(filePath))
        If ext = ".txt" OrElse ext = ".csv" Then Return True
        Return False
    End Function

    Public Shared Function CheckImageFileExt(ByVal filePath As String) As Boolean
        If filePath.Length = 0 Then Return False
        Dim ext As String = LCase(IO.Path.GetExtension(filePath))
        Select Case ext
            Case ".png", ".gif", ".bmp", ".jpg", ".jpeg"
                Return True
        End Select
        Return False
    End Function

End Class
