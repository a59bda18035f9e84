' Maps sprite indices to source rectangles on one tile-sheet bitmap. Full cells are ChipSize
' square, half cells are ChipSize\2, and each Get...Rect method turns an index into a column and
' row on a fixed grid. DrawSize and Zoom hold the on-screen scale separately, and every rectangle
' stays in sheet coordinates whatever DrawSize is.
Imports System.Drawing

Public Class CChip

    Private mBitmap As Bitmap
    ''' <summary>
    ''' Defaults match a 16-pixel chip: half size 8, drawn at 16, zoom 1.
    ''' </summary>
    Private mChipSize As Integer = 16
    Private mChipSizeH As Integer = 8
    Private mDrawSize As Integer = 16
    Private mZoom As Double = 1.0

    Sub New()
    End Sub

    Sub New(ByVal bmp As Bitmap)
        mBitmap = bmp
    End Sub

    Property Bitmap() As Bitmap
        Get
            Return mBitmap
        End Get
        Set(ByVal value As Bitmap)
            mBitmap = value
        End Set
    End Property

    Property ChipSize() As Integer
        Get
            Return mChipSize
        End Get
        Set(ByVal value As Integer)
            ' Both sizes are clamped to at least 1 (ChipSize 1 gives half 1, 15 gives 7). Draw
            ' size and zoom are reset, so set DrawSize after ChipSize.
            mChipSize = Math.Max(1, value)
            mChipSizeH = Math.Max(1, value \ 2)
            mDrawSize = mChipSize
            mZoom = 1
        End Set
    End Property

    Property DrawSize() As Integer
        Get
            Return mDrawSize
        End Get
        Set(ByVal value As Integer)
            mDrawSize = Math.Max(1, value)
            ' Floating division: ChipSize 16 with DrawSize 24 gives Zoom 1.5.
            mZoom = mDrawSize / mChipSize
        End Set
    End Property

    ReadOnly Property Zoom() As Double
        Get
            Return mZoom
        End Get
    End Property

    Function GetBlankRect() As Rectangle
        Dim rect As New Rectangle(0, 0, mChipSize, mChipSize)
        Return rect
    End Function

    Function GetPuyoRect(ByVal puyo As Integer) As Rectangle
        ' Ten cells per row: puyo 12 at ChipSize 16 is column 2, row 1, i.e. (32,16).
        Dim rect As New Rectangle(mChipSize * (puyo Mod 10), mChipSize * (puyo \ 10), mChipSize, mChipSize)
        Return rect
    End Function

    Function GetNumberRect(ByVal no As Integer) As Rectangle
        ' Row 2, column equal to no: no 3 at ChipSize 16 is (48,32).
        Dim rect As New Rectangle(mChipSize * no, mChipSize * 2, mChipSize, mChipSize)
        Return rect
    End Function

    Function GetDirectionRect(ByVal dir As Integer) As Rectangle
        Dim rect As New Rectangle(mChipSize * dir, mChipSize * 3, mChipSize, mChipSize)
        Return rect
    End Function

    Function GetEndFlagRect(ByVal endFlag As Integer) As Rectangle
        ' Shares row 3 with directions, starting at column 4.
        Dim rect As New Rectangle(mChipSize * (4 + endFlag), mChipSize * 3, mChipSize, mChipSize)
        Return rect
    End Function

    Function GetYokokuRect(ByVal yokokuIndex As Integer) As Rectangle
        ' Row 1 from column 1; the field, field-out and arrow cells sit at columns 7, 8 and 9 of
        ' the same row.
        Dim rect As New Rectangle(mChipSize * (1 + yokokuIndex), mChipSize, mChipSize, mChipSize)
        Return rect
    End Function
    Function GetFieldRect() As Rectangle
        Dim rect As New Rectangle(mChipSize * 7, mChipSize, mChipSize, mChipSize)
        Return rect
    End Function
    Function GetFieldOutRect() As Rectangle
        Dim rect As New Rectangle(mChipSize * 8, mChipSize, mChipSize, mChipSize)
        Return rect
    End Function
    Function GetArrowRect() As Rectangle
        Dim rect As New Rectangle(mChipSize * 9, mChipSize, mChipSize, mChipSize)
        Return rect
    End Function

    Function GetAsciiRect(ByVal s As String) As Rectangle
        ' Asc takes the first character's code and raises on an empty string. Half-width cells, 16
        ' per row, from full row 2: "A" (65) is column 1, row 6, i.e. (8,96) at ChipSize 16.
        Dim c As Integer = Asc(s)
        Dim rect As New Rectangle(mChipSizeH * (c Mod 16), mChipSize * (2 + (c \ 16)), mChipSizeH, mChipSize)
        Return rect
    End Function

    Function GetMiniBlankRect() As Rectangle
        ' Half-cell column 19 at full row 8, i.e. (152,128) at ChipSize 16.
        Dim rect As New Rectangle(mChipSizeH * 19, mChipSize * 8, mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniPuyoRect(ByVal puyo As Integer) As Rectangle
        ' Half-cell column 19, row 8+puyo: puyo 2 at ChipSize 16 is (152,80).
        Dim rect As New Rectangle(mChipSizeH * 19, mChipSizeH * (8 + puyo), mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniNumberRect(ByVal no As Integer) As Rectangle
        Dim rect As New Rectangle(mChipSizeH * 16, mChipSizeH * (8 + no), mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniDirectionRect(ByVal dir As Integer) As Rectangle
        Dim rect As New Rectangle(mChipSizeH * (16 + dir), mChipSizeH * 6, mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniEndFlagRect(ByVal endFlag As Integer) As Rectangle
        Dim rect As New Rectangle(mChipSizeH * (16 + endFlag), mChipSizeH * 7, mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniFieldRect() As Rectangle
        Dim rect As New Rectangle(mChipSizeH * 19, mChipSizeH * 19, mChipSizeH, mChipSizeH)
        Return rect
    End Function

    Function GetMiniAsciiRect(ByVal s As String) As Rectangle
        Dim list As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        ' IndexOf matches substrings, so an empty string gives 0 and the "0" cell. Entries run
        ' down columns of 12: "C" (12) is column 17, row 8, i.e. (136,64) at ChipSize 16. Digits
        ' land on the same cells as GetMiniNumberRect.
        Dim p As Integer = list.IndexOf(s)
        If p >= 0 Then
            Dim rect As New Rectangle(mChipSizeH * (16 + (p \ 12)), mChipSizeH * (8 + (p Mod 12)), mChipSizeH, mChipSizeH)
            Return rect
        Else
            ' Characters outside the list map to the half cell at column 0, row 8.
            Dim rect As New Rectangle(0, mChipSizeH * 8, mChipSizeH, mChipSizeH)
            Return rect
        End If
    End Function
End Class
