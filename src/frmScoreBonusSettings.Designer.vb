<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreBonusSettings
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.numRate = New System.Windows.Forms.NumericUpDown
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.numOjyamaScore = New System.Windows.Forms.NumericUpDown
        Me.numPuyoScore = New System.Windows.Forms.NumericUpDown
        Me.numKataScore = New System.Windows.Forms.NumericUpDown
        Me.grpScore = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.numIppatuScore = New System.Windows.Forms.NumericUpDown
        Me.grpRate = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpBonus = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtBonusD = New System.Windows.Forms.TextBox
        Me.txtBonusC = New System.Windows.Forms.TextBox
        Me.txtBonusB = New System.Windows.Forms.TextBox
        Me.txtBonusA = New System.Windows.Forms.TextBox
        Me.numIppatuBonus = New System.Windows.Forms.NumericUpDown
        Me.grpTitle = New System.Windows.Forms.GroupBox
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.txtYokoku = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        CType(Me.numRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numOjyamaScore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPuyoScore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numKataScore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpScore.SuspendLayout()
        CType(Me.numIppatuScore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRate.SuspendLayout()
        Me.grpBonus.SuspendLayout()
        CType(Me.numIppatuBonus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 19)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "色ぷよ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numRate
        '
        Me.numRate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numRate.Location = New System.Drawing.Point(93, 18)
        Me.numRate.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numRate.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numRate.Name = "numRate"
        Me.numRate.Size = New System.Drawing.Size(63, 19)
        Me.numRate.TabIndex = 10
        Me.numRate.TabStop = False
        Me.numRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRate.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(9, 18)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(367, 19)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(244, 376)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 14
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(322, 376)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 43)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "おじゃまぷよ："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "レート："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(191, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 19)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "固ぷよ："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(191, 42)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 19)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "固ぷよ一発消し："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(195, 18)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 19)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "固ぷよ一発消し："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 43)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 19)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "連鎖ボーナス："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 68)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 19)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "多色ボーナス："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 93)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(84, 19)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "連結ボーナス："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 118)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 19)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "箇所ボーナス："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numOjyamaScore
        '
        Me.numOjyamaScore.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numOjyamaScore.Location = New System.Drawing.Point(99, 43)
        Me.numOjyamaScore.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numOjyamaScore.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numOjyamaScore.Name = "numOjyamaScore"
        Me.numOjyamaScore.Size = New System.Drawing.Size(63, 19)
        Me.numOjyamaScore.TabIndex = 2
        Me.numOjyamaScore.TabStop = False
        Me.numOjyamaScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'numPuyoScore
        '
        Me.numPuyoScore.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numPuyoScore.Location = New System.Drawing.Point(99, 18)
        Me.numPuyoScore.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numPuyoScore.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPuyoScore.Name = "numPuyoScore"
        Me.numPuyoScore.Size = New System.Drawing.Size(63, 19)
        Me.numPuyoScore.TabIndex = 1
        Me.numPuyoScore.TabStop = False
        Me.numPuyoScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPuyoScore.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'numKataScore
        '
        Me.numKataScore.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numKataScore.Location = New System.Drawing.Point(295, 18)
        Me.numKataScore.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numKataScore.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numKataScore.Name = "numKataScore"
        Me.numKataScore.Size = New System.Drawing.Size(63, 19)
        Me.numKataScore.TabIndex = 3
        Me.numKataScore.TabStop = False
        Me.numKataScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numKataScore.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'grpScore
        '
        Me.grpScore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpScore.Controls.Add(Me.Label15)
        Me.grpScore.Controls.Add(Me.Label14)
        Me.grpScore.Controls.Add(Me.Label13)
        Me.grpScore.Controls.Add(Me.Label12)
        Me.grpScore.Controls.Add(Me.numIppatuScore)
        Me.grpScore.Controls.Add(Me.Label1)
        Me.grpScore.Controls.Add(Me.numPuyoScore)
        Me.grpScore.Controls.Add(Me.Label3)
        Me.grpScore.Controls.Add(Me.numOjyamaScore)
        Me.grpScore.Controls.Add(Me.numKataScore)
        Me.grpScore.Controls.Add(Me.Label5)
        Me.grpScore.Controls.Add(Me.Label6)
        Me.grpScore.Location = New System.Drawing.Point(12, 66)
        Me.grpScore.Name = "grpScore"
        Me.grpScore.Size = New System.Drawing.Size(385, 72)
        Me.grpScore.TabIndex = 2
        Me.grpScore.TabStop = False
        Me.grpScore.Text = "点数"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(361, 43)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 19)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "点"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(361, 18)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(20, 19)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "点"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(165, 43)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 19)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "点"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(165, 18)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 19)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "点"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numIppatuScore
        '
        Me.numIppatuScore.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numIppatuScore.Location = New System.Drawing.Point(295, 43)
        Me.numIppatuScore.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numIppatuScore.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numIppatuScore.Name = "numIppatuScore"
        Me.numIppatuScore.Size = New System.Drawing.Size(63, 19)
        Me.numIppatuScore.TabIndex = 4
        Me.numIppatuScore.TabStop = False
        Me.numIppatuScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numIppatuScore.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'grpRate
        '
        Me.grpRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRate.Controls.Add(Me.txtYokoku)
        Me.grpRate.Controls.Add(Me.Label17)
        Me.grpRate.Controls.Add(Me.Label2)
        Me.grpRate.Controls.Add(Me.numRate)
        Me.grpRate.Controls.Add(Me.Label4)
        Me.grpRate.Location = New System.Drawing.Point(12, 296)
        Me.grpRate.Name = "grpRate"
        Me.grpRate.Size = New System.Drawing.Size(385, 72)
        Me.grpRate.TabIndex = 1
        Me.grpRate.TabStop = False
        Me.grpRate.Text = "おじゃまぷよ"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(159, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "点／個"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpBonus
        '
        Me.grpBonus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBonus.Controls.Add(Me.Label16)
        Me.grpBonus.Controls.Add(Me.txtBonusD)
        Me.grpBonus.Controls.Add(Me.txtBonusC)
        Me.grpBonus.Controls.Add(Me.txtBonusB)
        Me.grpBonus.Controls.Add(Me.txtBonusA)
        Me.grpBonus.Controls.Add(Me.numIppatuBonus)
        Me.grpBonus.Controls.Add(Me.Label7)
        Me.grpBonus.Controls.Add(Me.Label8)
        Me.grpBonus.Controls.Add(Me.Label9)
        Me.grpBonus.Controls.Add(Me.Label11)
        Me.grpBonus.Controls.Add(Me.Label10)
        Me.grpBonus.Location = New System.Drawing.Point(12, 144)
        Me.grpBonus.Name = "grpBonus"
        Me.grpBonus.Size = New System.Drawing.Size(385, 146)
        Me.grpBonus.TabIndex = 3
        Me.grpBonus.TabStop = False
        Me.grpBonus.Text = "ボーナス"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(361, 18)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(20, 19)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "点"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBonusD
        '
        Me.txtBonusD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBonusD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBonusD.Location = New System.Drawing.Point(93, 118)
        Me.txtBonusD.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtBonusD.MaxLength = 255
        Me.txtBonusD.Name = "txtBonusD"
        Me.txtBonusD.Size = New System.Drawing.Size(283, 19)
        Me.txtBonusD.TabIndex = 9
        Me.txtBonusD.TabStop = False
        '
        'txtBonusC
        '
        Me.txtBonusC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBonusC.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBonusC.Location = New System.Drawing.Point(93, 93)
        Me.txtBonusC.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtBonusC.MaxLength = 255
        Me.txtBonusC.Name = "txtBonusC"
        Me.txtBonusC.Size = New System.Drawing.Size(283, 19)
        Me.txtBonusC.TabIndex = 8
        Me.txtBonusC.TabStop = False
        '
        'txtBonusB
        '
        Me.txtBonusB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBonusB.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBonusB.Location = New System.Drawing.Point(93, 68)
        Me.txtBonusB.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtBonusB.MaxLength = 255
        Me.txtBonusB.Name = "txtBonusB"
        Me.txtBonusB.Size = New System.Drawing.Size(283, 19)
        Me.txtBonusB.TabIndex = 7
        Me.txtBonusB.TabStop = False
        '
        'txtBonusA
        '
        Me.txtBonusA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBonusA.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBonusA.Location = New System.Drawing.Point(93, 43)
        Me.txtBonusA.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtBonusA.MaxLength = 255
        Me.txtBonusA.Name = "txtBonusA"
        Me.txtBonusA.Size = New System.Drawing.Size(283, 19)
        Me.txtBonusA.TabIndex = 6
        Me.txtBonusA.TabStop = False
        '
        'numIppatuBonus
        '
        Me.numIppatuBonus.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.numIppatuBonus.Location = New System.Drawing.Point(295, 18)
        Me.numIppatuBonus.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.numIppatuBonus.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numIppatuBonus.Name = "numIppatuBonus"
        Me.numIppatuBonus.Size = New System.Drawing.Size(63, 19)
        Me.numIppatuBonus.TabIndex = 5
        Me.numIppatuBonus.TabStop = False
        Me.numIppatuBonus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtTitle)
        Me.grpTitle.Location = New System.Drawing.Point(12, 12)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(385, 48)
        Me.grpTitle.TabIndex = 0
        Me.grpTitle.TabStop = False
        Me.grpTitle.Text = "設定名"
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(90, 376)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 13
        Me.btnWrite.TabStop = False
        Me.btnWrite.Text = "書き出し..."
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(12, 376)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 12
        Me.btnRead.TabStop = False
        Me.btnRead.Text = "読み込み..."
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'txtYokoku
        '
        Me.txtYokoku.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtYokoku.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtYokoku.Location = New System.Drawing.Point(93, 43)
        Me.txtYokoku.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtYokoku.MaxLength = 255
        Me.txtYokoku.Name = "txtYokoku"
        Me.txtYokoku.Size = New System.Drawing.Size(283, 19)
        Me.txtYokoku.TabIndex = 11
        Me.txtYokoku.TabStop = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(2, 43)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 19)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "予告ぷよ個数："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmScoreBonusSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(409, 411)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.grpBonus)
        Me.Controls.Add(Me.grpRate)
        Me.Controls.Add(Me.grpScore)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(425, 450)
        Me.Name = "frmScoreBonusSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "得点計算設定"
        CType(Me.numRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numOjyamaScore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPuyoScore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numKataScore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpScore.ResumeLayout(False)
        CType(Me.numIppatuScore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRate.ResumeLayout(False)
        Me.grpRate.PerformLayout()
        Me.grpBonus.ResumeLayout(False)
        Me.grpBonus.PerformLayout()
        CType(Me.numIppatuBonus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numOjyamaScore As System.Windows.Forms.NumericUpDown
    Friend WithEvents numPuyoScore As System.Windows.Forms.NumericUpDown
    Friend WithEvents numKataScore As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpScore As System.Windows.Forms.GroupBox
    Friend WithEvents grpRate As System.Windows.Forms.GroupBox
    Friend WithEvents grpBonus As System.Windows.Forms.GroupBox
    Friend WithEvents numIppatuBonus As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents numIppatuScore As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBonusD As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusC As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusB As System.Windows.Forms.TextBox
    Friend WithEvents txtBonusA As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents txtYokoku As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
End Class
