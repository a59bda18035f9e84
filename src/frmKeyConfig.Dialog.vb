' Dialog for editing a CKeyConfig supplied by the caller. On load it restores its form settings
' and shows that object in the controls. OK writes the controls back into the same object and
' closes with DialogResult.OK only when DataSave returns True. Read and Write move settings
' between the controls and a file through a temporary CKeyConfig, and remember the chosen folder
' and extension in the form settings, which are saved when the dialog closes.
Partial Public Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the same instance passed to the constructor, so after OK the caller sees the edited
    ''' values in its own object.
    ''' </summary>
    Public ReadOnly Property KeyConfig() As CKeyConfig
        Get
            Return mKeyConfig
        End Get
    End Property

    Public Sub New(ByVal keyConfig As CKeyConfig)

        Me.InitializeComponent()
        ' Set before Load because the Read and Write buttons take their starting folder and
        ' extension from it.
        Me.mFormSettings = App.FormSettings.FormKeyConfig

        Me.mKeyConfig = keyConfig

    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadFormSetting()
        Me.DataView(Me.mKeyConfig)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When DataSave returns False the dialog stays open so the user can correct the input.
        If Me.DataSave(Me.mKeyConfig) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#Region "読込・書込"

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click

        Dim folderPath As String
        folderPath = Me.mFormSettings.FolderPath

        Using fileDialog As New OpenSettingsFileDialog(Me.Text, folderPath, ".dat")

            Select Case fileDialog.ShowDialog(Me)

                Case DialogResult.OK

                    Dim filePath As String
                    filePath = fileDialog.FileName

                    Try
                        ' A fresh object is loaded so a failed read leaves mKeyConfig untouched;
                        ' loaded values reach mKeyConfig only if OK is pressed afterwards.
                        Dim config As New CKeyConfig
                        config.LoadFile(filePath)
                        Me.DataView(config)
                        ' Folder and extension are remembered only after a successful load, so a
                        ' failed read keeps the previous location.
                        Me.mFormSettings.FolderPath = System.IO.Path.GetDirectoryName(filePath)
                        Me.mFormSettings.FileExt = System.IO.Path.GetExtension(filePath)
                    Catch ex As Exception
                        Dim msg As String
                        msg = String.Format("{1}{0}{0}ファイルを読み込めませんでした。", ControlChars.NewLine, filePath)
                        MessageBox.Show(msg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

            End Select
        End Using

    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Dim folderPath As String
        folderPath = Me.mFormSettings.FolderPath
        Dim caption As String
        caption = Me.Text
        Dim filePath As String
        ' The default file name is built from the window caption in the last used folder.
        filePath = folderPath & "\" & CCommon.GetSafeFileName(caption)

        Using fileDialog As New SaveSettingsFileDialog(Me.Text, filePath, Me.mFormSettings.FileExt)

            Select Case fileDialog.ShowDialog(Me)

                Case DialogResult.OK

                    filePath = fileDialog.FileName

                    Try
                        Dim config As New CKeyConfig
                        ' Control values go into a temporary object, so saving to a file does not
                        ' change mKeyConfig.
                        Me.DataSave(config)
                        config.SaveFile(filePath)
                        Me.mFormSettings.FolderPath = System.IO.Path.GetDirectoryName(filePath)
                        Me.mFormSettings.FileExt = System.IO.Path.GetExtension(filePath)
                    Catch ex As Exception
                        Dim msg As String
                        msg = String.Format("{1}{0}{0}ファイルを書き込めませんでした。", ControlChars.NewLine, filePath)
                        MessageBox.Show(msg, "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

            End Select
        End Using

    End Sub

#End Region

End Class
