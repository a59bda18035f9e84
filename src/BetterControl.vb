' Custom WinForms controls and wrappers for a puzzle simulator screen. Three labels hold a
' CSimuData given through InitControl and, on each Draw call, show its CNazo state as text and
' colour. Two disposable classes build preconfigured open and save file dialogs for settings
' files. PBChip is a picture box that owns a CChip and copies rectangles of the chip's Bitmap,
' scaled by its Zoom, into a Graphics, usually one from AutoGraphics.
Imports System.Drawing.Imaging

Public Class LBLNazoInfo
    Inherits Label

    ''' <summary>
    ''' Stays Nothing until InitControl is called, and Draw does nothing while it is Nothing.
    ''' </summary>
    Private mSimuData As CSimuData

    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    Public Sub InitControl(ByVal simuData As CSimuData)

        mSimuData = simuData

    End Sub

    ''' <summary>
    ''' Checks CompleteFlag first, then LoseFlag, then ErrorFlag, so a puzzle that is both complete
    ''' and lost is drawn in red; the info text is set in every case.
    ''' </summary>
    Public Sub Draw()

        If mSimuData Is Nothing Then

            Exit Sub

        End If

        Dim nazo As CNazo = mSimuData.Nazo

        ' CNazo is read without a null check, so a CSimuData whose Nazo is Nothing makes this line
        ' throw.
        If nazo.CompleteFlag = True Then

            SetFontStyle(FontStyle.Bold)

            Me.ForeColor = Color.Red

        ElseIf nazo.LoseFlag = True Then

            SetFontStyle(FontStyle.Bold)

            Me.ForeColor = Color.Blue

        ElseIf nazo.ErrorFlag = True Then

            SetFontStyle(FontStyle.Bold)

            Me.ForeColor = Color.Blue

        Else

            SetFontStyle(FontStyle.Regular)

            Me.ForeColor = Color.Black

        End If

        Text = nazo.GetNazoInfo()

    End Sub

    ''' <summary>
    ''' Holds only fonts made by SetFontStyle; it starts as Nothing, so the label's original font is
    ''' never disposed here.
    ''' </summary>
    Private mOwnFont As Font

    ''' <summary>
    ''' Builds a new font from the current one with the given style, assigns it, then disposes the
    ''' font this method made before; the new font is assigned first so the label never points at a
    ''' disposed font.
    ''' </summary>
    Private Sub SetFontStyle(ByVal style As FontStyle)

        Dim oldFont As Font = mOwnFont
        mOwnFont = New Font(Me.Font, style)
        Me.Font = mOwnFont

        If oldFont IsNot Nothing Then

            oldFont.Dispose()

        End If

    End Sub

End Class

Public Class LBLNazoTitle
    Inherits Label

    ''' <summary>
    ''' Nothing until InitControl is called; Draw skips all work until then.
    ''' </summary>
    Private mSimuData As CSimuData

    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    Public Sub InitControl(ByVal simuData As CSimuData)

        mSimuData = simuData

    End Sub

    Public Sub Draw()

        If mSimuData Is Nothing Then

            Exit Sub

        End If

        Dim nazo As CNazo = mSimuData.Nazo
        ' Wraps the puzzle title in corner brackets; the nazo is used without a null check.
        Text = String.Format( _
            "【{0}】", nazo.GetNazoTitle())

    End Sub

End Class

Public Class LBLSimuInfo
    Inherits Label

    ''' <summary>
    ''' Nothing until InitControl is called; Draw skips all work until then.
    ''' </summary>
    Private mSimuData As CSimuData

    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    Public Sub InitControl(ByVal simuData As CSimuData)

        mSimuData = simuData

    End Sub

    Public Sub Draw()

        If mSimuData Is Nothing Then

            Exit Sub

        End If

        ' Starts empty, so if no flag is set the label is cleared and keeps its previous colour.
        Dim str As String = ""

        ' The selector is 1 when CompleteFlag is set and 0 otherwise, so a complete puzzle takes
        ' the first case and all others go to Case Else.
        Select Case If(mSimuData.Nazo.CompleteFlag, 1, 0)

            Case 1

                str = "やった！"
                Me.ForeColor = Color.Red

            Case 2

                str = "ばたんきゅ～"
                Me.ForeColor = Color.Blue

            Case 3

                str = "終了"
                Me.ForeColor = Color.Black

            Case Else

                Dim nazo As CNazo = mSimuData.Nazo

                ' LoseFlag is checked before ErrorFlag, so a lost puzzle shows the lose message
                ' even if its error flag is also set.
                If nazo.LoseFlag() = True Then

                    str = "ばたんきゅ～"
                    Me.ForeColor = Color.Blue

                ElseIf nazo.ErrorFlag() = True Then

                    str = "不可能な設置"
                    Me.ForeColor = Color.Blue

                End If

        End Select

        Text = str

    End Sub

