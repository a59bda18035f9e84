' Holds a two-dimensional grid of Color values indexed (x, y) and converts it to and from GDI+
' bitmaps. Loading and rendering go through the nested CBitmapAccess, which locks a bitmap as
' 24-bit RGB and reads or writes its bytes directly, falling back to Bitmap.GetPixel and SetPixel
' when nothing is locked. BeginAccess must come before raw access and EndAccess after it, and
' disposing the accessor unlocks a bitmap that is still locked. ToBitmap rescales the grid by
' nearest-neighbour sampling, while ZoomBitmap separately scales a bitmap to fit a target size
' with its aspect ratio kept.
Imports System.Drawing
Imports System.Runtime.InteropServices

Public Class CColorData
    ''' <summary>
    ''' Scales both axes by one factor so the result fits inside size with the aspect ratio kept;
    ''' e.g. 200x100 into 100x100 gives min(0.5, 1.0) = 0.5 and a 100x50 bitmap. CType to Integer
    ''' rounds to the nearest whole number rather than truncating. A Nothing source returns Nothing.
    ''' </summary>
    Public Shared Function ZoomBitmap(ByVal bmpSrc As Bitmap, ByVal size As Size) As Bitmap
        If bmpSrc IsNot Nothing Then
            Dim magnification As Double = CColorData.GetMagnification(bmpSrc.Size, size)
            Dim w As Integer = CType((bmpSrc.Width * magnification), Integer)
            Dim h As Integer = CType((bmpSrc.Height * magnification), Integer)

            Return New Bitmap(bmpSrc, w, h)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the smaller of the width and height ratios, so the tighter axis decides the scale; a
    ''' source width of zero or less yields 1.0 and leaves the size unchanged.
    ''' </summary>
    Private Shared Function GetMagnification(ByVal sizeSrc As Size, ByVal sizeDest As Size) As Double
        Dim width As Integer = sizeSrc.Width
        Dim height As Integer = sizeSrc.Height

        If (width > 0) AndAlso (width > 0) Then
            Dim magW As Double

            magW = (CType(sizeDest.Width, Double) / CType(width, Double))

            Dim magH As Double

            magH = (CType(sizeDest.Height, Double) / CType(height, Double))

            Return Math.Min(magW, magH)
        End If

        Return 1.0#
    End Function

    ''' <summary>
    ''' Fill colour for new or cleared grids, and for the 1x1 bitmap ToBitmap returns when asked for
    ''' a non-positive size.
    ''' </summary>
    Public Function DefaultColor() As Color
        Return Color.Gray
    End Function

    Private mWidth As Integer
    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get
    End Property

    Private mHeight As Integer
    Public ReadOnly Property Height() As Integer
        Get
            Return mHeight
        End Get
    End Property

    ''' <summary>
    ''' Colours indexed x first, then y; reallocated by Resize.
    ''' </summary>
    Private mItems As Color(,)

    Public ReadOnly Property Size() As Size
        Get
            Return New Size(mWidth, mHeight)
        End Get
    End Property

    ''' <summary>
    ''' No bounds check of its own: indices go straight to the array, so callers keep 0 &lt;= x &lt;
    ''' Width and 0 &lt;= y &lt; Height.
    ''' </summary>
    Default Public Property Item(ByVal x As Integer, ByVal y As Integer) As Color
        Get
            Return mItems(x, y)
        End Get
        Set(ByVal value As Color)
            mItems(x, y) = value
        End Set
    End Property

    Public Sub New()
        Init(1, 1)
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer)
        Init(width, height)
    End Sub

    Public Sub New(ByVal bmp As Bitmap)
        Init(bmp)
    End Sub

    Public Sub New(ByVal width As Integer, ByVal height As Integer, ByVal color As Color)
        Init(width, height, color)
    End Sub

    Public Sub Init(ByVal width As Integer, ByVal height As Integer)
        Resize(width, height)
        Clear(DefaultColor())
    End Sub

    Public Sub Init(ByVal width As Integer, ByVal height As Integer, ByVal color As Color)
        Resize(width, height)
        Clear(color)
    End Sub

    ''' <summary>
    ''' Copies every pixel of bmp into a grid of the same size; a Nothing bitmap gives a 1x1 gray
    ''' grid instead. The lock is read-only, and the Using block releases it through Dispose if the
    ''' loop throws before EndAccess.
    ''' </summary>
    Public Sub Init(ByVal bmp As Bitmap)
        If bmp IsNot Nothing Then
            Resize(bmp.Width, bmp.Height)

            Using access As New CBitmapAccess(bmp)
                With access
                    .BeginAccess(Imaging.ImageLockMode.ReadOnly)
                    For y As Integer = 0 To mHeight - 1
                        For x As Integer = 0 To mWidth - 1
                            mItems(x, y) = .GetPixel(x, y)
                        Next
                    Next
                    .EndAccess()
                End With
            End Using
        Else
            Init(1, 1)
        End If
    End Sub

    Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        mWidth = width
        mHeight = height
        ' ReDim takes upper bounds, so the array gets Width+1 by Height+1 slots; Math.Max keeps a
        ' negative size from becoming a negative bound. Old contents are discarded, so each Init
        ' follows Resize with Clear or a full pixel copy.
        ReDim mItems(Math.Max(0, mWidth), Math.Max(0, mHeight))
    End Sub

    Public Sub Clear(ByVal color As Color)
        For y As Integer = 0 To mHeight - 1
            For x As Integer = 0 To mWidth - 1
                mItems(x, y) = color
            Next
        Next
    End Sub

    Public Function ToBitmap() As Bitmap
        Return Me.ToBitmap(mWidth, mHeight)
    End Function

    ''' <summary>
    ''' Renders the grid at the requested size; zero or negative dimensions give a 1x1 bitmap filled
    ''' with DefaultColor.
    ''' </summary>
    Public Function ToBitmap(ByVal width As Integer, ByVal height As Integer) As Bitmap
        If (width > 0) AndAlso (height > 0) Then
            Dim bmp As New Bitmap(width, height)

            Using access As New CBitmapAccess(bmp)
                With access
                    Dim pixelX, pixelY As Integer

                    ' Locks ReadWrite as 24-bit RGB, so SetPixel below writes raw bytes instead of
                    ' calling Bitmap.SetPixel.
                    .BeginAccess()

                    For y As Integer = 0 To height - 1
                        pixelY = y * mHeight \ height

                        For x As Integer = 0 To width - 1
                            ' Nearest-neighbour sampling by integer division: a 6-wide grid drawn
                            ' 12 wide maps x = 5 to 5 * 6 \ 12 = 2, so each cell fills two output
                            ' columns.
                            pixelX = x * mWidth \ width

                            .SetPixel(x, y, mItems(pixelX, pixelY))
                        Next
                    Next

                    .EndAccess()
                End With
            End Using

            Return bmp
        End If

        Dim bmpDef As New Bitmap(1, 1)

        bmpDef.SetPixel(0, 0, Me.DefaultColor())

        Return bmpDef
    End Function

    ''' <summary>
    ''' Builds a separate grid of the same size and copies each colour, so edits to the copy leave
    ''' this grid unchanged.
    ''' </summary>
    Public Function Copy() As CColorData
        Dim newColorData As New CColorData(mWidth, mHeight)

        For y As Integer = 0 To mHeight - 1
            For x As Integer = 0 To mWidth - 1
                newColorData.Item(x, y) = mItems(x, y)
            Next
        Next

        Return newColorData
    End Function

    ''' <summary>
    ''' Wraps one bitmap for pixel access: between BeginAccess and EndAccess it reads and writes the
    ''' locked buffer directly, otherwise it calls the Bitmap methods.
    ''' </summary>
    Public Class CBitmapAccess
        Implements IDisposable

        Private mBitmap As Bitmap
        Private mImage As Imaging.BitmapData

        ' 重複する呼び出しを検出するには
        Private disposedValue As Boolean = False

        Public Sub New(ByVal bmp As Bitmap)
            mBitmap = bmp
        End Sub

        Public Sub BeginAccess()
            BeginAccess(Imaging.ImageLockMode.ReadWrite)
        End Sub

        Friend Sub BeginAccess(ByVal mode As Imaging.ImageLockMode)
            ' Requesting Format24bppRgb makes GDI+ present three bytes per pixel whatever the
            ' bitmap's own format, which the index arithmetic in GetPixel and SetPixel depends on.
            mImage = mBitmap.LockBits(New Rectangle(0, 0, mBitmap.Width, mBitmap.Height), mode, Imaging.PixelFormat.Format24bppRgb)
        End Sub

        Public Sub EndAccess()
            mBitmap.UnlockBits(mImage)
            ' Clearing mImage sends later pixel calls back to the Bitmap methods and keeps Dispose
            ' from unlocking a second time.
            mImage = Nothing
        End Sub

        Public Function GetPixel(ByVal x As Integer, ByVal y As Integer) As Color
            If mImage IsNot Nothing Then
                Dim pointer As IntPtr
                Dim index As Integer
                Dim blue, green, red As Byte

                pointer = mImage.Scan0

                ' Rows are Stride bytes apart and each pixel is three bytes stored blue, green,
                ' red; e.g. x = 2, y = 1 with a stride of 12 starts at byte 6 + 12 = 18.
                index = (x * 3) + (mImage.Stride * y)

                blue = Marshal.ReadByte(pointer, index + 0)
                green = Marshal.ReadByte(pointer, index + 1)
                red = Marshal.ReadByte(pointer, index + 2)

                Return Color.FromArgb(red, green, blue)
            End If

            Return mBitmap.GetPixel(x, y)
        End Function

        Public Sub SetPixel(ByVal x As Integer, ByVal y As Integer, ByVal color As Color)
            If mImage IsNot Nothing Then
                Dim pointer As IntPtr
                Dim index As Integer

                pointer = mImage.Scan0
                index = (x * 3) + (mImage.Stride * y)

                Marshal.WriteByte(pointer, index + 0, color.B)
                Marshal.WriteByte(pointer, index + 1, color.G)
                Marshal.WriteByte(pointer, index + 2, color.R)
            Else
                mBitmap.SetPixel(x, y, color)
            End If
        End Sub

        ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                ' Unlocks a bitmap left locked, for instance when an exception escaped between
                ' BeginAccess and EndAccess.
                If mImage IsNot Nothing Then EndAccess()
            End If
            Me.disposedValue = True
        End Sub

        ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
        Public Sub Dispose() Implements IDisposable.Dispose
            ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

    End Class
End Class
