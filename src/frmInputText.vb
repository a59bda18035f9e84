''' <summary>
''' Dialog that shows the pasted text passed to the constructor and, on OK, turns it into a
''' CSimuData with CInputText.CreateSimuData; callers read the result from SimuData. SimuData is set
''' only by OK, so it stays Nothing after Cancel, and callers should read it only when DialogResult
''' is OK. The window's position and size come from App.FormSettings.FormInputText on Load and are
''' written back on FormClosed. A stored left, top, width or height of zero or less is treated as
''' unset and leaves the designer default. Bounds are saved only in the Normal window state, so
''' maximized or minimized bounds never replace the stored ones.
''' </summary>
Public Class frmInputText

    Private mSimuData As CSimuData

    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return Me.mSimuData
        End Get
    End Property

    Public Sub New(ByVal text As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.txtText.Text = text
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
        Me.mSimuData = CInputText.CreateSimuData(Me.txtText.Text)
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
        With App.FormSettings.FormInputText
            If (.Left > 0 AndAlso .Top > 0) Then
                Me.Location = .Location
            End If
            If (.Width > 0 AndAlso .Heigt > 0) Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With App.FormSettings.FormInputText
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

#End Region

End Class
