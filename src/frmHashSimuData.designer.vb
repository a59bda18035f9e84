<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHashSimuData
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnMake = New System.Windows.Forms.Button
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.lbl = New System.Windows.Forms.Label
        Me.ucOrder = New UCMiniOrder
        Me.ucField = New UCMiniField
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(259, 101)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(181, 101)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnMake
        '
        Me.btnMake.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMake.Location = New System.Drawing.Point(259, 58)
        Me.btnMake.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnMake.Name = "btnMake"
        Me.btnMake.Size = New System.Drawing.Size(75, 23)
        Me.btnMake.TabIndex = 1
        Me.btnMake.Text = "生成"
        Me.btnMake.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKeyword.Location = New System.Drawing.Point(182, 33)
        Me.txtKeyword.MaxLength = 50
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(152, 19)
        Me.txtKeyword.TabIndex = 0
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(182, 12)
        Me.lbl.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(155, 12)
        Me.lbl.TabIndex = 87
        Me.lbl.Text = "任意の文字を入力してください。"
        '
        'ucOrder
        '
        Me.ucOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucOrder.Bitmap = Nothing
        Me.ucOrder.Location = New System.Drawing.Point(82, 12)
        Me.ucOrder.MaximumSize = New System.Drawing.Size(94, 65535)
        Me.ucOrder.MinimumSize = New System.Drawing.Size(94, 0)
        Me.ucOrder.Name = "ucOrder"
        Me.ucOrder.RowHeight = 10
        Me.ucOrder.Size = New System.Drawing.Size(94, 112)
        Me.ucOrder.TabIndex = 86
        '
        'ucField
        '
        Me.ucField.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucField.Bitmap = Nothing
        Me.ucField.Location = New System.Drawing.Point(12, 12)
        Me.ucField.MaximumSize = New System.Drawing.Size(64, 112)
        Me.ucField.MinimumSize = New System.Drawing.Size(64, 112)
        Me.ucField.Name = "ucField"
        Me.ucField.Size = New System.Drawing.Size(64, 112)
        Me.ucField.TabIndex = 85
        '
        'frmHashSimuData
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(346, 136)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.btnMake)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.ucOrder)
        Me.Controls.Add(Me.ucField)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(362, 175)
        Me.Name = "frmHashSimuData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ハッシュ配ぷよの生成"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnMake As System.Windows.Forms.Button
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents ucOrder As UCMiniOrder
    Friend WithEvents ucField As UCMiniField
    Friend WithEvents lbl As System.Windows.Forms.Label
End Class
