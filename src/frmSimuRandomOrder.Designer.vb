<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimuRandomOrder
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
    Me.grpUse = New System.Windows.Forms.GroupBox
    Me.chkPurple = New System.Windows.Forms.CheckBox
    Me.chkYellow = New System.Windows.Forms.CheckBox
    Me.chkBlue = New System.Windows.Forms.CheckBox
    Me.chkGreen = New System.Windows.Forms.CheckBox
    Me.chkRed = New System.Windows.Forms.CheckBox
    Me.grpMake = New System.Windows.Forms.GroupBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.numMakeCount = New System.Windows.Forms.NumericUpDown
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label12 = New System.Windows.Forms.Label
    Me.numUseColor = New System.Windows.Forms.NumericUpDown
    Me.btnOK = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.grpLimit = New System.Windows.Forms.GroupBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.numLimitCount = New System.Windows.Forms.NumericUpDown
    Me.Label10 = New System.Windows.Forms.Label
    Me.Label11 = New System.Windows.Forms.Label
    Me.numLimitColor = New System.Windows.Forms.NumericUpDown
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.numCorrectCount = New System.Windows.Forms.NumericUpDown
    Me.btnWrite = New System.Windows.Forms.Button
    Me.btnRead = New System.Windows.Forms.Button
    Me.grpTitle = New System.Windows.Forms.GroupBox
    Me.txtTitle = New System.Windows.Forms.TextBox
    Me.grpUse.SuspendLayout()
    Me.grpMake.SuspendLayout()
    CType(Me.numMakeCount, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.numUseColor, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpLimit.SuspendLayout()
    CType(Me.numLimitCount, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.numLimitColor, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    CType(Me.numCorrectCount, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpTitle.SuspendLayout()
    Me.SuspendLayout()
    '
    'grpUse
    '
    Me.grpUse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpUse.Controls.Add(Me.chkPurple)
    Me.grpUse.Controls.Add(Me.chkYellow)
    Me.grpUse.Controls.Add(Me.chkBlue)
    Me.grpUse.Controls.Add(Me.chkGreen)
    Me.grpUse.Controls.Add(Me.chkRed)
    Me.grpUse.Location = New System.Drawing.Point(12, 66)
    Me.grpUse.Name = "grpUse"
    Me.grpUse.Size = New System.Drawing.Size(350, 44)
    Me.grpUse.TabIndex = 0
    Me.grpUse.TabStop = False
    Me.grpUse.Text = "使用するぷよ"
    '
    'chkPurple
    '
    Me.chkPurple.AutoSize = True
    Me.chkPurple.Checked = True
    Me.chkPurple.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkPurple.Location = New System.Drawing.Point(265, 18)
    Me.chkPurple.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
    Me.chkPurple.Name = "chkPurple"
    Me.chkPurple.Size = New System.Drawing.Size(55, 16)
    Me.chkPurple.TabIndex = 4
    Me.chkPurple.TabStop = False
    Me.chkPurple.Text = "紫ぷよ"
    Me.chkPurple.UseVisualStyleBackColor = True
    '
    'chkYellow
    '
    Me.chkYellow.AutoSize = True
    Me.chkYellow.Checked = True
    Me.chkYellow.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkYellow.Location = New System.Drawing.Point(201, 18)
    Me.chkYellow.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
    Me.chkYellow.Name = "chkYellow"
    Me.chkYellow.Size = New System.Drawing.Size(55, 16)
    Me.chkYellow.TabIndex = 3
    Me.chkYellow.TabStop = False
    Me.chkYellow.Text = "黄ぷよ"
    Me.chkYellow.UseVisualStyleBackColor = True
    '
    'chkBlue
    '
    Me.chkBlue.AutoSize = True
    Me.chkBlue.Checked = True
    Me.chkBlue.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkBlue.Location = New System.Drawing.Point(137, 18)
    Me.chkBlue.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
    Me.chkBlue.Name = "chkBlue"
    Me.chkBlue.Size = New System.Drawing.Size(55, 16)
    Me.chkBlue.TabIndex = 2
    Me.chkBlue.TabStop = False
    Me.chkBlue.Text = "青ぷよ"
    Me.chkBlue.UseVisualStyleBackColor = True
    '
    'chkGreen
    '
    Me.chkGreen.AutoSize = True
    Me.chkGreen.Checked = True
    Me.chkGreen.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkGreen.Location = New System.Drawing.Point(73, 18)
    Me.chkGreen.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
    Me.chkGreen.Name = "chkGreen"
    Me.chkGreen.Size = New System.Drawing.Size(55, 16)
    Me.chkGreen.TabIndex = 1
    Me.chkGreen.TabStop = False
    Me.chkGreen.Text = "緑ぷよ"
    Me.chkGreen.UseVisualStyleBackColor = True
    '
    'chkRed
    '
    Me.chkRed.AutoSize = True
    Me.chkRed.Checked = True
    Me.chkRed.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkRed.Location = New System.Drawing.Point(9, 18)
    Me.chkRed.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
    Me.chkRed.Name = "chkRed"
    Me.chkRed.Size = New System.Drawing.Size(55, 16)
    Me.chkRed.TabIndex = 0
    Me.chkRed.TabStop = False
    Me.chkRed.Text = "赤ぷよ"
    Me.chkRed.UseVisualStyleBackColor = True
    '
    'grpMake
    '
    Me.grpMake.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpMake.Controls.Add(Me.Label7)
    Me.grpMake.Controls.Add(Me.Label8)
    Me.grpMake.Controls.Add(Me.numMakeCount)
    Me.grpMake.Controls.Add(Me.Label4)
    Me.grpMake.Controls.Add(Me.Label12)
    Me.grpMake.Controls.Add(Me.numUseColor)
    Me.grpMake.Location = New System.Drawing.Point(12, 116)
    Me.grpMake.Name = "grpMake"
    Me.grpMake.Size = New System.Drawing.Size(350, 50)
    Me.grpMake.TabIndex = 1
    Me.grpMake.TabStop = False
    Me.grpMake.Text = "生成設定"
    '
    'Label7
    '
    Me.Label7.Location = New System.Drawing.Point(176, 18)
    Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(75, 19)
    Me.Label7.TabIndex = 34
    Me.Label7.Text = "生成手数："
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label8
    '
    Me.Label8.Location = New System.Drawing.Point(320, 18)
    Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(20, 19)
    Me.Label8.TabIndex = 35
    Me.Label8.Text = "手"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'numMakeCount
    '
    Me.numMakeCount.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.numMakeCount.Location = New System.Drawing.Point(254, 18)
    Me.numMakeCount.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
    Me.numMakeCount.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
    Me.numMakeCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.numMakeCount.Name = "numMakeCount"
    Me.numMakeCount.Size = New System.Drawing.Size(63, 19)
    Me.numMakeCount.TabIndex = 6
    Me.numMakeCount.TabStop = False
    Me.numMakeCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.numMakeCount.Value = New Decimal(New Integer() {128, 0, 0, 0})
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(6, 18)
    Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(75, 19)
    Me.Label4.TabIndex = 19
    Me.Label4.Text = "使用色数："
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label12
    '
    Me.Label12.Location = New System.Drawing.Point(150, 18)
    Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(20, 19)
    Me.Label12.TabIndex = 29
    Me.Label12.Text = "色"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'numUseColor
    '
    Me.numUseColor.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.numUseColor.Location = New System.Drawing.Point(84, 18)
    Me.numUseColor.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
    Me.numUseColor.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
    Me.numUseColor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.numUseColor.Name = "numUseColor"
    Me.numUseColor.Size = New System.Drawing.Size(63, 19)
    Me.numUseColor.TabIndex = 5
    Me.numUseColor.TabStop = False
    Me.numUseColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.numUseColor.Value = New Decimal(New Integer() {4, 0, 0, 0})
    '
    'btnOK
    '
    Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnOK.Location = New System.Drawing.Point(209, 286)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(75, 23)
    Me.btnOK.TabIndex = 10
    Me.btnOK.TabStop = False
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(287, 286)
    Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 11
    Me.btnCancel.TabStop = False
    Me.btnCancel.Text = "キャンセル"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'grpLimit
    '
    Me.grpLimit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpLimit.Controls.Add(Me.Label2)
    Me.grpLimit.Controls.Add(Me.Label9)
    Me.grpLimit.Controls.Add(Me.numLimitCount)
    Me.grpLimit.Controls.Add(Me.Label10)
    Me.grpLimit.Controls.Add(Me.Label11)
    Me.grpLimit.Controls.Add(Me.numLimitColor)
    Me.grpLimit.Location = New System.Drawing.Point(12, 228)
    Me.grpLimit.Name = "grpLimit"
    Me.grpLimit.Size = New System.Drawing.Size(350, 50)
    Me.grpLimit.TabIndex = 3
    Me.grpLimit.TabStop = False
    Me.grpLimit.Text = "配色制限"
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(196, 18)
    Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(55, 19)
    Me.Label2.TabIndex = 34
    Me.Label2.Text = "手数："
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label9
    '
    Me.Label9.Location = New System.Drawing.Point(320, 18)
    Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(20, 19)
    Me.Label9.TabIndex = 35
    Me.Label9.Text = "手"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'numLimitCount
    '
    Me.numLimitCount.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.numLimitCount.Location = New System.Drawing.Point(254, 18)
    Me.numLimitCount.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
    Me.numLimitCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.numLimitCount.Name = "numLimitCount"
    Me.numLimitCount.Size = New System.Drawing.Size(63, 19)
    Me.numLimitCount.TabIndex = 9
    Me.numLimitCount.TabStop = False
    Me.numLimitCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.numLimitCount.Value = New Decimal(New Integer() {3, 0, 0, 0})
    '
    'Label10
    '
    Me.Label10.Location = New System.Drawing.Point(6, 18)
    Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(75, 19)
    Me.Label10.TabIndex = 19
    Me.Label10.Text = "色数："
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label11
    '
    Me.Label11.Location = New System.Drawing.Point(150, 17)
    Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(20, 19)
    Me.Label11.TabIndex = 29
    Me.Label11.Text = "色"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'numLimitColor
    '
    Me.numLimitColor.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.numLimitColor.Location = New System.Drawing.Point(84, 18)
    Me.numLimitColor.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
    Me.numLimitColor.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
    Me.numLimitColor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.numLimitColor.Name = "numLimitColor"
    Me.numLimitColor.Size = New System.Drawing.Size(63, 19)
    Me.numLimitColor.TabIndex = 8
    Me.numLimitColor.TabStop = False
    Me.numLimitColor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.numLimitColor.Value = New Decimal(New Integer() {3, 0, 0, 0})
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.Label5)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.numCorrectCount)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 172)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(350, 50)
    Me.GroupBox1.TabIndex = 2
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "配色補正"
    '
    'Label5
    '
    Me.Label5.Location = New System.Drawing.Point(6, 18)
    Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(75, 19)
    Me.Label5.TabIndex = 19
    Me.Label5.Text = "各色個数："
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label6
    '
    Me.Label6.Location = New System.Drawing.Point(150, 18)
    Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(20, 19)
    Me.Label6.TabIndex = 29
    Me.Label6.Text = "個"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'numCorrectCount
    '
    Me.numCorrectCount.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.numCorrectCount.Location = New System.Drawing.Point(84, 18)
    Me.numCorrectCount.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
    Me.numCorrectCount.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
    Me.numCorrectCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.numCorrectCount.Name = "numCorrectCount"
    Me.numCorrectCount.Size = New System.Drawing.Size(63, 19)
    Me.numCorrectCount.TabIndex = 7
    Me.numCorrectCount.TabStop = False
    Me.numCorrectCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.numCorrectCount.Value = New Decimal(New Integer() {64, 0, 0, 0})
    '
    'btnWrite
    '
    Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnWrite.Location = New System.Drawing.Point(90, 286)
    Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
    Me.btnWrite.Name = "btnWrite"
    Me.btnWrite.Size = New System.Drawing.Size(75, 23)
    Me.btnWrite.TabIndex = 14
    Me.btnWrite.TabStop = False
    Me.btnWrite.Text = "書き出し..."
    Me.btnWrite.UseVisualStyleBackColor = True
    '
    'btnRead
    '
    Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btnRead.Location = New System.Drawing.Point(12, 286)
    Me.btnRead.Name = "btnRead"
    Me.btnRead.Size = New System.Drawing.Size(75, 23)
    Me.btnRead.TabIndex = 13
    Me.btnRead.TabStop = False
    Me.btnRead.Text = "読み込み..."
    Me.btnRead.UseVisualStyleBackColor = True
    '
    'grpTitle
    '
    Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grpTitle.Controls.Add(Me.txtTitle)
    Me.grpTitle.Location = New System.Drawing.Point(12, 12)
    Me.grpTitle.Name = "grpTitle"
    Me.grpTitle.Size = New System.Drawing.Size(350, 48)
    Me.grpTitle.TabIndex = 15
    Me.grpTitle.TabStop = False
    Me.grpTitle.Text = "設定名"
    '
    'txtTitle
    '
    Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtTitle.Location = New System.Drawing.Point(9, 18)
    Me.txtTitle.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
    Me.txtTitle.MaxLength = 255
    Me.txtTitle.Name = "txtTitle"
    Me.txtTitle.Size = New System.Drawing.Size(332, 19)
    Me.txtTitle.TabIndex = 0
    Me.txtTitle.TabStop = False
    '
    'frmSimuRandomOrder
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.CancelButton = Me.btnCancel
    Me.ClientSize = New System.Drawing.Size(374, 321)
    Me.Controls.Add(Me.grpTitle)
    Me.Controls.Add(Me.btnWrite)
    Me.Controls.Add(Me.btnRead)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.grpLimit)
    Me.Controls.Add(Me.grpUse)
    Me.Controls.Add(Me.grpMake)
    Me.Controls.Add(Me.btnOK)
    Me.Controls.Add(Me.btnCancel)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.MinimumSize = New System.Drawing.Size(390, 360)
    Me.Name = "frmSimuRandomOrder"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
    Me.Text = "ランダム配色の生成"
    Me.grpUse.ResumeLayout(False)
    Me.grpUse.PerformLayout()
    Me.grpMake.ResumeLayout(False)
    CType(Me.numMakeCount, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.numUseColor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpLimit.ResumeLayout(False)
    CType(Me.numLimitCount, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.numLimitColor, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    CType(Me.numCorrectCount, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpTitle.ResumeLayout(False)
    Me.grpTitle.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents grpUse As System.Windows.Forms.GroupBox
  Friend WithEvents grpMake As System.Windows.Forms.GroupBox
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents numUseColor As System.Windows.Forms.NumericUpDown
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents chkPurple As System.Windows.Forms.CheckBox
  Friend WithEvents chkYellow As System.Windows.Forms.CheckBox
  Friend WithEvents chkBlue As System.Windows.Forms.CheckBox
  Friend WithEvents chkGreen As System.Windows.Forms.CheckBox
  Friend WithEvents chkRed As System.Windows.Forms.CheckBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents numMakeCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents grpLimit As System.Windows.Forms.GroupBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents numLimitCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents numLimitColor As System.Windows.Forms.NumericUpDown
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents numCorrectCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents btnWrite As System.Windows.Forms.Button
  Friend WithEvents btnRead As System.Windows.Forms.Button
  Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
  Friend WithEvents txtTitle As System.Windows.Forms.TextBox
End Class
