<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNazoSettings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblN = New System.Windows.Forms.Label
        Me.lblC = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cboNumber = New CustomComboBox
        Me.cboColor = New CustomComboBox
        Me.cboJyouken = New CustomComboBox
        Me.SuspendLayout()
        '
        'lblN
        '
        Me.lblN.Location = New System.Drawing.Point(128, 66)
        Me.lblN.Name = "lblN"
        Me.lblN.Size = New System.Drawing.Size(31, 20)
        Me.lblN.TabIndex = 12
        Me.lblN.Text = "n ="
        Me.lblN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC
        '
        Me.lblC.Location = New System.Drawing.Point(10, 66)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(29, 20)
        Me.lblC.TabIndex = 10
        Me.lblC.Text = "c ="
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(98, 16)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "なぞぷよ条件"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(167, 92)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(89, 92)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboNumber
        '
        Me.cboNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNumber.FormattingEnabled = True
        Me.cboNumber.Location = New System.Drawing.Point(162, 66)
        Me.cboNumber.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboNumber.MaxDropDownItems = 16
        Me.cboNumber.Name = "cboNumber"
        Me.cboNumber.Size = New System.Drawing.Size(80, 20)
        Me.cboNumber.TabIndex = 2
        '
        'cboColor
        '
        Me.cboColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColor.FormattingEnabled = True
        Me.cboColor.Location = New System.Drawing.Point(42, 66)
        Me.cboColor.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboColor.MaxDropDownItems = 16
        Me.cboColor.Name = "cboColor"
        Me.cboColor.Size = New System.Drawing.Size(80, 20)
        Me.cboColor.TabIndex = 1
        '
        'cboJyouken
        '
        Me.cboJyouken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboJyouken.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJyouken.FormattingEnabled = True
        Me.cboJyouken.Location = New System.Drawing.Point(12, 40)
        Me.cboJyouken.MaxDropDownItems = 16
        Me.cboJyouken.Name = "cboJyouken"
        Me.cboJyouken.Size = New System.Drawing.Size(230, 20)
        Me.cboJyouken.TabIndex = 0
        '
        'frmNazoSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(254, 127)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblN)
        Me.Controls.Add(Me.cboNumber)
        Me.Controls.Add(Me.lblC)
        Me.Controls.Add(Me.cboColor)
        Me.Controls.Add(Me.cboJyouken)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(270, 166)
        Me.Name = "frmNazoSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "クリア条件設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblN As System.Windows.Forms.Label
    Friend WithEvents cboNumber As CustomComboBox
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents cboColor As CustomComboBox
    Friend WithEvents cboJyouken As CustomComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
