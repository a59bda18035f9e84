' Builds a URL from simulator data for one site chosen from a configured list, shows it in a text
' box, and lets the user copy it or open it. The constructor takes the site list from the app
' config and the form's saved settings. Load restores the position, size and last chosen site, and
' FormClosed writes them back. Picking a site, or editing it in the settings dialog, rebuilds the
' URL from the simulator data.
Option Strict On
Option Explicit On
Imports System.Windows.Forms


Public Class frmOutputURL

    Private mFormSettings As CFormSettings.CFormFile
    Private mSimuData As CSimuData
    Private mText As String
    Private mFilePath As String
    Private mList As List(Of CPuyoSimuSite)

    Public Sub New(ByVal simuData As CSimuData, ByVal text As String, ByVal filePath As String)
        InitializeComponent()

        mFormSettings = App.FormSettings.FormOutputURL
        mSimuData = simuData
        mText = text
        mFilePath = filePath

        With App.Config.Site

            ' Adding a default site when the list is empty gives the combo box at least one item
            ' for the index lookups below.
            If .SiteList.Count = 0 Then
                .SiteList.Add(New CPuyoSimuSite)
            End If

            mList = .SiteList

        End With

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        LoadFormSetting()
        InitControls()

    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        SaveFormSetting()

    End Sub

    Private Sub InitControls()

        With cboSelect

            Dim i As Integer
            Dim n As Integer

            .Items.Clear()

            n = mList.Count

            For i = 0 To n - 1
                .Items.Add(mList(i).Title)
            Next

            ' The saved index is clamped to the last item, so a saved 4 with three sites selects
            ' 2. Setting it after Clear raises SelectedIndexChanged, which fills in the URL.
            .SelectedIndex = Math.Min(mFormSettings.SelectedIndex, .Items.Count - 1)

        End With

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()

    End Sub

    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettings.Click

        Dim index As Integer = cboSelect.SelectedIndex()

        ' The selected site is edited in a separate dialog. On OK, the returned site replaces the
        ' list entry and the combo title, and the URL is recomputed.
        Using f As New frmOutputURLSettings(mList(index))
            Dim res As Windows.Forms.DialogResult

            res = f.ShowDialog(Me)

            If res = Windows.Forms.DialogResult.OK Then
                Dim ps As CPuyoSimuSite = f.PuyoSimuSite
                mList(index) = ps
                cboSelect.Items(index) = ps.Title
                UpdateURL()
            End If
        End Using

    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopy.Click
        ' Focusing and selecting the text shows the user what was copied to the clipboard.
        txtURL.Focus()
        txtURL.SelectAll()
        Clipboard.SetText(txtURL.Text)
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click

        Try
            ' If starting the browser fails, the exception message is shown in an error box.
            CWeb.StartWeb(txtURL.Text, True)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub UpdateURL()

        Dim ps As CPuyoSimuSite = mList(cboSelect.SelectedIndex())

        txtURL.Text = ps.GetURL(mSimuData)

    End Sub


    Private Sub cboSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSelect.SelectedIndexChanged

        UpdateURL()

    End Sub

    Private Sub LoadFormSetting()

        With mFormSettings

            ' Zero or negative stored values count as unset, so the designer's default position or
            ' size is kept.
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

            ' Bounds are saved only in the Normal state, so a minimized or maximized window does
            ' not overwrite the size that gets restored.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select

            .SelectedIndex = cboSelect.SelectedIndex()

        End With

    End Sub

End Class
