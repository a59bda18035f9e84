' A dialog edits one site object passed to the constructor, covering its title, base and sub URLs,
' data type and delimiter. On load it restores the saved window bounds and copies the site's
' fields into the controls. OK copies the controls back into that same object and closes, while
' Cancel leaves it untouched. Read and Write move the controls to and from a file through a
' separate site object, remembering the last folder and extension in the shared form settings. The
' Open buttons join the base URL with one sub URL and launch the result.
Imports System.IO
Imports System.Windows.Forms

Public Class frmOutputURLSettings
    Private mFormSettings As CFormSettings.CFormFile
    Private mPuyoSimuSite As CPuyoSimuSite

    Public Sub New(ByVal site As CPuyoSimuSite)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Holds the app-wide settings for this form. The window bounds, last folder and file
        ' extension are read from and written to it.
        mFormSettings = App.FormSettings.FormOutputURLSettings
        mPuyoSimuSite = site
    End Sub

    Public ReadOnly Property PuyoSimuSite() As CPuyoSimuSite
        Get
            Return mPuyoSimuSite
        End Get
    End Property
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.LoadFormSetting()
        Me.DataView(mPuyoSimuSite)
    End Sub

    Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saving here rather than in the button handlers records the window bounds however the
        ' form is closed, including from the title bar.
        Me.SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' DataSave always returns True in the shown code, so OK always closes the form with the
        ' edited values written into mPuyoSimuSite.
        If Me.DataSave(mPuyoSimuSite) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '*******************************************************************************
    '                           基本的なメニュー
    '*******************************************************************************
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim folderPath As String = mFormSettings.FolderPath
        ' Opens in the last used folder, with ".dat" passed as the default extension.
        Using dlg As New OpenSettingsFileDialog(Me.Text, folderPath, ".dat")
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Dim filePath As String = dlg.FileName
                Try
                    ' Loads into a fresh object and only fills the controls, so mPuyoSimuSite
                    ' changes only if the user then presses OK.
                    Dim site As CPuyoSimuSite = New CPuyoSimuSite()
                    site.LoadFile(filePath)
                    Me.DataView(site)
                    ' An exception in LoadFile jumps to the Catch block, so the folder and
                    ' extension are remembered only after a successful read.
                    mFormSettings.FolderPath = Path.GetDirectoryName(filePath)
                    mFormSettings.FileExt = Path.GetExtension(filePath)
                Catch ex As Exception
                    Dim string1 As String = "{1}{0}{0}ファイルを読み込めませんでした。"
                    ' {1} is the path and {0} a line break used twice, which leaves a blank line
                    ' between the path and the message.
                    Dim message As String = String.Format(string1, vbCrLf, filePath)
                    MessageBox.Show(message, "読込エラー",
                                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim folderPath As String = mFormSettings.FolderPath
        ' Dots become underscores so the title is not read as an extension, e.g. "GTR.v2" becomes
        ' "GTR_v2". An empty title falls back to the form caption.
        Dim fileTitle As String = txtTitle.Text.Replace(".", "_")
        If fileTitle.Length = 0 Then fileTitle = Me.Text
        Dim filePath As String = String.Format("{0}\{1}", folderPath, CCommon.GetSafeFileName(fileTitle))
        Using dlg As New SaveSettingsFileDialog(Me.Text, filePath, mFormSettings.FileExt)
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                filePath = dlg.FileName
                Try
                    Dim site As New CPuyoSimuSite
                    ' Copying the controls into a new object means writing a file never alters
                    ' mPuyoSimuSite.
                    Me.DataSave(site)
                    site.SaveFile(filePath)
                    mFormSettings.FolderPath = Path.GetDirectoryName(filePath)
                    mFormSettings.FileExt = Path.GetExtension(filePath)
                Catch ex As Exception
                    Dim string1 As String = "{1}{0}{0}ファイルを書き込めませんでした。"
                    Dim message As String = String.Format(string1, vbCrLf, filePath)
                    MessageBox.Show(message, "書込エラー",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    Private Sub btnOpenURL_Click(sender As Object, e As EventArgs) Handles btnOpenURL.Click
        ' An empty sub URL asks MakeURL for the base address alone.
        Call Me.OpenURL(Me.txtURL.Text, "")
    End Sub

    Private Sub btnOpenEdit_Click(sender As Object, e As EventArgs) Handles btnOpenEdit.Click
        Call Me.OpenURL(Me.txtURL.Text, Me.txtEditURL.Text)
    End Sub

    Private Sub btnOpenSimu_Click(sender As Object, e As EventArgs) Handles btnOpenSimu.Click
        Call Me.OpenURL(Me.txtURL.Text, Me.txtSimuURL.Text)
    End Sub

    Private Sub btnOpenView_Click(sender As Object, e As EventArgs) Handles btnOpenView.Click
        Call Me.OpenURL(Me.txtURL.Text, Me.txtViewURL.Text)
    End Sub

    Private Sub btnOpenNazo_Click(sender As Object, e As EventArgs) Handles btnOpenNazo.Click
        Call Me.OpenURL(Me.txtURL.Text, Me.txtNazoURL.Text)
    End Sub

    Private Sub OpenURL(baseURL As String, subURL As String)
        Dim url As String = CPuyoSimuSite.MakeURL(baseURL, subURL)
        ' A launch failure is shown to the user with the exception's own message instead of
        ' propagating out of the click handler.
        Try
            CWeb.StartWeb(url, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー",
                 MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function DataView(ByVal settings As CPuyoSimuSite) As Boolean
        With settings
            Me.txtTitle.Text = .Title
            Me.txtURL.Text = .URL
            Me.txtEditURL.Text = .EditURL
            Me.txtSimuURL.Text = .SimuURL
            Me.txtViewURL.Text = .ViewURL
            Me.txtNazoURL.Text = .NazoURL

            Try
                ' The combo index doubles as the EDataType value, so the combo items must stay in
                ' the enum's order. A value outside the item range makes SelectedIndex throw, and
                ' the first item is selected instead.
                Me.cboDataType.SelectedIndex = CType(.DataType, Integer)
            Catch ex As Exception
                Me.cboDataType.SelectedIndex = 0
            End Try

            Me.txtDelimiter.Text = .Delimiter
        End With
        Return True
    End Function

    Private Function DataSave(ByVal settings As CPuyoSimuSite) As Boolean
        With settings
            .Title = Me.txtTitle.Text
            .URL = Me.txtURL.Text
            .EditURL = Me.txtEditURL.Text
            .SimuURL = Me.txtSimuURL.Text
            .ViewURL = Me.txtViewURL.Text
            .NazoURL = Me.txtNazoURL.Text
            Try
                ' This is the reverse of the mapping in DataView, index to enum.
                .DataType = CType(Me.cboDataType.SelectedIndex, CPuyoSimuSite.EDataType)
            Catch ex As Exception
                .DataType = CPuyoSimuSite.EDataType.NoData
            End Try
            .Delimiter = Me.txtDelimiter.Text
        End With
        Return True
    End Function
    '*******************************************************************************
    '               フォームの位置と大きさを復元・保存
    '*******************************************************************************
    Private Sub LoadFormSetting()
        With mFormSettings
            ' Both coordinates must be positive, so a saved position of (0, 120) or one on a
            ' monitor left of the primary is ignored and the default placement is kept.
            If 0 < .Left AndAlso 0 < .Top Then
                Me.Location = .Location
            End If

            ' Zero or negative saved sizes, such as from settings never stored, leave the designer
            ' size in place.
            If 0 < .Width AndAlso 0 < .Heigt Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With mFormSettings
            Dim wndState As System.Windows.Forms.FormWindowState = Me.WindowState
            '通常(Normal)のときだけ保存する
            If wndState = System.Windows.Forms.FormWindowState.Normal Then
                .Location = Me.Location
                .Size = Me.Size
            End If
        End With
    End Sub

End Class
