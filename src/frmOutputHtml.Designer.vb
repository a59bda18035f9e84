<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutputHtml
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtHtml = New System.Windows.Forms.TextBox()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.cboSelect = New CustomComboBox()
        Me.cmenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmiCopy
        '
        Me.cmiCopy.Name = "cmiCopy"
        Me.cmiCopy.Size = New System.Drawing.Size(187, 22)
        Me.cmiCopy.Text = "クリップボードにコピー(&C)"
        '
        'cmenu
        '
        Me.cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiCopy})
        Me.cmenu.Name = "cmenu"
        Me.cmenu.Size = New System.Drawing.Size(188, 26)
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(291, 324)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(213, 324)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.TabStop = False
        Me.btnSave.Text = "保存..."
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtHtml
        '
        Me.txtHtml.AcceptsReturn = True
        Me.txtHtml.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHtml.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHtml.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtHtml.Location = New System.Drawing.Point(12, 38)
        Me.txtHtml.MaxLength = 0
        Me.txtHtml.Multiline = True
        Me.txtHtml.Name = "txtHtml"
        Me.txtHtml.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHtml.Size = New System.Drawing.Size(354, 280)
        Me.txtHtml.TabIndex = 1
        Me.txtHtml.TabStop = False
        Me.txtHtml.WordWrap = False
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Location = New System.Drawing.Point(12, 324)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSettings.TabIndex = 2
        Me.btnSettings.TabStop = False
        Me.btnSettings.Text = "設定..."
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.Location = New System.Drawing.Point(90, 324)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(120, 23)
        Me.btnCopy.TabIndex = 3
        Me.btnCopy.TabStop = False
        Me.btnCopy.Text = "クリップボードにコピー"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'cboSelect
        '
        Me.cboSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelect.FormattingEnabled = True
        Me.cboSelect.Items.AddRange(New Object() {"ぷよ図(NEXTあり)", "ぷよ図(NEXTなし)", "小さいぷよ図(NEXTあり)", "小さいぷよ図(NEXTなし)"})
        Me.cboSelect.Location = New System.Drawing.Point(12, 12)
        Me.cboSelect.Name = "cboSelect"
        Me.cboSelect.Size = New System.Drawing.Size(354, 20)
        Me.cboSelect.TabIndex = 0
        Me.cboSelect.TabStop = False
        '
        'frmOutputHtml
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 359)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.txtHtml)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.cboSelect)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(394, 180)
        Me.Name = "frmOutputHtml"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "HTML出力"
        Me.cmenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboSelect As CustomComboBox
    Friend WithEvents cmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtHtml As System.Windows.Forms.TextBox
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
End Class
