''' <summary>
''' Dialog that shows the text passed to the constructor and, on OK, turns it into URLList with one
''' trimmed address per line. CRLF and lone CR are first turned into LF, and lines that are empty
''' after trimming are dropped, so blank lines and trailing newlines add nothing. The list is
''' cleared on each OK press, so it never keeps entries from an earlier press; Cancel leaves it
''' unchanged. Position and size are loaded from App.FormSettings.FormInputURL on Load, and a value
''' of zero or less counts as unset. They are saved back on FormClosed only when the window state is
''' Normal.
''' </summary>
Public Class frmInputURL

    Private mURLList As New List(Of String)

    Public ReadOnly Property URLList() As List(Of String)
        Get
            Return Me.mURLList
        End Get
    End Property

    Public Sub New(ByVal url As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.txtURL.Text = url
    End Sub

#Region "1. フォーム処理"

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadFormSetting()
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveFormSetting()
    End Sub

#End Region

#Region "2. OKボタン処理"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' 1行に1つのURL（空行は読み飛ばす）
        Me.mURLList.Clear()
        Dim text As String = Me.txtURL.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        For Each line As String In Split(text, vbLf)
            line = line.Trim()
            If line.Length > 0 Then Me.mURLList.Add(line)
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "3. キャンセルボタン処理"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "4. フォーム設定操作処理"

    Private Sub LoadFormSetting()
        With App.FormSettings.FormInputURL
            If (.Left > 0 AndAlso .Top > 0) Then
                Me.Location = .Location
            End If
            If (.Width > 0 AndAlso .Heigt > 0) Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With App.FormSettings.FormInputURL
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

#End Region

End Class