End Class

Public Class OpenSettingsFileDialog
    Implements IDisposable

    ''' <summary>
    ''' Owned by this wrapper and set to Nothing on Dispose, after which Dialog returns Nothing and
    ''' the other members throw.
    ''' </summary>
    Private mDialog As OpenFileDialog

    Public Sub New(ByVal title As String, _
                   ByVal folderPath As String, _
                   ByVal defaultExt As String)

        mDialog = New OpenFileDialog()

        With mDialog
            .Title = title & "の読み込み"
            .Filter = _
                "設定ファイル|*.dat|" & _
                "テキストファイル|*.txt|全てのファイル(*.*)|*.*"

            ' FilterIndex is 1-based, so ".txt" in any case, for example ".TXT", selects the
            ' text-file filter; any other extension selects the settings-file filter.
            Select Case defaultExt.ToLower()

                Case ".txt"

                    .FilterIndex = 2

                Case Else

                    .FilterIndex = 1

            End Select

            .Multiselect = False
            .RestoreDirectory = True
            ' GetFullPath resolves a relative folder against the current directory, so "settings"
            ' becomes an absolute path before the dialog opens.
            .InitialDirectory = IO.Path.GetFullPath(folderPath)
            .FileName = ""

        End With

    End Sub

    Public ReadOnly Property Dialog() As OpenFileDialog
        Get
            Return mDialog
        End Get
    End Property

    Public Property FileName() As String
        Get
            Return mDialog.FileName
        End Get
        Set(ByVal value As String)
            mDialog.FileName = value
        End Set
    End Property

    Public Function ShowDialog(ByVal ownerForm As Form) As DialogResult

        Return mDialog.ShowDialog(ownerForm)

    End Function

    Private disposedValue As Boolean = False        ' ToDetect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the dialog whatever the disposing flag is; the null check and the disposedValue
        ' flag make repeated calls harmless.
        If Not Me.disposedValue Then
            If mDialog IsNot Nothing Then

                mDialog.Dispose()
                mDialog = Nothing

            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class SaveSettingsFileDialog
    Implements IDisposable

    ''' <summary>
    ''' Owned by this wrapper and released by Dispose, after which its members cannot be used.
    ''' </summary>
    Private mDialog As SaveFileDialog

    Public Sub New(ByVal title As String, _
                   ByVal filePath As String, _
                   ByVal defaultExt As String)

        mDialog = New SaveFileDialog()

        With mDialog
            .Title = title & "の書き込み"
            .Filter = _
                "設定ファイル|*.dat|" & _
                "テキストファイル|*.txt"

            ' Same choice as the open dialog: ".txt" in any case gives index 2, anything else
            ' index 1.
            Select Case LCase(defaultExt)

                Case ".txt"

                    .FilterIndex = 2

                Case Else

                    .FilterIndex = 1

            End Select

            .RestoreDirectory = True
            ' The given path is split in two, so "settings\a.txt" opens in "settings" with "a" as
            ' the suggested name and no extension.
            .InitialDirectory = _
                IO.Path.GetDirectoryName( _
                    filePath)
            .FileName = _
                IO.Path.GetFileNameWithoutExtension( _
                    filePath)

        End With

    End Sub

    Public ReadOnly Property Dialog() As SaveFileDialog
        Get
            Return mDialog
        End Get
    End Property

    Public Property FileName() As String
        Get
            Return mDialog.FileName
        End Get
        Set(ByVal value As String)
            mDialog.FileName = value
        End Set
    End Property

    Public Function ShowDialog(ByVal ownerForm As Form) As DialogResult

        Return mDialog.ShowDialog(ownerForm)

    End Function


    Private disposedValue As Boolean = False        ' ToDetect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Disposes the dialog regardless of the disposing flag; the null check lets Dispose run
        ' more than once.
        If Not Me.disposedValue Then
            If mDialog IsNot Nothing Then

                mDialog.Dispose()
                mDialog = Nothing

            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

Public Class PBChip
    Inherits PictureBox

    ''' <summary>
    ''' Created in the constructor and exposed through Chip; Bitmap, ChipSize and DrawSize read and
    ''' write this object directly.
    ''' </summary>
    Private mChip As CChip

    Public Sub New()

        MyBase.New()
        mChip = New CChip()

    End Sub

    Public ReadOnly Property Chip() As CChip
        Get
            Return mChip
        End Get
    End Property

    Public Property Bitmap() As Bitmap
        Get
            Return mChip.Bitmap
        End Get
        Set(ByVal bmp As Bitmap)
            mChip.Bitmap = bmp
        End Set
    End Property

    Public Property ChipSize() As Integer
        Get
            Return mChip.ChipSize
        End Get
        Set(ByVal cs As Integer)
            mChip.ChipSize = cs
        End Set
    End Property

    Public Property DrawSize() As Integer
        Get
            Return mChip.DrawSize
        End Get
        Set(ByVal ds As Integer)
            mChip.DrawSize = ds
        End Set
    End Property

    ''' <summary>
    ''' Copies srcRect from the chip bitmap to (x, y), with the target scaled by Zoom and truncated;
    ''' for example a 16x16 source at Zoom 1.5 draws 24x24 and at Zoom 0.7 draws 11x11. Without a
    ''' bitmap it does nothing.
    ''' </summary>
    Public Sub DrawChip( _
        ByVal g As Graphics, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal srcRect As Rectangle)

        If mChip.Bitmap Is Nothing Then

            Exit Sub

        End If

        With mChip
            Dim w As Integer
            Dim h As Integer
            Dim destRect As Rectangle

            w = srcRect.Width
            h = srcRect.Height

            If .Zoom <> 1 Then

                w = CInt(Int(w * .Zoom))
                h = CInt(Int(h * .Zoom))

            End If

            destRect = New Rectangle( _
                x, y, w, h)

            g.DrawImage( _
                .Bitmap, destRect, _
                srcRect, GraphicsUnit.Pixel)

        End With

    End Sub

    ''' <summary>
    ''' Draws each character from the chip's ASCII cells in a row, each cell half a chip wide and
    ''' one chip high; with ChipSize 16 and Zoom 2, cells are 16x32 and character i starts at x + 16
    ''' * i.
    ''' </summary>
    Public Sub DrawString( _
        ByVal g As Graphics, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal text As String)

        If mChip.Bitmap Is Nothing Then

            Exit Sub

        End If

        With mChip
            Dim cs As Integer = .ChipSize
            Dim w As Integer = cs \ 2
            Dim h As Integer = cs
            ' A Nothing text throws here, and an empty string draws nothing.
            Dim len As Integer = text.Length
            Dim i As Integer

            If .Zoom <> 1 Then

                w = CInt(Int(w * .Zoom))
                h = CInt(Int(h * .Zoom))

            End If

            For i = 0 To len - 1
                Dim srcRect As Rectangle
                Dim destRect As Rectangle

                srcRect = mChip.GetAsciiRect( _
                    text.Substring(i, 1))

                destRect = New Rectangle( _
                    x + w * i, y, w, h)

                g.DrawImage( _
                    .Bitmap, destRect, _
                    srcRect, GraphicsUnit.Pixel)

            Next

        End With

    End Sub

    ''' <summary>
    ''' Works like DrawString but uses the mini ASCII cells and a square cell of half a chip; with
    ''' ChipSize 16 and Zoom 1, each character is 8x8 at x + 8 * i.
    ''' </summary>
    Public Sub DrawMiniString( _
        ByVal g As Graphics, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal text As String)

        If mChip.Bitmap Is Nothing Then

            Exit Sub

        End If

        With mChip
            Dim cs As Integer = .ChipSize
            Dim w As Integer = cs \ 2
            Dim h As Integer = cs \ 2
            Dim len As Integer = text.Length
            Dim i As Integer

            If .Zoom <> 1 Then

                w = CInt(Int(w * .Zoom))
                h = CInt(Int(h * .Zoom))

            End If

            For i = 0 To len - 1
                Dim srcRect As Rectangle
                Dim destRect As Rectangle

                srcRect = mChip.GetMiniAsciiRect( _
                    text.Substring(i, 1))

                destRect = New Rectangle( _
                    x + w * i, y, w, h)

                g.DrawImage( _
                    .Bitmap, destRect, _
                    srcRect, GraphicsUnit.Pixel)

            Next

        End With

    End Sub

    ''' <summary>
    ''' Replaces Image with a new bitmap the size of the client area, disposing the old image only
    ''' after the new one is set, and returns a Graphics for it that the caller must dispose; a
    ''' zero-width or zero-height client area makes the Bitmap constructor throw.
    ''' </summary>
    Public Function AutoGraphics() As Graphics

        With Me
            Dim img As Image
            img = .Image
            .Image = New Bitmap( _
                .ClientRectangle.Width, _
                .ClientRectangle.Height)
            If img IsNot Nothing Then

                img.Dispose()

            End If

            Return GraphicsFromImage(.Image)
        End With

    End Function

    Public Function GraphicsFromImage( _
        ByVal img As Image) As Graphics

        Dim g As Graphics

        ' Nearest-neighbour interpolation keeps chip pixels sharp when scaled, and half pixel
        ' offset lines up source and target pixel edges so scaled cells don't shift or blur at
        ' their borders.
        g = Graphics.FromImage(img)

        With g
            .InterpolationMode = _
                Drawing2D.InterpolationMode.NearestNeighbor
            .PixelOffsetMode = _
                Drawing2D.PixelOffsetMode.Half
        End With

        Return g

    End Function

    ''' <summary>
    ''' These lookups forward to the owned CChip unchanged, so callers can get source rectangles for
    ''' DrawChip without reaching through Chip.
    ''' </summary>
    Public Function GetBlankRect() As Rectangle
        Return mChip.GetBlankRect()
    End Function

    Public Function GetPuyoRect(ByVal puyo As Integer) As Rectangle
        Return mChip.GetPuyoRect(puyo)
    End Function

    Public Function GetNumberRect(ByVal no As Integer) As Rectangle
        Return mChip.GetNumberRect(no)
    End Function

    Public Function GetDirectionRect(ByVal dir As Integer) As Rectangle
        Return mChip.GetDirectionRect(dir)
    End Function

    Public Function GetEndFlagRect(ByVal endFlag As Integer) As Rectangle
        Return mChip.GetEndFlagRect(endFlag)
    End Function

    Public Function GetYokokuRect(ByVal yokokuIndex As Integer) As Rectangle
        Return mChip.GetYokokuRect(yokokuIndex)
    End Function

    Public Function GetFieldRect() As Rectangle
        Return mChip.GetFieldRect()
    End Function

    Public Function GetFieldOutRect() As Rectangle
        Return mChip.GetFieldOutRect()
    End Function

    Public Function GetArrowRect() As Rectangle
        Return mChip.GetArrowRect()
    End Function

    Public Function GetAsciiRect(ByVal s As String) As Rectangle
        Return mChip.GetAsciiRect(s)
    End Function

    Public Function GetMiniBlankRect() As Rectangle
        Return mChip.GetMiniBlankRect()
    End Function

    Public Function GetMiniPuyoRect(ByVal puyo As Integer) As Rectangle
        Return mChip.GetMiniPuyoRect(puyo)
    End Function

    Public Function GetMiniNumberRect(ByVal no As Integer) As Rectangle
        Return mChip.GetMiniNumberRect(no)
    End Function

    Public Function GetMiniDirectionRect(ByVal dir As Integer) As Rectangle
        Return mChip.GetMiniDirectionRect(dir)
    End Function

    Public Function GetMiniEndFlagRect(ByVal endFlag As Integer) As Rectangle
        Return mChip.GetMiniEndFlagRect(endFlag)
    End Function

    Public Function GetMiniFieldRect() As Rectangle
        Return mChip.GetMiniFieldRect()
    End Function

    Public Function GetMiniAsciiRect(ByVal s As String) As Rectangle
        Return mChip.GetMiniAsciiRect(s)
    End Function

End Class
