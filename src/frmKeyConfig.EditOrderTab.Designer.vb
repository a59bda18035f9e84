Partial Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeEditOrderTab()
        '
        'Panel9
        '
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(469, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(99, 245)
        Me.Panel9.TabIndex = 5
        '
        'txtEOFlagSel
        '
        Me.txtEOFlagSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOFlagSel.Location = New System.Drawing.Point(0, 223)
        Me.txtEOFlagSel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOFlagSel.MaxLength = 255
        Me.txtEOFlagSel.Name = "txtEOFlagSel"
        Me.txtEOFlagSel.Size = New System.Drawing.Size(96, 19)
        Me.txtEOFlagSel.TabIndex = 66
        Me.txtEOFlagSel.TabStop = False
        '
        'txtEOFlagE
        '
        Me.txtEOFlagE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOFlagE.Location = New System.Drawing.Point(0, 201)
        Me.txtEOFlagE.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOFlagE.MaxLength = 255
        Me.txtEOFlagE.Name = "txtEOFlagE"
        Me.txtEOFlagE.Size = New System.Drawing.Size(96, 19)
        Me.txtEOFlagE.TabIndex = 65
        Me.txtEOFlagE.TabStop = False
        '
        'txtEOFlagL
        '
        Me.txtEOFlagL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOFlagL.Location = New System.Drawing.Point(0, 179)
        Me.txtEOFlagL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOFlagL.MaxLength = 255
        Me.txtEOFlagL.Name = "txtEOFlagL"
        Me.txtEOFlagL.Size = New System.Drawing.Size(96, 19)
        Me.txtEOFlagL.TabIndex = 64
        Me.txtEOFlagL.TabStop = False
        '
        'txtEODirSel
        '
        Me.txtEODirSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODirSel.Location = New System.Drawing.Point(0, 91)
        Me.txtEODirSel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEODirSel.MaxLength = 255
        Me.txtEODirSel.Name = "txtEODirSel"
        Me.txtEODirSel.Size = New System.Drawing.Size(96, 19)
        Me.txtEODirSel.TabIndex = 63
        Me.txtEODirSel.TabStop = False
        '
        'txtEOFlagW
        '
        Me.txtEOFlagW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOFlagW.Location = New System.Drawing.Point(0, 157)
        Me.txtEOFlagW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOFlagW.MaxLength = 255
        Me.txtEOFlagW.Name = "txtEOFlagW"
        Me.txtEOFlagW.Size = New System.Drawing.Size(96, 19)
        Me.txtEOFlagW.TabIndex = 59
        Me.txtEOFlagW.TabStop = False
        '
        'txtEODirL
        '
        Me.txtEODirL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODirL.Location = New System.Drawing.Point(0, 69)
        Me.txtEODirL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEODirL.MaxLength = 255
        Me.txtEODirL.Name = "txtEODirL"
        Me.txtEODirL.Size = New System.Drawing.Size(96, 19)
        Me.txtEODirL.TabIndex = 53
        Me.txtEODirL.TabStop = False
        '
        'txtEOFlagN
        '
        Me.txtEOFlagN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOFlagN.Location = New System.Drawing.Point(0, 135)
        Me.txtEOFlagN.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOFlagN.MaxLength = 255
        Me.txtEOFlagN.Name = "txtEOFlagN"
        Me.txtEOFlagN.Size = New System.Drawing.Size(96, 19)
        Me.txtEOFlagN.TabIndex = 57
        Me.txtEOFlagN.TabStop = False
        '
        'txtEODirU
        '
        Me.txtEODirU.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODirU.Location = New System.Drawing.Point(0, 3)
        Me.txtEODirU.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEODirU.MaxLength = 255
        Me.txtEODirU.Name = "txtEODirU"
        Me.txtEODirU.Size = New System.Drawing.Size(96, 19)
        Me.txtEODirU.TabIndex = 47
        Me.txtEODirU.TabStop = False
        '
        'txtEODirD
        '
        Me.txtEODirD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODirD.Location = New System.Drawing.Point(0, 47)
        Me.txtEODirD.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEODirD.MaxLength = 255
        Me.txtEODirD.Name = "txtEODirD"
        Me.txtEODirD.Size = New System.Drawing.Size(96, 19)
        Me.txtEODirD.TabIndex = 51
        Me.txtEODirD.TabStop = False
        '
        'txtEODirR
        '
        Me.txtEODirR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODirR.Location = New System.Drawing.Point(0, 25)
        Me.txtEODirR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEODirR.MaxLength = 255
        Me.txtEODirR.Name = "txtEODirR"
        Me.txtEODirR.Size = New System.Drawing.Size(96, 19)
        Me.txtEODirR.TabIndex = 49
        Me.txtEODirR.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label89)
        Me.Panel10.Controls.Add(Me.Label88)
        Me.Panel10.Controls.Add(Me.Label87)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.Label13)
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Controls.Add(Me.Label15)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(379, 0)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(90, 245)
        Me.Panel10.TabIndex = 4
        '
        'Label89
        '
        Me.Label89.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label89.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label89.Location = New System.Drawing.Point(5, 135)
        Me.Label89.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 19)
        Me.Label89.TabIndex = 67
        Me.Label89.Text = "Ｎ："
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label88
        '
        Me.Label88.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label88.Location = New System.Drawing.Point(3, 223)
        Me.Label88.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(84, 19)
        Me.Label88.TabIndex = 66
        Me.Label88.Text = "選択フラグ："
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label87.Location = New System.Drawing.Point(3, 91)
        Me.Label87.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(84, 19)
        Me.Label87.TabIndex = 65
        Me.Label87.Text = "選択方向："
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 157)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 19)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Ｗ："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 179)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 19)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "Ｌ："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 19)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "↑："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 201)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 19)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "Ｅ："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(3, 25)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 19)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "→："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(3, 47)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 19)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "↓："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(3, 69)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 19)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "←："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.txtEONumSel)
        Me.Panel17.Controls.Add(Me.txtEONum0)
        Me.Panel17.Controls.Add(Me.txtEONum1)
        Me.Panel17.Controls.Add(Me.txtEONum2)
        Me.Panel17.Controls.Add(Me.txtEONum3)
        Me.Panel17.Controls.Add(Me.txtEONum4)
        Me.Panel17.Controls.Add(Me.txtEONum5)
        Me.Panel17.Controls.Add(Me.txtEONum6)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(281, 0)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(98, 245)
        Me.Panel17.TabIndex = 3
        '
        'txtEONumSel
        '
        Me.txtEONumSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONumSel.Location = New System.Drawing.Point(0, 157)
        Me.txtEONumSel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONumSel.MaxLength = 255
        Me.txtEONumSel.Name = "txtEONumSel"
        Me.txtEONumSel.Size = New System.Drawing.Size(95, 19)
        Me.txtEONumSel.TabIndex = 40
        Me.txtEONumSel.TabStop = False
        '
        'txtEONum0
        '
        Me.txtEONum0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum0.Location = New System.Drawing.Point(0, 3)
        Me.txtEONum0.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEONum0.MaxLength = 255
        Me.txtEONum0.Name = "txtEONum0"
        Me.txtEONum0.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum0.TabIndex = 27
        Me.txtEONum0.TabStop = False
        '
        'txtEONum1
        '
        Me.txtEONum1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum1.Location = New System.Drawing.Point(0, 25)
        Me.txtEONum1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum1.MaxLength = 255
        Me.txtEONum1.Name = "txtEONum1"
        Me.txtEONum1.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum1.TabIndex = 29
        Me.txtEONum1.TabStop = False
        '
        'txtEONum2
        '
        Me.txtEONum2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum2.Location = New System.Drawing.Point(0, 47)
        Me.txtEONum2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum2.MaxLength = 255
        Me.txtEONum2.Name = "txtEONum2"
        Me.txtEONum2.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum2.TabIndex = 31
        Me.txtEONum2.TabStop = False
        '
        'txtEONum3
        '
        Me.txtEONum3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum3.Location = New System.Drawing.Point(0, 69)
        Me.txtEONum3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum3.MaxLength = 255
        Me.txtEONum3.Name = "txtEONum3"
        Me.txtEONum3.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum3.TabIndex = 33
        Me.txtEONum3.TabStop = False
        '
        'txtEONum4
        '
        Me.txtEONum4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum4.Location = New System.Drawing.Point(0, 91)
        Me.txtEONum4.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum4.MaxLength = 255
        Me.txtEONum4.Name = "txtEONum4"
        Me.txtEONum4.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum4.TabIndex = 35
        Me.txtEONum4.TabStop = False
        '
        'txtEONum5
        '
        Me.txtEONum5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum5.Location = New System.Drawing.Point(0, 113)
        Me.txtEONum5.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum5.MaxLength = 255
        Me.txtEONum5.Name = "txtEONum5"
        Me.txtEONum5.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum5.TabIndex = 37
        Me.txtEONum5.TabStop = False
        '
        'txtEONum6
        '
        Me.txtEONum6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEONum6.Location = New System.Drawing.Point(0, 135)
        Me.txtEONum6.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEONum6.MaxLength = 255
        Me.txtEONum6.Name = "txtEONum6"
        Me.txtEONum6.Size = New System.Drawing.Size(95, 19)
        Me.txtEONum6.TabIndex = 39
        Me.txtEONum6.TabStop = False
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Label86)
        Me.Panel18.Controls.Add(Me.Label68)
        Me.Panel18.Controls.Add(Me.Label69)
        Me.Panel18.Controls.Add(Me.Label70)
        Me.Panel18.Controls.Add(Me.Label71)
        Me.Panel18.Controls.Add(Me.Label72)
        Me.Panel18.Controls.Add(Me.Label73)
        Me.Panel18.Controls.Add(Me.Label74)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(191, 0)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(90, 245)
        Me.Panel18.TabIndex = 2
        '
        'Label86
        '
        Me.Label86.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label86.Location = New System.Drawing.Point(3, 157)
        Me.Label86.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(84, 19)
        Me.Label86.TabIndex = 41
        Me.Label86.Text = "選択数字："
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label68.Location = New System.Drawing.Point(3, 3)
        Me.Label68.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(84, 19)
        Me.Label68.TabIndex = 28
        Me.Label68.Text = "０："
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label69.Location = New System.Drawing.Point(3, 25)
        Me.Label69.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(84, 19)
        Me.Label69.TabIndex = 30
        Me.Label69.Text = "１："
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label70.Location = New System.Drawing.Point(3, 47)
        Me.Label70.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(84, 19)
        Me.Label70.TabIndex = 32
        Me.Label70.Text = "２："
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label71.Location = New System.Drawing.Point(3, 69)
        Me.Label71.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(84, 19)
        Me.Label71.TabIndex = 34
        Me.Label71.Text = "３："
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label72.Location = New System.Drawing.Point(3, 91)
        Me.Label72.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(84, 19)
        Me.Label72.TabIndex = 36
        Me.Label72.Text = "４："
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label73.Location = New System.Drawing.Point(3, 113)
        Me.Label73.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(84, 19)
        Me.Label73.TabIndex = 38
        Me.Label73.Text = "５："
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label74.Location = New System.Drawing.Point(3, 135)
        Me.Label74.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(84, 19)
        Me.Label74.TabIndex = 40
        Me.Label74.Text = "６："
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.txtEOPuyoS)
        Me.Panel19.Controls.Add(Me.txtEOPuyoR)
        Me.Panel19.Controls.Add(Me.txtEOPuyoG)
        Me.Panel19.Controls.Add(Me.txtEOPuyoB)
        Me.Panel19.Controls.Add(Me.txtEOPuyoY)
        Me.Panel19.Controls.Add(Me.txtEOPuyoP)
        Me.Panel19.Controls.Add(Me.txtEOPuyoO)
        Me.Panel19.Controls.Add(Me.txtEOPuyoSel)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(90, 0)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(101, 245)
        Me.Panel19.TabIndex = 1
        '
        'txtEOPuyoS
        '
        Me.txtEOPuyoS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoS.Location = New System.Drawing.Point(0, 3)
        Me.txtEOPuyoS.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEOPuyoS.MaxLength = 255
        Me.txtEOPuyoS.Name = "txtEOPuyoS"
        Me.txtEOPuyoS.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoS.TabIndex = 0
        Me.txtEOPuyoS.TabStop = False
        '
        'txtEOPuyoR
        '
        Me.txtEOPuyoR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoR.Location = New System.Drawing.Point(0, 25)
        Me.txtEOPuyoR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoR.MaxLength = 255
        Me.txtEOPuyoR.Name = "txtEOPuyoR"
        Me.txtEOPuyoR.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoR.TabIndex = 9
        Me.txtEOPuyoR.TabStop = False
        '
        'txtEOPuyoG
        '
        Me.txtEOPuyoG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoG.Location = New System.Drawing.Point(0, 47)
        Me.txtEOPuyoG.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoG.MaxLength = 255
        Me.txtEOPuyoG.Name = "txtEOPuyoG"
        Me.txtEOPuyoG.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoG.TabIndex = 11
        Me.txtEOPuyoG.TabStop = False
        '
        'txtEOPuyoB
        '
        Me.txtEOPuyoB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoB.Location = New System.Drawing.Point(0, 69)
        Me.txtEOPuyoB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoB.MaxLength = 255
        Me.txtEOPuyoB.Name = "txtEOPuyoB"
        Me.txtEOPuyoB.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoB.TabIndex = 13
        Me.txtEOPuyoB.TabStop = False
        '
        'txtEOPuyoY
        '
        Me.txtEOPuyoY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoY.Location = New System.Drawing.Point(0, 91)
        Me.txtEOPuyoY.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoY.MaxLength = 255
        Me.txtEOPuyoY.Name = "txtEOPuyoY"
        Me.txtEOPuyoY.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoY.TabIndex = 15
        Me.txtEOPuyoY.TabStop = False
        '
        'txtEOPuyoP
        '
        Me.txtEOPuyoP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoP.Location = New System.Drawing.Point(0, 113)
        Me.txtEOPuyoP.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoP.MaxLength = 255
        Me.txtEOPuyoP.Name = "txtEOPuyoP"
        Me.txtEOPuyoP.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoP.TabIndex = 17
        Me.txtEOPuyoP.TabStop = False
        '
        'txtEOPuyoO
        '
        Me.txtEOPuyoO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoO.Location = New System.Drawing.Point(0, 135)
        Me.txtEOPuyoO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoO.MaxLength = 255
        Me.txtEOPuyoO.Name = "txtEOPuyoO"
        Me.txtEOPuyoO.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoO.TabIndex = 19
        Me.txtEOPuyoO.TabStop = False
        '
        'txtEOPuyoSel
        '
        Me.txtEOPuyoSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOPuyoSel.Location = New System.Drawing.Point(0, 157)
        Me.txtEOPuyoSel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOPuyoSel.MaxLength = 255
        Me.txtEOPuyoSel.Name = "txtEOPuyoSel"
        Me.txtEOPuyoSel.Size = New System.Drawing.Size(98, 19)
        Me.txtEOPuyoSel.TabIndex = 21
        Me.txtEOPuyoSel.TabStop = False
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Label85)
        Me.Panel20.Controls.Add(Me.Label75)
        Me.Panel20.Controls.Add(Me.Label76)
        Me.Panel20.Controls.Add(Me.Label77)
        Me.Panel20.Controls.Add(Me.Label78)
        Me.Panel20.Controls.Add(Me.Label79)
        Me.Panel20.Controls.Add(Me.Label80)
        Me.Panel20.Controls.Add(Me.Label81)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(90, 245)
        Me.Panel20.TabIndex = 0
        '
        'Label85
        '
        Me.Label85.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label85.Location = New System.Drawing.Point(3, 157)
        Me.Label85.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(84, 19)
        Me.Label85.TabIndex = 27
        Me.Label85.Text = "選択ぷよ："
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label75.Location = New System.Drawing.Point(3, 3)
        Me.Label75.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(84, 19)
        Me.Label75.TabIndex = 8
        Me.Label75.Text = "空白："
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label76.Location = New System.Drawing.Point(3, 25)
        Me.Label76.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(84, 19)
        Me.Label76.TabIndex = 10
        Me.Label76.Text = "赤ぷよ："
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label77.Location = New System.Drawing.Point(3, 47)
        Me.Label77.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(84, 19)
        Me.Label77.TabIndex = 12
        Me.Label77.Text = "緑ぷよ："
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label78.Location = New System.Drawing.Point(3, 69)
        Me.Label78.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(84, 19)
        Me.Label78.TabIndex = 14
        Me.Label78.Text = "青ぷよ："
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label79.Location = New System.Drawing.Point(3, 91)
        Me.Label79.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(84, 19)
        Me.Label79.TabIndex = 16
        Me.Label79.Text = "黄ぷよ："
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label80.Location = New System.Drawing.Point(3, 113)
        Me.Label80.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(84, 19)
        Me.Label80.TabIndex = 18
        Me.Label80.Text = "紫ぷよ："
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label81.Location = New System.Drawing.Point(3, 135)
        Me.Label81.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(84, 19)
        Me.Label81.TabIndex = 20
        Me.Label81.Text = "おじゃまぷよ："
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabSimu
        '
        Me.tabSimu.Controls.Add(Me.grpSimu)
        Me.tabSimu.Location = New System.Drawing.Point(4, 22)
        Me.tabSimu.Name = "tabSimu"
        Me.tabSimu.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSimu.Size = New System.Drawing.Size(592, 432)
        Me.tabSimu.TabIndex = 2
        Me.tabSimu.Text = "Simu"
        Me.tabSimu.UseVisualStyleBackColor = True
        '
        'grpSimu
        '
        Me.grpSimu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSimu.Controls.Add(Me.TableLayoutPanel8)
        Me.grpSimu.Location = New System.Drawing.Point(6, 6)
        Me.grpSimu.Name = "grpSimu"
        Me.grpSimu.Size = New System.Drawing.Size(580, 161)
        Me.grpSimu.TabIndex = 16
        Me.grpSimu.TabStop = False
        Me.grpSimu.Text = "再生・処理"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Panel43, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel44, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel45, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel46, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel47, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel48, 0, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(568, 136)
        Me.TableLayoutPanel8.TabIndex = 12
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.txtSSetFirst)
        Me.Panel43.Controls.Add(Me.txtSOrderVisible)
        Me.Panel43.Controls.Add(Me.txtSClearOperation)
        Me.Panel43.Controls.Add(Me.txtSRandomOrder)
        Me.Panel43.Controls.Add(Me.txtSOjyamaInsert)
        Me.Panel43.Controls.Add(Me.txtSOjyamaDelete)
        Me.Panel43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel43.Location = New System.Drawing.Point(469, 0)
        Me.Panel43.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(99, 136)
        Me.Panel43.TabIndex = 5
        '
        'txtSSetFirst
        '
        Me.txtSSetFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSSetFirst.Location = New System.Drawing.Point(0, 113)
        Me.txtSSetFirst.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSSetFirst.MaxLength = 255
        Me.txtSSetFirst.Name = "txtSSetFirst"
        Me.txtSSetFirst.Size = New System.Drawing.Size(96, 19)
        Me.txtSSetFirst.TabIndex = 41
        Me.txtSSetFirst.TabStop = False
        '
        'txtSOrderVisible
        '
        Me.txtSOrderVisible.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOrderVisible.Location = New System.Drawing.Point(0, 3)
        Me.txtSOrderVisible.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtSOrderVisible.MaxLength = 255
        Me.txtSOrderVisible.Name = "txtSOrderVisible"
        Me.txtSOrderVisible.Size = New System.Drawing.Size(96, 19)
        Me.txtSOrderVisible.TabIndex = 36
        Me.txtSOrderVisible.TabStop = False
        '
        'txtSClearOperation
        '
        Me.txtSClearOperation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSClearOperation.Location = New System.Drawing.Point(0, 25)
        Me.txtSClearOperation.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSClearOperation.MaxLength = 255
        Me.txtSClearOperation.Name = "txtSClearOperation"
        Me.txtSClearOperation.Size = New System.Drawing.Size(96, 19)
        Me.txtSClearOperation.TabIndex = 37
        Me.txtSClearOperation.TabStop = False
        '
        'txtSRandomOrder
        '
        Me.txtSRandomOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSRandomOrder.Location = New System.Drawing.Point(0, 47)
        Me.txtSRandomOrder.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSRandomOrder.MaxLength = 255
        Me.txtSRandomOrder.Name = "txtSRandomOrder"
        Me.txtSRandomOrder.Size = New System.Drawing.Size(96, 19)
        Me.txtSRandomOrder.TabIndex = 38
        Me.txtSRandomOrder.TabStop = False
        '
        'txtSOjyamaInsert
        '
        Me.txtSOjyamaInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOjyamaInsert.Location = New System.Drawing.Point(0, 69)
        Me.txtSOjyamaInsert.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOjyamaInsert.MaxLength = 255
        Me.txtSOjyamaInsert.Name = "txtSOjyamaInsert"
        Me.txtSOjyamaInsert.Size = New System.Drawing.Size(96, 19)
        Me.txtSOjyamaInsert.TabIndex = 39
        Me.txtSOjyamaInsert.TabStop = False
        '
        'txtSOjyamaDelete
        '
        Me.txtSOjyamaDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOjyamaDelete.Location = New System.Drawing.Point(0, 91)
        Me.txtSOjyamaDelete.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOjyamaDelete.MaxLength = 255
        Me.txtSOjyamaDelete.Name = "txtSOjyamaDelete"
        Me.txtSOjyamaDelete.Size = New System.Drawing.Size(96, 19)
        Me.txtSOjyamaDelete.TabIndex = 40
        Me.txtSOjyamaDelete.TabStop = False
        '
        'Panel44
        '
        Me.Panel44.Controls.Add(Me.Label113)
        Me.Panel44.Controls.Add(Me.Label112)
        Me.Panel44.Controls.Add(Me.Label111)
        Me.Panel44.Controls.Add(Me.Label110)
        Me.Panel44.Controls.Add(Me.Label109)
        Me.Panel44.Controls.Add(Me.Label104)
        Me.Panel44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel44.Location = New System.Drawing.Point(379, 0)
        Me.Panel44.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(90, 136)
        Me.Panel44.TabIndex = 4
        '
        'Label113
        '
        Me.Label113.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label113.Location = New System.Drawing.Point(3, 113)
        Me.Label113.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(84, 19)
        Me.Label113.TabIndex = 34
        Me.Label113.Text = "最初に設定："
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label112.Location = New System.Drawing.Point(3, 91)
        Me.Label112.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(84, 19)
        Me.Label112.TabIndex = 33
        Me.Label112.Text = "おじゃま削除："
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label111
        '
        Me.Label111.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label111.Location = New System.Drawing.Point(3, 69)
        Me.Label111.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(84, 19)
        Me.Label111.TabIndex = 32
        Me.Label111.Text = "おじゃま挿入："
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label110
        '
        Me.Label110.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label110.Location = New System.Drawing.Point(3, 47)
        Me.Label110.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(84, 19)
        Me.Label110.TabIndex = 31
        Me.Label110.Text = "配色生成："
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label109
        '
        Me.Label109.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label109.Location = New System.Drawing.Point(3, 25)
        Me.Label109.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(84, 19)
        Me.Label109.TabIndex = 30
        Me.Label109.Text = "操作クリア："
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label104
        '
        Me.Label104.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label104.Location = New System.Drawing.Point(3, 3)
        Me.Label104.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(84, 19)
        Me.Label104.TabIndex = 29
        Me.Label104.Text = "譜表示切替："
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel45
        '
        Me.Panel45.Controls.Add(Me.txtSOperationMoveLeft)
        Me.Panel45.Controls.Add(Me.txtSOperationMoveRight)
        Me.Panel45.Controls.Add(Me.txtSOperationTurnLeft)
        Me.Panel45.Controls.Add(Me.txtSOperationTurnRight)
        Me.Panel45.Controls.Add(Me.txtSOperationPut)
        Me.Panel45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel45.Location = New System.Drawing.Point(281, 0)
        Me.Panel45.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(98, 136)
        Me.Panel45.TabIndex = 3
        '
        'txtSOperationMoveLeft
        '
        Me.txtSOperationMoveLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOperationMoveLeft.Location = New System.Drawing.Point(0, 3)
        Me.txtSOperationMoveLeft.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtSOperationMoveLeft.MaxLength = 255
        Me.txtSOperationMoveLeft.Name = "txtSOperationMoveLeft"
        Me.txtSOperationMoveLeft.Size = New System.Drawing.Size(95, 19)
        Me.txtSOperationMoveLeft.TabIndex = 27
        Me.txtSOperationMoveLeft.TabStop = False
        '
        'txtSOperationMoveRight
        '
        Me.txtSOperationMoveRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOperationMoveRight.Location = New System.Drawing.Point(0, 25)
        Me.txtSOperationMoveRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOperationMoveRight.MaxLength = 255
        Me.txtSOperationMoveRight.Name = "txtSOperationMoveRight"
        Me.txtSOperationMoveRight.Size = New System.Drawing.Size(95, 19)
        Me.txtSOperationMoveRight.TabIndex = 29
        Me.txtSOperationMoveRight.TabStop = False
        '
        'txtSOperationTurnLeft
        '
        Me.txtSOperationTurnLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOperationTurnLeft.Location = New System.Drawing.Point(0, 47)
        Me.txtSOperationTurnLeft.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOperationTurnLeft.MaxLength = 255
        Me.txtSOperationTurnLeft.Name = "txtSOperationTurnLeft"
        Me.txtSOperationTurnLeft.Size = New System.Drawing.Size(95, 19)
        Me.txtSOperationTurnLeft.TabIndex = 31
        Me.txtSOperationTurnLeft.TabStop = False
        '
        'txtSOperationTurnRight
        '
        Me.txtSOperationTurnRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    End Sub

End Class
