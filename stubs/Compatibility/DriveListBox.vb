' 代用品: VB6 互換の DriveListBox (Microsoft.VisualBasic.Compatibility.VB6) の代わりに、
' frmSelectFolder が使う分だけを ComboBox で作ったもの。
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' このマシンのドライブ（ルート）の一覧
    ''' </summary>
    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            For Each drive As DriveInfo In DriveInfo.GetDrives()
                Items.Add(drive.Name)
            Next
        End Sub

        Public Property Drive() As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal value As String)
                Dim i As Integer = Items.IndexOf(value)
                ' An unknown name is added as a new item here, whereas the VB6 DriveListBox raises
                ' an error.
                If i < 0 Then i = Items.Add(value)
                SelectedIndex = i
            End Set
        End Property

    End Class

End Namespace
