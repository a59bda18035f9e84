Partial Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeEditTab()
        '
        'Label51
        '
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "最初："
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label52.Location = New System.Drawing.Point(3, 25)
        Me.Label52.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(84, 19)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "戻る："
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label53.Location = New System.Drawing.Point(3, 47)
        Me.Label53.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(84, 19)
        Me.Label53.TabIndex = 12
        Me.Label53.Text = "進む："
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label54.Location = New System.Drawing.Point(3, 69)
        Me.Label54.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(84, 19)
        Me.Label54.TabIndex = 14
        Me.Label54.Text = "最後："
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpEditSelect
        '
        Me.grpEditSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditSelect.Controls.Add(Me.TableLayoutPanel2)
        Me.grpEditSelect.Location = New System.Drawing.Point(6, 173)
        Me.grpEditSelect.Name = "grpEditSelect"
        Me.grpEditSelect.Size = New System.Drawing.Size(580, 248)
        Me.grpEditSelect.TabIndex = 14
        Me.grpEditSelect.TabStop = False
        Me.grpEditSelect.Text = "選択"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel11, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel12, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel13, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel14, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel15, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel16, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(568, 223)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.txtESelectEE)
        Me.Panel11.Controls.Add(Me.txtESelectEL)
        Me.Panel11.Controls.Add(Me.txtESelectEW)
        Me.Panel11.Controls.Add(Me.txtESelectLeft)
        Me.Panel11.Controls.Add(Me.txtESelectEN)
        Me.Panel11.Controls.Add(Me.txtESelectUp)
        Me.Panel11.Controls.Add(Me.txtESelectDown)
        Me.Panel11.Controls.Add(Me.txtESelectRight)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(469, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(99, 223)
        Me.Panel11.TabIndex = 5
        '
        'txtESelectEE
        '
        Me.txtESelectEE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectEE.Location = New System.Drawing.Point(0, 179)
        Me.txtESelectEE.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectEE.MaxLength = 255
        Me.txtESelectEE.Name = "txtESelectEE"
        Me.txtESelectEE.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectEE.TabIndex = 65
        Me.txtESelectEE.TabStop = False
        '
        'txtESelectEL
        '
        Me.txtESelectEL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectEL.Location = New System.Drawing.Point(0, 157)
        Me.txtESelectEL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectEL.MaxLength = 255
        Me.txtESelectEL.Name = "txtESelectEL"
        Me.txtESelectEL.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectEL.TabIndex = 64
        Me.txtESelectEL.TabStop = False
        '
        'txtESelectEW
        '
        Me.txtESelectEW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectEW.Location = New System.Drawing.Point(0, 135)
        Me.txtESelectEW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectEW.MaxLength = 255
        Me.txtESelectEW.Name = "txtESelectEW"
        Me.txtESelectEW.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectEW.TabIndex = 59
        Me.txtESelectEW.TabStop = False
        '
        'txtESelectLeft
        '
        Me.txtESelectLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectLeft.Location = New System.Drawing.Point(0, 69)
        Me.txtESelectLeft.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectLeft.MaxLength = 255
        Me.txtESelectLeft.Name = "txtESelectLeft"
        Me.txtESelectLeft.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectLeft.TabIndex = 53
        Me.txtESelectLeft.TabStop = False
        '
        'txtESelectEN
        '
        Me.txtESelectEN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectEN.Location = New System.Drawing.Point(0, 113)
        Me.txtESelectEN.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectEN.MaxLength = 255
        Me.txtESelectEN.Name = "txtESelectEN"
        Me.txtESelectEN.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectEN.TabIndex = 57
        Me.txtESelectEN.TabStop = False
        '
        'txtESelectUp
        '
        Me.txtESelectUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectUp.Location = New System.Drawing.Point(0, 3)
        Me.txtESelectUp.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtESelectUp.MaxLength = 255
        Me.txtESelectUp.Name = "txtESelectUp"
        Me.txtESelectUp.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectUp.TabIndex = 47
        Me.txtESelectUp.TabStop = False
        '
        'txtESelectDown
        '
        Me.txtESelectDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectDown.Location = New System.Drawing.Point(0, 47)
        Me.txtESelectDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectDown.MaxLength = 255
        Me.txtESelectDown.Name = "txtESelectDown"
        Me.txtESelectDown.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectDown.TabIndex = 51
        Me.txtESelectDown.TabStop = False
        '
        'txtESelectRight
        '
        Me.txtESelectRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectRight.Location = New System.Drawing.Point(0, 25)
        Me.txtESelectRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectRight.MaxLength = 255
        Me.txtESelectRight.Name = "txtESelectRight"
        Me.txtESelectRight.Size = New System.Drawing.Size(96, 19)
        Me.txtESelectRight.TabIndex = 49
        Me.txtESelectRight.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label16)
        Me.Panel12.Controls.Add(Me.Label19)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label21)
        Me.Panel12.Controls.Add(Me.Label22)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.Label24)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(379, 0)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(90, 223)
        Me.Panel12.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 113)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 19)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Ｎ："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 135)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 19)
        Me.Label19.TabIndex = 64
        Me.Label19.Text = "Ｗ："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 157)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 19)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "Ｌ："
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.Location = New System.Drawing.Point(3, 3)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 19)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "↑："
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 179)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 19)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Ｅ："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.Location = New System.Drawing.Point(3, 25)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 19)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "→："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.Location = New System.Drawing.Point(3, 47)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(84, 19)
        Me.Label24.TabIndex = 52
        Me.Label24.Text = "↓："
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.Location = New System.Drawing.Point(3, 69)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 19)
        Me.Label25.TabIndex = 54
        Me.Label25.Text = "←："
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.txtESelect0)
        Me.Panel13.Controls.Add(Me.txtESelect1)
        Me.Panel13.Controls.Add(Me.txtESelect2)
        Me.Panel13.Controls.Add(Me.txtESelect3)
        Me.Panel13.Controls.Add(Me.txtESelect4)
        Me.Panel13.Controls.Add(Me.txtESelect5)
        Me.Panel13.Controls.Add(Me.txtESelect6)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel13.Location = New System.Drawing.Point(281, 0)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(98, 223)
        Me.Panel13.TabIndex = 3
        '
        'txtESelect0
        '
        Me.txtESelect0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect0.Location = New System.Drawing.Point(0, 3)
        Me.txtESelect0.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtESelect0.MaxLength = 255
        Me.txtESelect0.Name = "txtESelect0"
        Me.txtESelect0.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect0.TabIndex = 27
        Me.txtESelect0.TabStop = False
        '
        'txtESelect1
        '
        Me.txtESelect1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect1.Location = New System.Drawing.Point(0, 25)
        Me.txtESelect1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect1.MaxLength = 255
        Me.txtESelect1.Name = "txtESelect1"
        Me.txtESelect1.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect1.TabIndex = 29
        Me.txtESelect1.TabStop = False
        '
        'txtESelect2
        '
        Me.txtESelect2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect2.Location = New System.Drawing.Point(0, 47)
        Me.txtESelect2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect2.MaxLength = 255
        Me.txtESelect2.Name = "txtESelect2"
        Me.txtESelect2.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect2.TabIndex = 31
        Me.txtESelect2.TabStop = False
        '
        'txtESelect3
        '
        Me.txtESelect3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect3.Location = New System.Drawing.Point(0, 69)
        Me.txtESelect3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect3.MaxLength = 255
        Me.txtESelect3.Name = "txtESelect3"
        Me.txtESelect3.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect3.TabIndex = 33
        Me.txtESelect3.TabStop = False
        '
        'txtESelect4
        '
        Me.txtESelect4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect4.Location = New System.Drawing.Point(0, 91)
        Me.txtESelect4.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect4.MaxLength = 255
        Me.txtESelect4.Name = "txtESelect4"
        Me.txtESelect4.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect4.TabIndex = 35
        Me.txtESelect4.TabStop = False
        '
        'txtESelect5
        '
        Me.txtESelect5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect5.Location = New System.Drawing.Point(0, 113)
        Me.txtESelect5.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect5.MaxLength = 255
        Me.txtESelect5.Name = "txtESelect5"
        Me.txtESelect5.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect5.TabIndex = 37
        Me.txtESelect5.TabStop = False
        '
        'txtESelect6
        '
        Me.txtESelect6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelect6.Location = New System.Drawing.Point(0, 135)
        Me.txtESelect6.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelect6.MaxLength = 255
        Me.txtESelect6.Name = "txtESelect6"
        Me.txtESelect6.Size = New System.Drawing.Size(95, 19)
        Me.txtESelect6.TabIndex = 39
        Me.txtESelect6.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label27)
        Me.Panel14.Controls.Add(Me.Label28)
        Me.Panel14.Controls.Add(Me.Label29)
        Me.Panel14.Controls.Add(Me.Label30)
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.Label32)
        Me.Panel14.Controls.Add(Me.Label33)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel14.Location = New System.Drawing.Point(191, 0)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(90, 223)
        Me.Panel14.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.Location = New System.Drawing.Point(3, 3)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(84, 19)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "０："
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.Location = New System.Drawing.Point(3, 25)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(84, 19)
        Me.Label28.TabIndex = 30
        Me.Label28.Text = "１："
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.Location = New System.Drawing.Point(3, 47)
        Me.Label29.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 19)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "２："
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label30.Location = New System.Drawing.Point(3, 69)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 19)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "３："
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.Location = New System.Drawing.Point(3, 91)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 19)
        Me.Label31.TabIndex = 36
        Me.Label31.Text = "４："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.Location = New System.Drawing.Point(3, 113)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(84, 19)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "５："
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.Location = New System.Drawing.Point(3, 135)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 19)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "６："
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.txtESelectW)
        Me.Panel15.Controls.Add(Me.txtESelectT)
        Me.Panel15.Controls.Add(Me.txtESelectK)
        Me.Panel15.Controls.Add(Me.txtESelectS)
        Me.Panel15.Controls.Add(Me.txtESelectR)
        Me.Panel15.Controls.Add(Me.txtESelectG)
        Me.Panel15.Controls.Add(Me.txtESelectB)
        Me.Panel15.Controls.Add(Me.txtESelectY)
        Me.Panel15.Controls.Add(Me.txtESelectP)
        Me.Panel15.Controls.Add(Me.txtESelectO)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(90, 0)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(101, 223)
        Me.Panel15.TabIndex = 1
        '
        'txtESelectW
        '
        Me.txtESelectW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectW.Location = New System.Drawing.Point(0, 157)
        Me.txtESelectW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectW.MaxLength = 255
        Me.txtESelectW.Name = "txtESelectW"
        Me.txtESelectW.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectW.TabIndex = 27
        Me.txtESelectW.TabStop = False
        '
        'txtESelectT
        '
        Me.txtESelectT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectT.Location = New System.Drawing.Point(0, 179)
        Me.txtESelectT.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectT.MaxLength = 255
        Me.txtESelectT.Name = "txtESelectT"
        Me.txtESelectT.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectT.TabIndex = 28
        Me.txtESelectT.TabStop = False
        '
        'txtESelectK
        '
        Me.txtESelectK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectK.Location = New System.Drawing.Point(0, 201)
        Me.txtESelectK.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectK.MaxLength = 255
        Me.txtESelectK.Name = "txtESelectK"
        Me.txtESelectK.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectK.TabIndex = 29
        Me.txtESelectK.TabStop = False
        '
        'txtESelectS
        '
        Me.txtESelectS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectS.Location = New System.Drawing.Point(0, 3)
        Me.txtESelectS.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtESelectS.MaxLength = 255
        Me.txtESelectS.Name = "txtESelectS"
        Me.txtESelectS.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectS.TabIndex = 0
        Me.txtESelectS.TabStop = False
        '
        'txtESelectR
        '
        Me.txtESelectR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectR.Location = New System.Drawing.Point(0, 25)
        Me.txtESelectR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectR.MaxLength = 255
        Me.txtESelectR.Name = "txtESelectR"
        Me.txtESelectR.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectR.TabIndex = 9
        Me.txtESelectR.TabStop = False
        '
        'txtESelectG
        '
        Me.txtESelectG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectG.Location = New System.Drawing.Point(0, 47)
        Me.txtESelectG.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectG.MaxLength = 255
        Me.txtESelectG.Name = "txtESelectG"
        Me.txtESelectG.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectG.TabIndex = 11
        Me.txtESelectG.TabStop = False
        '
        'txtESelectB
        '
        Me.txtESelectB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectB.Location = New System.Drawing.Point(0, 69)
        Me.txtESelectB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectB.MaxLength = 255
        Me.txtESelectB.Name = "txtESelectB"
        Me.txtESelectB.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectB.TabIndex = 13
        Me.txtESelectB.TabStop = False
        '
        'txtESelectY
        '
        Me.txtESelectY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectY.Location = New System.Drawing.Point(0, 91)
        Me.txtESelectY.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectY.MaxLength = 255
        Me.txtESelectY.Name = "txtESelectY"
        Me.txtESelectY.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectY.TabIndex = 15
        Me.txtESelectY.TabStop = False
        '
        'txtESelectP
        '
        Me.txtESelectP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectP.Location = New System.Drawing.Point(0, 113)
        Me.txtESelectP.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectP.MaxLength = 255
        Me.txtESelectP.Name = "txtESelectP"
        Me.txtESelectP.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectP.TabIndex = 17
        Me.txtESelectP.TabStop = False
        '
        'txtESelectO
        '
        Me.txtESelectO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtESelectO.Location = New System.Drawing.Point(0, 135)
        Me.txtESelectO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtESelectO.MaxLength = 255
        Me.txtESelectO.Name = "txtESelectO"
        Me.txtESelectO.Size = New System.Drawing.Size(98, 19)
        Me.txtESelectO.TabIndex = 19
        Me.txtESelectO.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Label34)
        Me.Panel16.Controls.Add(Me.Label42)
        Me.Panel16.Controls.Add(Me.Label43)
        Me.Panel16.Controls.Add(Me.Label35)
        Me.Panel16.Controls.Add(Me.Label36)
        Me.Panel16.Controls.Add(Me.Label37)
        Me.Panel16.Controls.Add(Me.Label38)
        Me.Panel16.Controls.Add(Me.Label39)
        Me.Panel16.Controls.Add(Me.Label40)
        Me.Panel16.Controls.Add(Me.Label41)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(0, 0)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(90, 223)
        Me.Panel16.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.Location = New System.Drawing.Point(3, 157)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 19)
        Me.Label34.TabIndex = 27
        Me.Label34.Text = "壁："
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.Location = New System.Drawing.Point(3, 179)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(84, 19)
        Me.Label42.TabIndex = 28
        Me.Label42.Text = "鉄ぷよ："
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.Location = New System.Drawing.Point(3, 201)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(84, 19)
        Me.Label43.TabIndex = 29
        Me.Label43.Text = "固ぷよ："
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.Location = New System.Drawing.Point(3, 3)
        Me.Label35.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(84, 19)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "空白："
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.Location = New System.Drawing.Point(3, 25)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(84, 19)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "赤ぷよ："
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.Location = New System.Drawing.Point(3, 47)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(84, 19)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "緑ぷよ："
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label38.Location = New System.Drawing.Point(3, 69)
        Me.Label38.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(84, 19)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "青ぷよ："
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.Location = New System.Drawing.Point(3, 91)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(84, 19)
        Me.Label39.TabIndex = 16
        Me.Label39.Text = "黄ぷよ："
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.Location = New System.Drawing.Point(3, 113)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(84, 19)
        Me.Label40.TabIndex = 18
        Me.Label40.Text = "紫ぷよ："
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label41.Location = New System.Drawing.Point(3, 135)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(84, 19)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "おじゃまぷよ："
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabEditField
        '
        Me.tabEditField.Controls.Add(Me.grpEditField)
        Me.tabEditField.Controls.Add(Me.grpEditFieldC)
        Me.tabEditField.Location = New System.Drawing.Point(4, 22)
        Me.tabEditField.Name = "tabEditField"
        Me.tabEditField.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEditField.Size = New System.Drawing.Size(592, 432)
        Me.tabEditField.TabIndex = 4
        Me.tabEditField.Text = "Edit（ぷよ図）"
        Me.tabEditField.UseVisualStyleBackColor = True
        '
        'grpEditField
        '
        Me.grpEditField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditField.Controls.Add(Me.TableLayoutPanel6)
        Me.grpEditField.Location = New System.Drawing.Point(6, 6)
        Me.grpEditField.Name = "grpEditField"
        Me.grpEditField.Size = New System.Drawing.Size(580, 117)
        Me.grpEditField.TabIndex = 16
        Me.grpEditField.TabStop = False
        Me.grpEditField.Text = "移動・操作"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel7, 5, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel8, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel33, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel34, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel35, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel36, 0, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(568, 92)
        Me.TableLayoutPanel6.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.txtEFInsert)
        Me.Panel7.Controls.Add(Me.txtEFDelete)
        Me.Panel7.Controls.Add(Me.txtEFBack)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(469, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(99, 92)
        Me.Panel7.TabIndex = 5
        '
        'txtEFInsert
        '
        Me.txtEFInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFInsert.Location = New System.Drawing.Point(0, 3)
        Me.txtEFInsert.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEFInsert.MaxLength = 255
        Me.txtEFInsert.Name = "txtEFInsert"
        Me.txtEFInsert.Size = New System.Drawing.Size(96, 19)
        Me.txtEFInsert.TabIndex = 32
        Me.txtEFInsert.TabStop = False
        '
        'txtEFDelete
        '
        Me.txtEFDelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFDelete.Location = New System.Drawing.Point(0, 25)
        Me.txtEFDelete.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFDelete.MaxLength = 255
        Me.txtEFDelete.Name = "txtEFDelete"
        Me.txtEFDelete.Size = New System.Drawing.Size(96, 19)
        Me.txtEFDelete.TabIndex = 33
        Me.txtEFDelete.TabStop = False
        '
        'txtEFBack
        '
        Me.txtEFBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFBack.Location = New System.Drawing.Point(0, 47)
        Me.txtEFBack.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFBack.MaxLength = 255
        Me.txtEFBack.Name = "txtEFBack"
        Me.txtEFBack.Size = New System.Drawing.Size(96, 19)
        Me.txtEFBack.TabIndex = 34
        Me.txtEFBack.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.Label49)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(379, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(90, 92)
        Me.Panel8.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(3, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 19)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "ぷよ挿入："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Location = New System.Drawing.Point(3, 25)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 19)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "ぷよ削除："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label49.Location = New System.Drawing.Point(3, 47)
        Me.Label49.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(84, 19)
        Me.Label49.TabIndex = 35
        Me.Label49.Text = "下ぷよ削除："
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.txtEFMovePageUp)
        Me.Panel33.Controls.Add(Me.txtEFMovePageDown)
        Me.Panel33.Controls.Add(Me.txtEFMoveFirst)
        Me.Panel33.Controls.Add(Me.txtEFMoveLast)
        Me.Panel33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel33.Location = New System.Drawing.Point(281, 0)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(98, 92)
        Me.Panel33.TabIndex = 3
        '
        'txtEFMovePageUp
        '
        Me.txtEFMovePageUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMovePageUp.Location = New System.Drawing.Point(0, 3)
        Me.txtEFMovePageUp.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEFMovePageUp.MaxLength = 255
        Me.txtEFMovePageUp.Name = "txtEFMovePageUp"
        Me.txtEFMovePageUp.Size = New System.Drawing.Size(95, 19)
        Me.txtEFMovePageUp.TabIndex = 27
        Me.txtEFMovePageUp.TabStop = False
        '
        'txtEFMovePageDown
        '
        Me.txtEFMovePageDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMovePageDown.Location = New System.Drawing.Point(0, 25)
        Me.txtEFMovePageDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMovePageDown.MaxLength = 255
        Me.txtEFMovePageDown.Name = "txtEFMovePageDown"
        Me.txtEFMovePageDown.Size = New System.Drawing.Size(95, 19)
        Me.txtEFMovePageDown.TabIndex = 29
        Me.txtEFMovePageDown.TabStop = False
        '
        'txtEFMoveFirst
        '
        Me.txtEFMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveFirst.Location = New System.Drawing.Point(0, 47)
        Me.txtEFMoveFirst.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMoveFirst.MaxLength = 255
        Me.txtEFMoveFirst.Name = "txtEFMoveFirst"
        Me.txtEFMoveFirst.Size = New System.Drawing.Size(95, 19)
        Me.txtEFMoveFirst.TabIndex = 31
        Me.txtEFMoveFirst.TabStop = False
        '
        'txtEFMoveLast
        '
        Me.txtEFMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveLast.Location = New System.Drawing.Point(0, 69)
        Me.txtEFMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMoveLast.MaxLength = 255
        Me.txtEFMoveLast.Name = "txtEFMoveLast"
        Me.txtEFMoveLast.Size = New System.Drawing.Size(95, 19)
        Me.txtEFMoveLast.TabIndex = 33
        Me.txtEFMoveLast.TabStop = False
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Label1)
        Me.Panel34.Controls.Add(Me.Label2)
        Me.Panel34.Controls.Add(Me.Label3)
    End Sub
End Class
