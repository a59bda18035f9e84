<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMetaSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.numEraseCount = New System.Windows.Forms.NumericUpDown
        Me.grpMeta = New System.Windows.Forms.GroupBox
        Me.dg = New UCMetaList
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grpCondition = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        CType(Me.numEraseCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMeta.SuspendLayout()
        Me.grpCondition.SuspendLayout()
        Me.SuspendLayout()
        '
        'numEraseCount
        '
        Me.numEraseCount.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numEraseCount.Location = New System.Drawing.Point(112, 18)
        Me.numEraseCount.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numEraseCount.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.numEraseCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numEraseCount.Name = "numEraseCount"
        Me.numEraseCount.Size = New System.Drawing.Size(63, 19)
        Me.numEraseCount.TabIndex = 0
        Me.numEraseCount.TabStop = False
        Me.numEraseCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numEraseCount.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'grpMeta
        '
        Me.grpMeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMeta.Controls.Add(Me.dg)
        Me.grpMeta.Location = New System.Drawing.Point(12, 66)
        Me.grpMeta.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.grpMeta.Name = "grpMeta"
        Me.grpMeta.Size = New System.Drawing.Size(359, 181)
        Me.grpMeta.TabIndex = 1
        Me.grpMeta.TabStop = False
        Me.grpMeta.Text = "メタ情報"
        '
        'dg
        '
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.Location = New System.Drawing.Point(9, 18)
        Me.dg.Margin = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(341, 154)
        Me.dg.TabIndex = 1
        Me.dg.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(296, 256)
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
        Me.btnOK.Location = New System.Drawing.Point(218, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'grpCondition
        '
        Me.grpCondition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCondition.Controls.Add(Me.Label18)
        Me.grpCondition.Controls.Add(Me.Label17)
        Me.grpCondition.Controls.Add(Me.numEraseCount)
        Me.grpCondition.Location = New System.Drawing.Point(12, 12)
        Me.grpCondition.Name = "grpCondition"
        Me.grpCondition.Size = New System.Drawing.Size(359, 48)
        Me.grpCondition.TabIndex = 0
        Me.grpCondition.TabStop = False
        Me.grpCondition.Text = "基本設定"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(178, 18)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 19)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "個"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 18)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 19)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "ぷよが消える数："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMetaSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(383, 291)
        Me.Controls.Add(Me.grpMeta)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpCondition)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(250, 250)
        Me.Name = "frmMetaSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "設定"
        CType(Me.numEraseCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMeta.ResumeLayout(False)
        Me.grpCondition.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents numEraseCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpMeta As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents grpCondition As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dg As UCMetaList

End Class
