''' <summary>
''' A dialog that renders the simulation data as a preview image in one of several layouts chosen
''' from a combo box, then copies that image to the clipboard or saves it as PNG, GIF, BMP or JPEG.
''' The constructor builds one chip source and shares it between a field renderer and an order
''' renderer. Each change of the combo selection replaces the bitmap in mBitmap, which the copy and
''' save handlers read. Load restores the window placement and the last selected layout; setting
''' that index raises the selection event that draws the first preview. A successful save records
''' the folder, extension and layout, and closing the form writes back placement and layout.
''' </summary>
Public Class frmOutputImage
    Dim mFormSettings As CFormSettings.CFormFile
    Dim mSimuData As PuyoSet.CSimuData
    Dim mText As String
    Dim mFilePath As String
    Dim mBitmap As Bitmap
    Dim mChip As CChip
    Dim mOutputImageField As COutputImageField
    Dim mOutputImageOrder As COutputImageOrder

    Public Sub New(ByVal simuData As PuyoSet.CSimuData, ByVal text As String, ByVal filePath As String)
        Me.InitializeComponent()
        mFormSettings = App.FormSettings.FormOutputImage
        mSimuData = simuData
        mText = text
        mFilePath = filePath

        ' Both renderers draw from this one chip source, built from the skin's bitmap.
        mChip = New CChip(App.Config.Skin.ImageBitmap16)
        mOutputImageField = New COutputImageField(mChip, mSimuData, App.Config.Puyo.PlayerNo)
        mOutputImageOrder = New COutputImageOrder(mChip, mSimuData)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadFormSetting()
        Me.InitControls()
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.SaveFormSetting()
    End Sub

    Private Sub InitControls()
        With cboSelect
            ' Clamps the stored index to the last item; a stored 9 with 8 items selects 7.
            .SelectedIndex = Math.Min(mFormSettings.SelectedIndex, .Items.Count - 1)
        End With
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim folderPath As String = mFormSettings.FolderPath
        Dim filePath As String = mFilePath
        If filePath.Length = 0 Then
            filePath = String.Format("{0}\{1}", folderPath, CCommon.GetSafeFileName(mText))
        End If
        Using saveDialog As New SaveFileDialog
            With saveDialog
                .Filter = "PNG|*.png|GIF|*.gif|BMP|*.bmp|JPEG|*.jpg"
                ' Preselects the filter for the last used extension; an empty or unknown extension
                ' falls back to PNG.
                Select Case mFormSettings.FileExt.ToLower
                    Case ".gif"
                        .FilterIndex = 2
                    Case ".bmp"
                        .FilterIndex = 3
                    Case ".jpg"
                        .FilterIndex = 4
                    Case Else
                        .FilterIndex = 1
                End Select
                .RestoreDirectory = True
                .InitialDirectory = IO.Path.GetDirectoryName(filePath)
                .FileName = IO.Path.GetFileNameWithoutExtension(filePath)

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    filePath = .FileName
                    Try
                        ' The chosen name's extension, not the filter index, decides the format.
                        ' "a.JPG" becomes ".jpg", while a name with no or another extension is
                        ' written as PNG data.
                        Dim fileExt As String = IO.Path.GetExtension(filePath).ToLower
                        ' Only PNG keeps transparency; every other format is flattened onto white.
                        ' The copy is disposed by Using, so mBitmap stays valid for the preview.
                        Dim bmp As System.Drawing.Bitmap = GetSaveBitmap(mBitmap, fileExt = ".png")
                        Using bmp
                            Select Case fileExt
                                Case ".gif"
                                    bmp.Save(filePath, System.Drawing.Imaging.ImageFormat.Gif)
                                Case ".bmp"
                                    bmp.Save(filePath, System.Drawing.Imaging.ImageFormat.Bmp)
                                Case ".jpg"
                                    bmp.Save(filePath, System.Drawing.Imaging.ImageFormat.Jpeg)
                                Case Else
                                    bmp.Save(filePath, System.Drawing.Imaging.ImageFormat.Png)
                            End Select
                        End Using
                        ' Settings change only after the file is written. On an exception the
                        ' error box shows and the dialog stays open for another try.
                        mFormSettings.FolderPath = IO.Path.GetDirectoryName(filePath)
                        mFormSettings.FileExt = fileExt
                        mFormSettings.SelectedIndex = cboSelect.SelectedIndex
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Catch ex As Exception
                        Dim text As String = String.Format("{1}{0}{0}ファイルが保存できませんでした。", vbCrLf, filePath)
                        MessageBox.Show(text, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If mBitmap IsNot Nothing Then
            Clipboard.SetImage(mBitmap)
        End If
    End Sub

    ''' <summary>
    ''' Returns a new bitmap of the same size. Clearing to white before drawing turns transparent
    ''' source pixels white; skipping the clear leaves them transparent.
    ''' </summary>
    Private Function GetSaveBitmap(ByVal srcBmp As Bitmap, ByVal transFlag As Boolean) As Bitmap
        Dim saveBmp As New Bitmap(srcBmp.Width, srcBmp.Height)
        Using g As Graphics = Graphics.FromImage(saveBmp)
            If Not transFlag Then
                g.Clear(Color.White)
            End If
            g.DrawImage(srcBmp, 0, 0)
        End Using
        Return saveBmp
    End Function

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSelect.SelectedIndexChanged
        ' The old bitmap is disposed only after the picture box points at the new one, so the box
        ' never shows a disposed image. The identity check keeps a renderer-returned same object
        ' alive.
        Dim oldBitmap As Bitmap = mBitmap
        ' Index 0 and any index not listed take the Else branch. Cases 1 to 3 pass False as the
        ' first argument, and cases 4 to 7 pass True.
        Select Case cboSelect.SelectedIndex
            Case 1
                mBitmap = mOutputImageField.MakeBitmap(False, -1, 1)
            Case 2
                mBitmap = mOutputImageField.MakeBitmap(False, -1, -1)
            Case 3
                mBitmap = mOutputImageOrder.MakeBitmap(False)
            Case 4
                mBitmap = mOutputImageField.MakeBitmap(True, 1, 0)
            Case 5
                mBitmap = mOutputImageField.MakeBitmap(True, -1, 0)
            Case 6
                mBitmap = mOutputImageField.MakeBitmap(True, -1, -1)
            Case 7
                mBitmap = mOutputImageOrder.MakeBitmap(True)
            Case Else
                mBitmap = mOutputImageField.MakeBitmap(False, 4, 1)
        End Select
        pic.Image = Me.mBitmap
        If oldBitmap IsNot Nothing AndAlso oldBitmap IsNot mBitmap Then oldBitmap.Dispose()
        ' The picture box is resized to the bitmap at its actual size.
        pic.Size = mBitmap.Size
    End Sub

    Private Sub cmiCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmiCopy.Click
        If mBitmap IsNot Nothing Then
            Clipboard.SetImage(mBitmap)
        End If
    End Sub

    Private Sub LoadFormSetting()
        With Me.mFormSettings
            ' A position is restored only when both coordinates are positive. Zero marks an unset
            ' value, so a window saved exactly at the screen edge also opens at the default place.
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub
    Private Sub SaveFormSetting()
        With Me.mFormSettings
            ' Bounds are stored only in the Normal state, so minimized or maximized bounds never
            ' overwrite them; the layout index is saved in every state.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
            .SelectedIndex = cboSelect.SelectedIndex
        End With
    End Sub
End Class
