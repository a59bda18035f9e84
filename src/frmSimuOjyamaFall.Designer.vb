<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimuOjyamaFall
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpMake = New System.Windows.Forms.GroupBox
        Me.btnCountMax = New System.Windows.Forms.Button
        Me.btnCount3 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.numCount3Max = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.numCount3Min = New System.Windows.Forms.NumericUpDown
        Me.btnCount2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.numCount2Max = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.numCount2Min = New System.Windows.Forms.NumericUpDown
        Me.btnCount1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.numCount1Max = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.numCount1Min = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblFallCount = New System.Windows.Forms.Label
        Me.txtFallCounts = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.grpMake.SuspendLayout()
        CType(Me.numCount3Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCount3Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCount2Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCount2Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCount1Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numCount1Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(169, 200)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(247, 200)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpMake
        '
        Me.grpMake.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMake.Controls.Add(Me.btnCountMax)
        Me.grpMake.Controls.Add(Me.btnCount3)
        Me.grpMake.Controls.Add(Me.Label6)
        Me.grpMake.Controls.Add(Me.numCount3Max)
        Me.grpMake.Controls.Add(Me.Label7)
        Me.grpMake.Controls.Add(Me.Label9)
        Me.grpMake.Controls.Add(Me.numCount3Min)
        Me.grpMake.Controls.Add(Me.btnCount2)
        Me.grpMake.Controls.Add(Me.Label1)
        Me.grpMake.Controls.Add(Me.numCount2Max)
        Me.grpMake.Controls.Add(Me.Label3)
        Me.grpMake.Controls.Add(Me.Label5)
        Me.grpMake.Controls.Add(Me.numCount2Min)
        Me.grpMake.Controls.Add(Me.btnCount1)
        Me.grpMake.Controls.Add(Me.Label8)
        Me.grpMake.Controls.Add(Me.numCount1Max)
        Me.grpMake.Controls.Add(Me.Label4)
        Me.grpMake.Controls.Add(Me.Label12)
        Me.grpMake.Controls.Add(Me.numCount1Min)
        Me.grpMake.Location = New System.Drawing.Point(12, 12)
        Me.grpMake.Name = "grpMake"
        Me.grpMake.Size = New System.Drawing.Size(310, 126)
        Me.grpMake.TabIndex = 21
        Me.grpMake.TabStop = False
        Me.grpMake.Text = "降る量の設定"
        '
        'btnCountMax
        '
        Me.btnCountMax.Location = New System.Drawing.Point(216, 91)
        Me.btnCountMax.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.btnCountMax.Name = "btnCountMax"
        Me.btnCountMax.Size = New System.Drawing.Size(75, 23)
        Me.btnCountMax.TabIndex = 9
        Me.btnCountMax.TabStop = False
        Me.btnCountMax.Text = "30個"
        Me.btnCountMax.UseVisualStyleBackColor = True
        '
        'btnCount3
        '
        Me.btnCount3.Location = New System.Drawing.Point(216, 65)
        Me.btnCount3.Name = "btnCount3"
        Me.btnCount3.Size = New System.Drawing.Size(75, 23)
        Me.btnCount3.TabIndex = 8
        Me.btnCount3.TabStop = False
        Me.btnCount3.Text = "選択"
        Me.btnCount3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(190, 68)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 19)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "個"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numCount3Max
        '
        Me.numCount3Max.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount3Max.Location = New System.Drawing.Point(142, 68)
        Me.numCount3Max.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount3Max.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount3Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount3Max.Name = "numCount3Max"
        Me.numCount3Max.Size = New System.Drawing.Size(45, 19)
        Me.numCount3Max.TabIndex = 5
        Me.numCount3Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount3Max.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 68)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 19)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "設定３："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(119, 68)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 19)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "～"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numCount3Min
        '
        Me.numCount3Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount3Min.Location = New System.Drawing.Point(71, 68)
        Me.numCount3Min.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount3Min.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount3Min.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount3Min.Name = "numCount3Min"
        Me.numCount3Min.Size = New System.Drawing.Size(45, 19)
        Me.numCount3Min.TabIndex = 4
        Me.numCount3Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount3Min.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'btnCount2
        '
        Me.btnCount2.Location = New System.Drawing.Point(216, 40)
        Me.btnCount2.Name = "btnCount2"
        Me.btnCount2.Size = New System.Drawing.Size(75, 23)
        Me.btnCount2.TabIndex = 7
        Me.btnCount2.TabStop = False
        Me.btnCount2.Text = "選択"
        Me.btnCount2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(190, 43)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 19)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "個"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numCount2Max
        '
        Me.numCount2Max.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount2Max.Location = New System.Drawing.Point(142, 43)
        Me.numCount2Max.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount2Max.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount2Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount2Max.Name = "numCount2Max"
        Me.numCount2Max.Size = New System.Drawing.Size(45, 19)
        Me.numCount2Max.TabIndex = 3
        Me.numCount2Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount2Max.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 43)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 19)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "設定２："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(119, 43)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 19)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "～"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numCount2Min
        '
        Me.numCount2Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount2Min.Location = New System.Drawing.Point(71, 43)
        Me.numCount2Min.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount2Min.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount2Min.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount2Min.Name = "numCount2Min"
        Me.numCount2Min.Size = New System.Drawing.Size(45, 19)
        Me.numCount2Min.TabIndex = 2
        Me.numCount2Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount2Min.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'btnCount1
        '
        Me.btnCount1.Location = New System.Drawing.Point(216, 15)
        Me.btnCount1.Name = "btnCount1"
        Me.btnCount1.Size = New System.Drawing.Size(75, 23)
        Me.btnCount1.TabIndex = 6
        Me.btnCount1.TabStop = False
        Me.btnCount1.Text = "選択"
        Me.btnCount1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(190, 18)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 19)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "個"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numCount1Max
        '
        Me.numCount1Max.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount1Max.Location = New System.Drawing.Point(142, 18)
        Me.numCount1Max.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount1Max.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount1Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount1Max.Name = "numCount1Max"
        Me.numCount1Max.Size = New System.Drawing.Size(45, 19)
        Me.numCount1Max.TabIndex = 1
        Me.numCount1Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount1Max.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 19)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "設定１："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(119, 18)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 19)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "～"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'numCount1Min
        '
        Me.numCount1Min.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numCount1Min.Location = New System.Drawing.Point(71, 18)
        Me.numCount1Min.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numCount1Min.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.numCount1Min.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numCount1Min.Name = "numCount1Min"
        Me.numCount1Min.Size = New System.Drawing.Size(45, 19)
        Me.numCount1Min.TabIndex = 0
        Me.numCount1Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCount1Min.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblFallCount)
        Me.GroupBox1.Controls.Add(Me.txtFallCounts)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 144)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 46)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "列ごとに降る量を指定(000000～555555)"
        '
        'lblFallCount
        '
        Me.lblFallCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFallCount.Location = New System.Drawing.Point(140, 18)
        Me.lblFallCount.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblFallCount.Name = "lblFallCount"
        Me.lblFallCount.Size = New System.Drawing.Size(164, 19)
        Me.lblFallCount.TabIndex = 48
        Me.lblFallCount.Text = "(n個)"
        Me.lblFallCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFallCounts
        '
        Me.txtFallCounts.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFallCounts.Location = New System.Drawing.Point(71, 18)
        Me.txtFallCounts.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtFallCounts.MaxLength = 6
        Me.txtFallCounts.Name = "txtFallCounts"
        Me.txtFallCounts.Size = New System.Drawing.Size(63, 19)
        Me.txtFallCounts.TabIndex = 10
        Me.txtFallCounts.Text = "555555"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 19)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "降る量："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(90, 200)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 24
        Me.btnWrite.TabStop = False
        Me.btnWrite.Text = "書き出し..."
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(12, 200)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 23
        Me.btnRead.TabStop = False
        Me.btnRead.Text = "読み込み..."
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'frmSimuOjyamaFall
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(334, 235)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpMake)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 270)
        Me.Name = "frmSimuOjyamaFall"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "おじゃまぷよ降下"
        Me.grpMake.ResumeLayout(False)
        CType(Me.numCount3Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCount3Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCount2Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCount2Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCount1Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numCount1Min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpMake As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents numCount1Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents numCount1Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFallCounts As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCount3 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numCount3Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents numCount3Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCount2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numCount2Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numCount2Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnCount1 As System.Windows.Forms.Button
    Friend WithEvents btnCountMax As System.Windows.Forms.Button
    Friend WithEvents lblFallCount As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button

End Class
