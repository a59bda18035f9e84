Partial Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは、Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeEditFieldTab()
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.Label4)
        Me.Panel34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel34.Location = New System.Drawing.Point(191, 0)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(90, 92)
        Me.Panel34.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 19)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "５段上へ："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(3, 25)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 19)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "５段下へ："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 19)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "最上段へ："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(3, 69)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 19)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "最下段へ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.txtEFMoveLeft)
        Me.Panel35.Controls.Add(Me.txtEFMoveRight)
        Me.Panel35.Controls.Add(Me.txtEFMoveUp)
        Me.Panel35.Controls.Add(Me.txtEFMoveDown)
        Me.Panel35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel35.Location = New System.Drawing.Point(90, 0)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(101, 92)
        Me.Panel35.TabIndex = 1
        '
        'txtEFMoveLeft
        '
        Me.txtEFMoveLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveLeft.Location = New System.Drawing.Point(0, 3)
        Me.txtEFMoveLeft.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEFMoveLeft.MaxLength = 255
        Me.txtEFMoveLeft.Name = "txtEFMoveLeft"
        Me.txtEFMoveLeft.Size = New System.Drawing.Size(98, 19)
        Me.txtEFMoveLeft.TabIndex = 0
        Me.txtEFMoveLeft.TabStop = False
        '
        'txtEFMoveRight
        '
        Me.txtEFMoveRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveRight.Location = New System.Drawing.Point(0, 25)
        Me.txtEFMoveRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMoveRight.MaxLength = 255
        Me.txtEFMoveRight.Name = "txtEFMoveRight"
        Me.txtEFMoveRight.Size = New System.Drawing.Size(98, 19)
        Me.txtEFMoveRight.TabIndex = 9
        Me.txtEFMoveRight.TabStop = False
        '
        'txtEFMoveUp
        '
        Me.txtEFMoveUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveUp.Location = New System.Drawing.Point(0, 47)
        Me.txtEFMoveUp.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMoveUp.MaxLength = 255
        Me.txtEFMoveUp.Name = "txtEFMoveUp"
        Me.txtEFMoveUp.Size = New System.Drawing.Size(98, 19)
        Me.txtEFMoveUp.TabIndex = 11
        Me.txtEFMoveUp.TabStop = False
        '
        'txtEFMoveDown
        '
        Me.txtEFMoveDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFMoveDown.Location = New System.Drawing.Point(0, 69)
        Me.txtEFMoveDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFMoveDown.MaxLength = 255
        Me.txtEFMoveDown.Name = "txtEFMoveDown"
        Me.txtEFMoveDown.Size = New System.Drawing.Size(98, 19)
        Me.txtEFMoveDown.TabIndex = 13
        Me.txtEFMoveDown.TabStop = False
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.Label7)
        Me.Panel36.Controls.Add(Me.Label8)
        Me.Panel36.Controls.Add(Me.Label47)
        Me.Panel36.Controls.Add(Me.Label48)
        Me.Panel36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel36.Location = New System.Drawing.Point(0, 0)
        Me.Panel36.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(90, 92)
        Me.Panel36.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 19)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "左移動："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(3, 25)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 19)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "右移動："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.Location = New System.Drawing.Point(3, 47)
        Me.Label47.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(84, 19)
        Me.Label47.TabIndex = 12
        Me.Label47.Text = "上移動："
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.Location = New System.Drawing.Point(3, 69)
        Me.Label48.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(84, 19)
        Me.Label48.TabIndex = 14
        Me.Label48.Text = "下移動："
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpEditFieldC
        '
        Me.grpEditFieldC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditFieldC.Controls.Add(Me.TableLayoutPanel4)
        Me.grpEditFieldC.Location = New System.Drawing.Point(6, 129)
        Me.grpEditFieldC.Name = "grpEditFieldC"
        Me.grpEditFieldC.Size = New System.Drawing.Size(580, 270)
        Me.grpEditFieldC.TabIndex = 14
        Me.grpEditFieldC.TabStop = False
        Me.grpEditFieldC.Text = "変更"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel21, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel22, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel23, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel24, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel25, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel26, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(568, 245)
        Me.TableLayoutPanel4.TabIndex = 12
        '
        'Panel21
        '
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(469, 0)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(99, 245)
        Me.Panel21.TabIndex = 5
        '
        'Panel22
        '
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(379, 0)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(90, 245)
        Me.Panel22.TabIndex = 4
        '
        'Panel23
        '
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(281, 0)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(98, 245)
        Me.Panel23.TabIndex = 3
        '
        'Panel24
        '
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(191, 0)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(90, 245)
        Me.Panel24.TabIndex = 2
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.txtEFPuyoSel)
        Me.Panel25.Controls.Add(Me.txtEFPuyoS)
        Me.Panel25.Controls.Add(Me.txtEFPuyoR)
        Me.Panel25.Controls.Add(Me.txtEFPuyoG)
        Me.Panel25.Controls.Add(Me.txtEFPuyoB)
        Me.Panel25.Controls.Add(Me.txtEFPuyoY)
        Me.Panel25.Controls.Add(Me.txtEFPuyoP)
        Me.Panel25.Controls.Add(Me.txtEFPuyoO)
        Me.Panel25.Controls.Add(Me.txtEFPuyoW)
        Me.Panel25.Controls.Add(Me.txtEFPuyoT)
        Me.Panel25.Controls.Add(Me.txtEFPuyoK)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(90, 0)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(101, 245)
        Me.Panel25.TabIndex = 1
        '
        'txtEFPuyoSel
        '
        Me.txtEFPuyoSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoSel.Location = New System.Drawing.Point(0, 223)
        Me.txtEFPuyoSel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoSel.MaxLength = 255
        Me.txtEFPuyoSel.Name = "txtEFPuyoSel"
        Me.txtEFPuyoSel.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoSel.TabIndex = 26
        Me.txtEFPuyoSel.TabStop = False
        '
        'txtEFPuyoS
        '
        Me.txtEFPuyoS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoS.Location = New System.Drawing.Point(0, 3)
        Me.txtEFPuyoS.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEFPuyoS.MaxLength = 255
        Me.txtEFPuyoS.Name = "txtEFPuyoS"
        Me.txtEFPuyoS.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoS.TabIndex = 0
        Me.txtEFPuyoS.TabStop = False
        '
        'txtEFPuyoR
        '
        Me.txtEFPuyoR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoR.Location = New System.Drawing.Point(0, 25)
        Me.txtEFPuyoR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoR.MaxLength = 255
        Me.txtEFPuyoR.Name = "txtEFPuyoR"
        Me.txtEFPuyoR.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoR.TabIndex = 9
        Me.txtEFPuyoR.TabStop = False
        '
        'txtEFPuyoG
        '
        Me.txtEFPuyoG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoG.Location = New System.Drawing.Point(0, 47)
        Me.txtEFPuyoG.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoG.MaxLength = 255
        Me.txtEFPuyoG.Name = "txtEFPuyoG"
        Me.txtEFPuyoG.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoG.TabIndex = 11
        Me.txtEFPuyoG.TabStop = False
        '
        'txtEFPuyoB
        '
        Me.txtEFPuyoB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoB.Location = New System.Drawing.Point(0, 69)
        Me.txtEFPuyoB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoB.MaxLength = 255
        Me.txtEFPuyoB.Name = "txtEFPuyoB"
        Me.txtEFPuyoB.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoB.TabIndex = 13
        Me.txtEFPuyoB.TabStop = False
        '
        'txtEFPuyoY
        '
        Me.txtEFPuyoY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoY.Location = New System.Drawing.Point(0, 91)
        Me.txtEFPuyoY.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoY.MaxLength = 255
        Me.txtEFPuyoY.Name = "txtEFPuyoY"
        Me.txtEFPuyoY.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoY.TabIndex = 15
        Me.txtEFPuyoY.TabStop = False
        '
        'txtEFPuyoP
        '
        Me.txtEFPuyoP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoP.Location = New System.Drawing.Point(0, 113)
        Me.txtEFPuyoP.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoP.MaxLength = 255
        Me.txtEFPuyoP.Name = "txtEFPuyoP"
        Me.txtEFPuyoP.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoP.TabIndex = 17
        Me.txtEFPuyoP.TabStop = False
        '
        'txtEFPuyoO
        '
        Me.txtEFPuyoO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoO.Location = New System.Drawing.Point(0, 135)
        Me.txtEFPuyoO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoO.MaxLength = 255
        Me.txtEFPuyoO.Name = "txtEFPuyoO"
        Me.txtEFPuyoO.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoO.TabIndex = 19
        Me.txtEFPuyoO.TabStop = False
        '
        'txtEFPuyoW
        '
        Me.txtEFPuyoW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoW.Location = New System.Drawing.Point(0, 157)
        Me.txtEFPuyoW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoW.MaxLength = 255
        Me.txtEFPuyoW.Name = "txtEFPuyoW"
        Me.txtEFPuyoW.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoW.TabIndex = 21
        Me.txtEFPuyoW.TabStop = False
        '
        'txtEFPuyoT
        '
        Me.txtEFPuyoT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoT.Location = New System.Drawing.Point(0, 179)
        Me.txtEFPuyoT.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoT.MaxLength = 255
        Me.txtEFPuyoT.Name = "txtEFPuyoT"
        Me.txtEFPuyoT.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoT.TabIndex = 23
        Me.txtEFPuyoT.TabStop = False
        '
        'txtEFPuyoK
        '
        Me.txtEFPuyoK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEFPuyoK.Location = New System.Drawing.Point(0, 201)
        Me.txtEFPuyoK.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEFPuyoK.MaxLength = 255
        Me.txtEFPuyoK.Name = "txtEFPuyoK"
        Me.txtEFPuyoK.Size = New System.Drawing.Size(98, 19)
        Me.txtEFPuyoK.TabIndex = 25
        Me.txtEFPuyoK.TabStop = False
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Label58)
        Me.Panel26.Controls.Add(Me.Label59)
        Me.Panel26.Controls.Add(Me.Label60)
        Me.Panel26.Controls.Add(Me.Label61)
        Me.Panel26.Controls.Add(Me.Label62)
        Me.Panel26.Controls.Add(Me.Label63)
        Me.Panel26.Controls.Add(Me.Label64)
        Me.Panel26.Controls.Add(Me.Label65)
        Me.Panel26.Controls.Add(Me.Label66)
        Me.Panel26.Controls.Add(Me.Label67)
        Me.Panel26.Controls.Add(Me.Label90)
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(90, 245)
        Me.Panel26.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.Location = New System.Drawing.Point(3, 223)
        Me.Label58.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(84, 19)
        Me.Label58.TabIndex = 27
        Me.Label58.Text = "選択ぷよ："
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label59.Location = New System.Drawing.Point(3, 3)
        Me.Label59.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(84, 19)
        Me.Label59.TabIndex = 8
        Me.Label59.Text = "空白："
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label60.Location = New System.Drawing.Point(3, 25)
        Me.Label60.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(84, 19)
        Me.Label60.TabIndex = 10
        Me.Label60.Text = "赤ぷよ："
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label61.Location = New System.Drawing.Point(3, 47)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(84, 19)
        Me.Label61.TabIndex = 12
        Me.Label61.Text = "緑ぷよ："
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label62.Location = New System.Drawing.Point(3, 69)
        Me.Label62.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(84, 19)
        Me.Label62.TabIndex = 14
        Me.Label62.Text = "青ぷよ："
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label63.Location = New System.Drawing.Point(3, 91)
        Me.Label63.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(84, 19)
        Me.Label63.TabIndex = 16
        Me.Label63.Text = "黄ぷよ："
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label64.Location = New System.Drawing.Point(3, 113)
        Me.Label64.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(84, 19)
        Me.Label64.TabIndex = 18
        Me.Label64.Text = "紫ぷよ："
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.Location = New System.Drawing.Point(3, 135)
        Me.Label65.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(84, 19)
        Me.Label65.TabIndex = 20
        Me.Label65.Text = "おじゃまぷよ："
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label66.Location = New System.Drawing.Point(3, 157)
        Me.Label66.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(84, 19)
        Me.Label66.TabIndex = 22
        Me.Label66.Text = "壁："
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.Location = New System.Drawing.Point(3, 179)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(84, 19)
        Me.Label67.TabIndex = 24
        Me.Label67.Text = "鉄ぷよ："
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label90.Location = New System.Drawing.Point(3, 201)
        Me.Label90.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(84, 19)
        Me.Label90.TabIndex = 26
        Me.Label90.Text = "固ぷよ："
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabEditOrder
        '
        Me.tabEditOrder.Controls.Add(Me.grpEditOrder)
        Me.tabEditOrder.Controls.Add(Me.grpEditOrderC)
        Me.tabEditOrder.Location = New System.Drawing.Point(4, 22)
        Me.tabEditOrder.Name = "tabEditOrder"
        Me.tabEditOrder.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEditOrder.Size = New System.Drawing.Size(592, 432)
        Me.tabEditOrder.TabIndex = 5
        Me.tabEditOrder.Text = "Edit（ぷよ譜）"
        Me.tabEditOrder.UseVisualStyleBackColor = True
        '
        'grpEditOrder
        '
        Me.grpEditOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditOrder.Controls.Add(Me.TableLayoutPanel7)
        Me.grpEditOrder.Location = New System.Drawing.Point(6, 6)
        Me.grpEditOrder.Name = "grpEditOrder"
        Me.grpEditOrder.Size = New System.Drawing.Size(580, 117)
        Me.grpEditOrder.TabIndex = 17
        Me.grpEditOrder.TabStop = False
        Me.grpEditOrder.Text = "移動・操作"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel37, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel38, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel39, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel40, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel41, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel42, 0, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(568, 92)
        Me.TableLayoutPanel7.TabIndex = 12
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.txtEOInsert)
        Me.Panel37.Controls.Add(Me.txtEODelete)
        Me.Panel37.Controls.Add(Me.txtEOBack)
        Me.Panel37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel37.Location = New System.Drawing.Point(469, 0)
        Me.Panel37.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(99, 92)
        Me.Panel37.TabIndex = 5
        '
        'txtEOInsert
        '
        Me.txtEOInsert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOInsert.Location = New System.Drawing.Point(0, 3)
        Me.txtEOInsert.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEOInsert.MaxLength = 255
        Me.txtEOInsert.Name = "txtEOInsert"
        Me.txtEOInsert.Size = New System.Drawing.Size(96, 19)
        Me.txtEOInsert.TabIndex = 32
        Me.txtEOInsert.TabStop = False
        '
        'txtEODelete
        '
        Me.txtEODelete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEODelete.Location = New System.Drawing.Point(0, 25)
        Me.txtEODelete.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEODelete.MaxLength = 255
        Me.txtEODelete.Name = "txtEODelete"
        Me.txtEODelete.Size = New System.Drawing.Size(96, 19)
        Me.txtEODelete.TabIndex = 33
        Me.txtEODelete.TabStop = False
        '
        'txtEOBack
        '
        Me.txtEOBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOBack.Location = New System.Drawing.Point(0, 47)
        Me.txtEOBack.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOBack.MaxLength = 255
        Me.txtEOBack.Name = "txtEOBack"
        Me.txtEOBack.Size = New System.Drawing.Size(96, 19)
        Me.txtEOBack.TabIndex = 34
        Me.txtEOBack.TabStop = False
        '
        'Panel38
        '
        Me.Panel38.Controls.Add(Me.Label50)
        Me.Panel38.Controls.Add(Me.Label55)
        Me.Panel38.Controls.Add(Me.Label56)
        Me.Panel38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel38.Location = New System.Drawing.Point(379, 0)
        Me.Panel38.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(90, 92)
        Me.Panel38.TabIndex = 4
        '
        'Label50
        '
        Me.Label50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label50.Location = New System.Drawing.Point(3, 3)
        Me.Label50.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(84, 19)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "行挿入："
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label55.Location = New System.Drawing.Point(3, 25)
        Me.Label55.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(84, 19)
        Me.Label55.TabIndex = 34
        Me.Label55.Text = "行削除："
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label56.Location = New System.Drawing.Point(3, 47)
        Me.Label56.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(84, 19)
        Me.Label56.TabIndex = 35
        Me.Label56.Text = "前行削除："
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.txtEOMovePageUp)
        Me.Panel39.Controls.Add(Me.txtEOMovePageDown)
        Me.Panel39.Controls.Add(Me.txtEOMoveFirst)
        Me.Panel39.Controls.Add(Me.txtEOMoveLast)
        Me.Panel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel39.Location = New System.Drawing.Point(281, 0)
        Me.Panel39.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(98, 92)
        Me.Panel39.TabIndex = 3
        '
        'txtEOMovePageUp
        '
        Me.txtEOMovePageUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMovePageUp.Location = New System.Drawing.Point(0, 3)
        Me.txtEOMovePageUp.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEOMovePageUp.MaxLength = 255
        Me.txtEOMovePageUp.Name = "txtEOMovePageUp"
        Me.txtEOMovePageUp.Size = New System.Drawing.Size(95, 19)
        Me.txtEOMovePageUp.TabIndex = 27
        Me.txtEOMovePageUp.TabStop = False
        '
        'txtEOMovePageDown
        '
        Me.txtEOMovePageDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMovePageDown.Location = New System.Drawing.Point(0, 25)
        Me.txtEOMovePageDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMovePageDown.MaxLength = 255
        Me.txtEOMovePageDown.Name = "txtEOMovePageDown"
        Me.txtEOMovePageDown.Size = New System.Drawing.Size(95, 19)
        Me.txtEOMovePageDown.TabIndex = 29
        Me.txtEOMovePageDown.TabStop = False
        '
        'txtEOMoveFirst
        '
        Me.txtEOMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveFirst.Location = New System.Drawing.Point(0, 47)
        Me.txtEOMoveFirst.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMoveFirst.MaxLength = 255
        Me.txtEOMoveFirst.Name = "txtEOMoveFirst"
        Me.txtEOMoveFirst.Size = New System.Drawing.Size(95, 19)
        Me.txtEOMoveFirst.TabIndex = 31
        Me.txtEOMoveFirst.TabStop = False
        '
        'txtEOMoveLast
        '
        Me.txtEOMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveLast.Location = New System.Drawing.Point(0, 69)
        Me.txtEOMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMoveLast.MaxLength = 255
        Me.txtEOMoveLast.Name = "txtEOMoveLast"
        Me.txtEOMoveLast.Size = New System.Drawing.Size(95, 19)
        Me.txtEOMoveLast.TabIndex = 33
        Me.txtEOMoveLast.TabStop = False
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.Label57)
        Me.Panel40.Controls.Add(Me.Label82)
        Me.Panel40.Controls.Add(Me.Label93)
        Me.Panel40.Controls.Add(Me.Label94)
        Me.Panel40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel40.Location = New System.Drawing.Point(191, 0)
        Me.Panel40.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(90, 92)
        Me.Panel40.TabIndex = 2
        '
        'Label57
        '
        Me.Label57.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label57.Location = New System.Drawing.Point(3, 3)
        Me.Label57.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(84, 19)
        Me.Label57.TabIndex = 28
        Me.Label57.Text = "前ページへ："
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label82.Location = New System.Drawing.Point(3, 25)
        Me.Label82.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(84, 19)
        Me.Label82.TabIndex = 30
        Me.Label82.Text = "次ページへ："
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label93
        '
        Me.Label93.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label93.Location = New System.Drawing.Point(3, 47)
        Me.Label93.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(84, 19)
        Me.Label93.TabIndex = 32
        Me.Label93.Text = "最初の行へ："
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label94
        '
        Me.Label94.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label94.Location = New System.Drawing.Point(3, 69)
        Me.Label94.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(84, 19)
        Me.Label94.TabIndex = 34
        Me.Label94.Text = "最後の行へ："
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel41
        '
        Me.Panel41.Controls.Add(Me.txtEOMoveLeft)
        Me.Panel41.Controls.Add(Me.txtEOMoveRight)
        Me.Panel41.Controls.Add(Me.txtEOMoveUp)
        Me.Panel41.Controls.Add(Me.txtEOMoveDown)
        Me.Panel41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel41.Location = New System.Drawing.Point(90, 0)
        Me.Panel41.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(101, 92)
        Me.Panel41.TabIndex = 1
        '
        'txtEOMoveLeft
        '
        Me.txtEOMoveLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveLeft.Location = New System.Drawing.Point(0, 3)
        Me.txtEOMoveLeft.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEOMoveLeft.MaxLength = 255
        Me.txtEOMoveLeft.Name = "txtEOMoveLeft"
        Me.txtEOMoveLeft.Size = New System.Drawing.Size(98, 19)
        Me.txtEOMoveLeft.TabIndex = 0
        Me.txtEOMoveLeft.TabStop = False
        '
        'txtEOMoveRight
        '
        Me.txtEOMoveRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveRight.Location = New System.Drawing.Point(0, 25)
        Me.txtEOMoveRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMoveRight.MaxLength = 255
        Me.txtEOMoveRight.Name = "txtEOMoveRight"
        Me.txtEOMoveRight.Size = New System.Drawing.Size(98, 19)
        Me.txtEOMoveRight.TabIndex = 9
        Me.txtEOMoveRight.TabStop = False
        '
        'txtEOMoveUp
        '
        Me.txtEOMoveUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveUp.Location = New System.Drawing.Point(0, 47)
        Me.txtEOMoveUp.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMoveUp.MaxLength = 255
        Me.txtEOMoveUp.Name = "txtEOMoveUp"
        Me.txtEOMoveUp.Size = New System.Drawing.Size(98, 19)
        Me.txtEOMoveUp.TabIndex = 11
        Me.txtEOMoveUp.TabStop = False
        '
        'txtEOMoveDown
        '
        Me.txtEOMoveDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEOMoveDown.Location = New System.Drawing.Point(0, 69)
        Me.txtEOMoveDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEOMoveDown.MaxLength = 255
        Me.txtEOMoveDown.Name = "txtEOMoveDown"
        Me.txtEOMoveDown.Size = New System.Drawing.Size(98, 19)
        Me.txtEOMoveDown.TabIndex = 13
        Me.txtEOMoveDown.TabStop = False
        '
        'Panel42
        '
        Me.Panel42.Controls.Add(Me.Label95)
        Me.Panel42.Controls.Add(Me.Label96)
        Me.Panel42.Controls.Add(Me.Label97)
        Me.Panel42.Controls.Add(Me.Label98)
        Me.Panel42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel42.Location = New System.Drawing.Point(0, 0)
        Me.Panel42.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(90, 92)
        Me.Panel42.TabIndex = 0
        '
        'Label95
        '
        Me.Label95.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label95.Location = New System.Drawing.Point(3, 3)
        Me.Label95.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(84, 19)
        Me.Label95.TabIndex = 8
        Me.Label95.Text = "左移動："
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label96.Location = New System.Drawing.Point(3, 25)
        Me.Label96.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(84, 19)
        Me.Label96.TabIndex = 10
        Me.Label96.Text = "右移動："
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label97.Location = New System.Drawing.Point(3, 47)
        Me.Label97.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(84, 19)
        Me.Label97.TabIndex = 12
        Me.Label97.Text = "前行移動："
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label98.Location = New System.Drawing.Point(3, 69)
        Me.Label98.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(84, 19)
        Me.Label98.TabIndex = 14
        Me.Label98.Text = "次行移動："
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpEditOrderC
        '
        Me.grpEditOrderC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEditOrderC.Controls.Add(Me.TableLayoutPanel3)
        Me.grpEditOrderC.Location = New System.Drawing.Point(6, 129)
        Me.grpEditOrderC.Name = "grpEditOrderC"
        Me.grpEditOrderC.Size = New System.Drawing.Size(580, 270)
        Me.grpEditOrderC.TabIndex = 13
        Me.grpEditOrderC.TabStop = False
        Me.grpEditOrderC.Text = "変更"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel9, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel10, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel17, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel18, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel19, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel20, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(568, 245)
        Me.TableLayoutPanel3.TabIndex = 12
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.txtEOFlagSel)
        Me.Panel9.Controls.Add(Me.txtEOFlagE)
        Me.Panel9.Controls.Add(Me.txtEOFlagL)
        Me.Panel9.Controls.Add(Me.txtEODirSel)
        Me.Panel9.Controls.Add(Me.txtEOFlagW)
        Me.Panel9.Controls.Add(Me.txtEODirL)
        Me.Panel9.Controls.Add(Me.txtEOFlagN)
        Me.Panel9.Controls.Add(Me.txtEODirU)
        Me.Panel9.Controls.Add(Me.txtEODirD)
        Me.Panel9.Controls.Add(Me.txtEODirR)
    End Sub

End Class
