Public Class frmAboutBox

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = String.Format("{0} のバージョン情報", App.Title)
        Me.lblTitle.Text = App.Title
        Me.lblVersion.Text = String.Format("バージョン {0}", App.Version)
        Me.lblCopyright.Text = My.Application.Info.Copyright
        Me.lblCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
