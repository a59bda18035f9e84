' Produces bitmaps at a requested size: blank, scaled from another bitmap, or built from a file.
' For a file, images with the listed extensions are loaded and scaled. Any other file, or an image
' that fails to load, falls back to the icon the Windows shell associates with it, fetched with
' SHGetFileInfo and released with DestroyIcon. Every CreateBitmap overload funnels into the one
' taking a source bitmap, so scaling and the blank fallback live in one place.
Imports System.Runtime.InteropServices

Public Class CBitmap
    Private Const IMAGE_FILE_EXT As String = ".bmp"

    ''' <summary>
    ''' Mirrors the Win32 SHFILEINFO layout with its 260- and 80-character inline buffers, so
    ''' Marshal.SizeOf yields the size the API expects.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As IntPtr
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    Private Declare Function SHGetFileInfo Lib "shell32.dll" _
        Alias "SHGetFileInfo" _
        (ByVal pszPath As String, _
         ByVal dwFileAttributes As Integer, _
         ByRef psfi As SHFILEINFO, _
         ByVal cbFileInfo As Integer, _
         ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
    Private Const SHGFI_ICON As Integer = &H100
    ''' <summary>
    ''' Large is the zero flag, so passing SHGFI_ICON alone requests the large icon.
    ''' </summary>
    Private Const SHGFI_LARGEICON As Integer = &H0
    Private Const SHGFI_SMALLICON As Integer = &H1

    Private Shared mImageConv As New ImageConverter

    Public Shared Function CreateBitmap(ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim srcBitmap As Bitmap = Nothing
        Return CreateBitmap(width, height, srcBitmap)
    End Function
    ''' <summary>
    ''' GetThumbnailImage stretches to exactly width by height, ignoring aspect ratio, e.g. 64x48
    ''' becomes 32x32. The copy lets the thumbnail be disposed, and any failure yields a blank
    ''' bitmap rather than Nothing.
    ''' </summary>
    Public Shared Function CreateBitmap(ByVal width As Integer, ByVal height As Integer, ByVal srcBitmap As Bitmap) As Bitmap
        Try
            If srcBitmap IsNot Nothing Then
                Using img As Image = srcBitmap.GetThumbnailImage(width, height, Nothing, IntPtr.Zero)
                    Return New Bitmap(img)
                End Using
            Else
                Return New Bitmap(width, height)
            End If
        Catch ex As Exception
            Dim dstBitmap As New Bitmap(width, height)
            Return dstBitmap
        End Try
    End Function

    Public Shared Function CreateBitmap(ByVal width As Integer, ByVal height As Integer, ByVal filePath As String) As Bitmap
        ' An empty or missing path returns Nothing without trying the shell icon.
        If filePath.Length = 0 OrElse Not My.Computer.FileSystem.FileExists(filePath) Then Return Nothing
        ' Lower-cased so ".PNG" matches; ".jpeg" is not listed and goes straight to the icon path.
        Dim ext As String = IO.Path.GetExtension(filePath).ToLower
        Try
            Select Case ext
                Case IMAGE_FILE_EXT, ".jpg", ".gif", ".png", ".ico"
                    Using src As New Bitmap(filePath)
                        Return CreateBitmap(width, height, src)
                    End Using
            End Select
        Catch ex As Exception
        End Try
        ' Reached for unlisted extensions and for images that threw while loading.
        Try
            Dim bmp As Bitmap
            ' Only an exact 16x16 request uses the small icon; every other size scales the large
            ' one.
            If width = 16 AndAlso height = 16 Then
                bmp = GetFileSmallIcon(filePath)
            Else
                bmp = GetFileLargeIcon(filePath)
            End If
            ' If no icon was found, Using accepts Nothing and the Bitmap overload then returns a
            ' blank bitmap.
            Using bmp
                Return CreateBitmap(width, height, bmp)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function GetFileLargeIcon(ByVal filePath As String) As Bitmap
        Dim hImg As IntPtr
        Dim shfi As New SHFILEINFO
        ' A non-zero return means success and that hIcon was filled in.
        hImg = SHGetFileInfo(filePath, 0, shfi, Marshal.SizeOf(shfi), SHGFI_ICON)
        If Not hImg.Equals(IntPtr.Zero) Then
            ' Icon.FromHandle does not own the handle; ToBitmap copies the pixels, and DestroyIcon
            ' then frees the handle the shell allocated.
            Using fileIcon As Icon = Icon.FromHandle(shfi.hIcon)
                Try
                    Return fileIcon.ToBitmap
                Finally
                    DestroyIcon(shfi.hIcon)
                End Try
            End Using
        End If
        Return Nothing
    End Function

    Private Shared Function GetFileSmallIcon(ByVal filePath As String) As Bitmap
        Dim hImg As IntPtr
        Dim shfi As New SHFILEINFO
        hImg = SHGetFileInfo(filePath, 0, shfi, Marshal.SizeOf(shfi), SHGFI_ICON Or SHGFI_SMALLICON)
        If Not hImg.Equals(IntPtr.Zero) Then
            Using fileIcon As Icon = Icon.FromHandle(shfi.hIcon)
                Try
                    Return fileIcon.ToBitmap
                Finally
                    DestroyIcon(shfi.hIcon)
                End Try
            End Using
        End If
        Return Nothing
    End Function


End Class
