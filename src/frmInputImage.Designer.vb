<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputImage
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.picUse = New System.Windows.Forms.PictureBox
        Me.btnClipping = New System.Windows.Forms.Button
        Me.btnRestore = New System.Windows.Forms.Button
        Me.pnl = New System.Windows.Forms.Panel
        Me.ucField = New UCField
        Me.btnOpenFile = New System.Windows.Forms.Button
        Me.ucImage = New UCSelectImage
        CType(Me.picUse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(537, 476)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(459, 476)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 34
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'picUse
        '
        Me.picUse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picUse.Location = New System.Drawing.Point(0, 0)
        Me.picUse.Margin = New System.Windows.Forms.Padding(0)
        Me.picUse.Name = "picUse"
        Me.picUse.Size = New System.Drawing.Size(128, 224)
        Me.picUse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picUse.TabIndex = 38
        Me.picUse.TabStop = False
        '
        'btnClipping
        '
        Me.btnClipping.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClipping.Location = New System.Drawing.Point(105, 476)
        Me.btnClipping.Name = "btnClipping"
        Me.btnClipping.Size = New System.Drawing.Size(75, 23)
        Me.btnClipping.TabIndex = 106
        Me.btnClipping.TabStop = False
        Me.btnClipping.Text = "切り抜き"
        Me.btnClipping.UseVisualStyleBackColor = True
        '
        'btnRestore
        '
        Me.btnRestore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRestore.Location = New System.Drawing.Point(183, 476)
        Me.btnRestore.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(75, 23)
        Me.btnRestore.TabIndex = 107
        Me.btnRestore.TabStop = False
        Me.btnRestore.Text = "元に戻す"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'pnl
        '
        Me.pnl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl.Controls.Add(Me.ucField)
        Me.pnl.Controls.Add(Me.picUse)
        Me.pnl.Location = New System.Drawing.Point(484, 12)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(128, 460)
        Me.pnl.TabIndex = 108
        '
        'ucField
        '
        Me.ucField.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucField.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucField.Bitmap = Nothing
        Me.ucField.KeyCol = 1
        Me.ucField.KeyEditField = False
        Me.ucField.KeyFlag = False
        Me.ucField.KeyRow = 1
        Me.ucField.Location = New System.Drawing.Point(0, 233)
        Me.ucField.Margin = New System.Windows.Forms.Padding(0)
        Me.ucField.MaximumSize = New System.Drawing.Size(128, 227)
        Me.ucField.MinimumSize = New System.Drawing.Size(128, 227)
        Me.ucField.MouseCol = 0
        Me.ucField.MouseFlag = False
        Me.ucField.MouseRow = 0
        Me.ucField.Name = "ucField"
        Me.ucField.SelectPuyo = 0
        Me.ucField.Size = New System.Drawing.Size(128, 227)
        Me.ucField.TabIndex = 105
        Me.ucField.UCOrder = Nothing
        Me.ucField.UCSelect = Nothing
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFile.Location = New System.Drawing.Point(12, 476)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenFile.TabIndex = 110
        Me.btnOpenFile.TabStop = False
        Me.btnOpenFile.Text = "開く..."
        Me.btnOpenFile.UseVisualStyleBackColor = True
        '
        'ucImage
        '
        Me.ucImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucImage.BackColor = System.Drawing.Color.Gray
        Me.ucImage.Bitmap = Nothing
        Me.ucImage.CornerSize = 10
        Me.ucImage.Location = New System.Drawing.Point(12, 12)
        Me.ucImage.Margin = New System.Windows.Forms.Padding(3, 3, 9, 3)
        Me.ucImage.Name = "ucImage"
        Me.ucImage.Size = New System.Drawing.Size(460, 458)
        Me.ucImage.TabIndex = 37
        '
        'frmInputImage
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(624, 511)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Controls.Add(Me.btnRestore)
        Me.Controls.Add(Me.btnClipping)
        Me.Controls.Add(Me.ucImage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.pnl)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(460, 120)
        Me.Name = "frmInputImage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "画像入力"
        CType(Me.picUse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ucImage As UCSelectImage
    Friend WithEvents picUse As System.Windows.Forms.PictureBox
    Friend WithEvents ucField As UCField
    Friend WithEvents btnClipping As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
End Class
