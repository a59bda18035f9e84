''' <summary>
''' A modal folder picker that opens at a given path and returns the user's choice through
''' FolderPath. On load it restores the saved window bounds, then points the drive list and folder
''' list at the starting path. Changing the drive re-points the folder list. OK copies the folder
''' list's current path into FolderPath and closes with DialogResult.OK, while Cancel leaves the
''' starting path unchanged. The window bounds are written back to the shared form settings when the
''' form closes.
''' </summary>
Public Class frmSelectFolder

    Private mFormSettings As CFormSettings.CForm
    Private mFolderPath As String

    Public ReadOnly Property FolderPath() As String
        Get
            Return mFolderPath
        End Get
    End Property

    Public Sub New(ByVal folderPath As String)
        InitializeComponent()
        mFormSettings = App.FormSettings.FormSelectFolder
        mFolderPath = folderPath
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadFormSetting()
        ' GetPathRoot reduces a path such as "C:\Data\Logs" to "C:\", the form the drive list
        ' takes as its Drive value.
        driveList.Drive = IO.Path.GetPathRoot(mFolderPath)
        folderList.Path = mFolderPath
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        mFolderPath = folderList.Path
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub driveList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles driveList.SelectedIndexChanged
        Try
            folderList.Path = driveList.Drive
        Catch ex As IO.IOException
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' If the new drive can't be read, the drive list is reset to the root of the folder
            ' list's current path so both controls agree again.
            driveList.Drive = IO.Path.GetPathRoot(folderList.Path)
        End Try
    End Sub

    Private Sub folderList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles folderList.SelectedIndexChanged

    End Sub

    Private Sub LoadFormSetting()
        With mFormSettings
            ' A zero or negative stored value counts as nothing saved, so the designer's default
            ' position or size stays.
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With mFormSettings
            ' Only a normal window's bounds are stored, so closing while minimized or maximized
            ' keeps the earlier saved bounds.
            Select Case Me.WindowState()
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

End Class
