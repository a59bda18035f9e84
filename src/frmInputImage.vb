' A dialog form that loads a picture and lets the user select and clip part of it in ucImage. The
' picture can come from the constructor, an open-file dialog, a Ctrl+V paste or a dropped file.
' Each selection change runs ImageRecognition. It turns the selected area into a CColorData block,
' shows that block with a grid overlay in picUse, and stores the recognized PuyoSet.CField as the
' StartField of mSimuData before redrawing ucField. The caller reads the result through SimuData
' once the dialog has closed. Window position and size are restored on Load and saved on close.
Imports System.IO

Public Class frmInputImage
    ''' <summary>
    ''' Created in the constructor and shared by ucField (through InitControl) and ImageRecognition,
    ''' which replaces its StartField.
    ''' </summary>
    Private mSimuData As PuyoSet.CSimuData
    Private mImageFilePath As String
    Private mImage As Image

    ''' <summary>
    ''' Returns the same object that recognition wrote into, whether the dialog ended with OK or
    ''' Cancel.
    ''' </summary>
    Public ReadOnly Property SimuData() As PuyoSet.CSimuData
        Get
            Return mSimuData
        End Get
    End Property

    ''' <summary>
    ''' The image is only stored here and opened in Form_Load, so any recognition it starts finds
    ''' ucField already initialized.
    ''' </summary>
    Public Sub New(ByVal img As Image, ByVal imageFilePath As String)
        mSimuData = New PuyoSet.CSimuData()

        InitializeComponent()

        mImage = img
        mImageFilePath = imageFilePath
    End Sub

    ''' <summary>
    ''' SetSimuData must run before OpenImage, because a Nothing image makes OpenImage call
    ''' ImageRecognition, which writes mSimuData and draws into ucField.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) _
                          Handles Me.Load
        'フォーム設定ロード
        LoadFormSetting()

        'シミュデータを設定
        SetSimuData(mSimuData)

        'イメージをオープン
        OpenImage(mImage)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                Handles Me.FormClosed
        'フォーム設定セーブ
        SaveFormSetting()
    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles btnOpenFile.Click
        Dim filePath As String = mImageFilePath
        'ファイルをオープンするときの既定のフォルダ
        Dim initialDirectory As String

        ' A Nothing path fails on .Length and an invalid path fails in GetFullPath; both fall back
        ' to the application folder, as does an empty or missing file.
        Try
            If filePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(filePath) Then
                initialDirectory = Path.GetDirectoryName(filePath)
            Else
                initialDirectory = My.Application.Info.DirectoryPath
            End If
            initialDirectory = Path.GetFullPath(initialDirectory)
        Catch ex As Exception
            initialDirectory = My.Application.Info.DirectoryPath
        End Try

        Using dlg As New OpenFileDialog()
            'ファイルダイアログを設定
            With dlg
                ' The filter has a single entry, so FilterIndex 1 selects it.
                .Filter = "画像ファイル|*.png;*.gif;*.bmp;*.jpg;*.jpeg;"
                .FilterIndex = 1
                .RestoreDirectory = True
                .FileName = ""
                .InitialDirectory = initialDirectory
                ' A cancelled dialog leaves mImageFilePath unchanged, so the next dialog starts in
                ' the same folder.
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    mImageFilePath = .FileName
                    OpenImageFile(mImageFilePath)
                End If
            End With
        End Using
    End Sub

    Private Sub btnClipping_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles btnClipping.Click
        ucImage.ClippingBitmap()
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles btnRestore.Click
        ucImage.RestoreBitmap()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnOK.Click
        'ダイアログＯＫ
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnCancel.Click
        'ダイアログキャンセル
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    'シミュデータを設定
    Private Sub SetSimuData(ByVal simuData As PuyoSet.CSimuData)
        With ucField
            .Bitmap = App.Config.Skin.ImageBitmap16
            .InitControl(simuData)
            .Draw()
        End With
    End Sub

    Private Sub OpenImageFile(ByVal filePath As String)
        'イメージをオープン
        Try
            ' A Bitmap opened from a file holds the file while alive; the Using disposes it right
            ' after it is handed to ucImage.Bitmap.
            Using tmp As New Bitmap(filePath)
                ucImage.Bitmap = tmp
            End Using
        Catch ex As Exception
            ' On a missing or unreadable file the error text is shown and ucImage keeps its
            ' current picture.
            MessageBox.Show(ex.Message, "失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub OpenImage(ByVal img As Image)
        If img IsNot Nothing Then
            'イメージをオープン
            Try
                ' Copying into a new Bitmap keeps ucImage separate from the caller's img, such as
                ' a clipboard image.
                ucImage.Bitmap = New Bitmap(img)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            '画像をクリアして画像認識
            ucImage.Bitmap = Nothing
            ' Run directly here so picUse, mSimuData and ucField follow the cleared picture.
            ImageRecognition()
        End If
    End Sub

    ''' <summary>
    ''' Asks ucImage for the selected area as colour data with Size 128x224 and Padding 16, shows it
    ''' in picUse, then builds a field from the same data.
    ''' </summary>
    Private Sub ImageRecognition()
        'ビットマップブロック取得
        Dim colData As CColorData = ucImage.GetSelectedColorData(New Size(128, 224), New Padding(16))

        'ビットマッブ設定
        With picUse
            ' The old image is disposed only after the new one is assigned, so picUse is never
            ' left holding a disposed image.
            Dim b As Image = .Image
            .Image = GetUseBitmap(colData)

            If b IsNot Nothing Then
                b.Dispose()
            End If
        End With

        'フィールド認識
        Dim rec As New CFieldRecognition()
        With rec
            ' The new field becomes the start field, MoveFirst goes back to it, and DrawAll(True)
            ' repaints ucField from it.
            Dim fld As PuyoSet.CField = .CreateField(colData)
            Me.mSimuData.StartField = fld
            Me.mSimuData.MoveFirst()
            Me.ucField.DrawAll(True)
        End With
    End Sub

    ''' <summary>
    ''' Draws a translucent grey 16-pixel grid and a framed outline onto the colour-data bitmap,
    ''' over the area x=15..112, y=15..208.
    ''' </summary>
    Private Function GetUseBitmap(ByVal colorData As CColorData) As Bitmap
        Dim bmp As Bitmap = colorData.ToBitmap()

        Using g As Graphics = Graphics.FromImage(bmp)
            Dim w As Integer
            Dim h As Integer
            Dim x As Integer = 15
            Dim y As Integer = 15
            w = 97
            h = 193

            Using p As New Pen(Color.FromArgb(128, 128, 128, 128))
                '垂直線
                For c As Integer = 2 To 6
                    ' For c=2..6 the line pairs fall at x=31/32, 47/48, 63/64, 79/80 and 95/96,
                    ' which splits the 97-pixel width into six 16-pixel columns.
                    g.DrawLine(p, c * 16 - 1, y, c * 16 - 1, y + h)
                    g.DrawLine(p, c * 16, y, c * 16, y + h)
                Next c

                '水品線
                For r As Integer = 2 To 12
                    ' For r=2..12 the pairs fall at y=31/32 through 191/192, eleven boundaries
                    ' giving twelve rows.
                    g.DrawLine(p, x, r * 16 - 1, x + w, r * 16 - 1)
                    g.DrawLine(p, x, r * 16, x + w, r * 16)
                Next r

                'マス目点線
                Dim linePen As Pen
                ' The i values -1, 0 and 1 draw black (14,14,99,195), white (15,15,97,193) and
                ' black (16,16,95,191), so the white frame is edged in black on both sides.
                For i As Integer = -1 To 1
                    If i = 0 Then
                        linePen = Pens.White
                    Else
                        linePen = Pens.Black
                    End If
                    g.DrawRectangle(linePen, New Rectangle(x + i, y + i, w - i * 2, h - i * 2))
                Next i
            End Using
        End Using

        Return bmp
    End Function

    Private Sub ucImage_BitmapChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles ucImage.BitmapChanged
        ChangeButtonStatus()
    End Sub

    Private Sub ucImage_BitmapClipped(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles ucImage.BitmapClipped
        ChangeButtonStatus()
    End Sub

    Private Sub ucImage_BitmapRestored(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) Handles ucImage.BitmapRestored
        ChangeButtonStatus()
    End Sub

    Private Sub ucImage_SelectionChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) Handles ucImage.SelectionChanged
        ' A selection change is the trigger that re-runs recognition on the new area.
        ChangeButtonStatus()
        ImageRecognition()
    End Sub

    Private Sub ChangeButtonStatus()
        ' Clipping needs both a picture and a selection; restoring is offered only after a clip.
        btnClipping.Enabled = (ucImage.Bitmap IsNot Nothing) AndAlso ucImage.IsSelected()
        btnRestore.Enabled = ucImage.IsClipped()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, _
                           ByVal e As System.Windows.Forms.KeyEventArgs) _
                           Handles Me.KeyDown
        ' Only an image on the clipboard is used; other clipboard content is ignored.
        If e.Control AndAlso e.KeyCode = Keys.V Then
            'クリップボードにイメージがあればオープン
            Dim img As Image = Clipboard.GetImage()
            If img IsNot Nothing Then
                OpenImage(img)
            End If
        End If
    End Sub

    Private Sub Me_DragEnter(ByVal sender As Object, _
                             ByVal e As System.Windows.Forms.DragEventArgs) _
                             Handles Me.DragEnter, ucImage.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then
            '何も返ってきていない時は、対象外の形式と判断する
            Exit Sub
        End If

        '【獲得したファイルパス情報を調べる】
        Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' With several files dropped, only the first is checked and opened.
        Dim filePath As String = data(0)

        If CCommon.CheckImageFileExt(filePath) Then
            ' Copy is preferred over Link, and if the source allows neither, None shows the
            ' no-drop cursor.
            If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                '戻り値のエフェクト指定でマウスカーソルの変化を行う
                e.Effect = DragDropEffects.Copy
            ElseIf (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
                '戻り値のエフェクト指定でマウスカーソルの変化を行う
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub Me_DragDrop(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.DragEventArgs) _
                            Handles Me.DragDrop, ucImage.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then
            '何も返ってきていない時は、対象外の形式と判断する
            Exit Sub
        End If

        '【獲得したファイルパス情報を調べる】
        Dim data() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim filePath As String = data(0)

        ' The same extension check as DragEnter, so a drop of any other file does nothing.
        If CCommon.CheckImageFileExt(filePath) Then
            'オープン
            OpenImageFile(filePath)
        End If
    End Sub

    Private Sub LoadFormSetting()
        'フォーム設定
        With App.FormSettings.FormInputImage
            ' A saved Left or Top of zero or less keeps the default position; a position at
            ' exactly 0 is not restored.
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        'フォーム設定保存
        With App.FormSettings.FormInputImage
            ' Saving only in the Normal state keeps maximized or minimized bounds out of the
            ' settings.
            If Me.WindowState = FormWindowState.Normal Then
                .Location = Me.Location
                .Size = Me.Size
            End If
        End With
    End Sub

End Class
