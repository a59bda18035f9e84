<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutputHtmlSettings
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
        Me.grpImage = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtWallB = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtWallRB = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtWallLB = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtWallR = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtWallL = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtWallRO = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtWallLO = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtPuyoE = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtImageExt = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtImageBack = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtImageFront = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtEndWin = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtEndEnd = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtEndLose = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDirL = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDirD = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDirR = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDirU = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNum9 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNum8 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNum7 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtNum6 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNum5 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNum4 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNum3 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNum2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNum1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNum0 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPuyoK = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPuyoT = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPuyoW = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPuyoO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPuyoP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPuyoY = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPuyoB = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPuyoG = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPuyoR = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPuyoS = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtFieldColLast = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtFieldColFirst = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFieldRowLast = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtFieldRowFirst = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtFieldLast = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtFieldFirst = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtOrderPutBack = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtOrderPutFront = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtOrderColorBack = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtOrderColorFront = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtOrderNoBack = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtOrderNoFront = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtOrderLineLast = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtOrderLineFirst = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtOrderLast = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtOrderFirst = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkUseNext = New System.Windows.Forms.CheckBox()
        Me.chkUseOrder = New System.Windows.Forms.CheckBox()
        Me.chkUseField = New System.Windows.Forms.CheckBox()
        Me.chkUsePuyoImage = New System.Windows.Forms.CheckBox()
        Me.chkUsePutImage = New System.Windows.Forms.CheckBox()
        Me.chkUseNoImage = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.grpTitle = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.grpImage.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.grpTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpImage
        '
        Me.grpImage.Controls.Add(Me.Label49)
        Me.grpImage.Controls.Add(Me.txtWallB)
        Me.grpImage.Controls.Add(Me.Label50)
        Me.grpImage.Controls.Add(Me.txtWallRB)
        Me.grpImage.Controls.Add(Me.Label51)
        Me.grpImage.Controls.Add(Me.txtWallLB)
        Me.grpImage.Controls.Add(Me.Label52)
        Me.grpImage.Controls.Add(Me.txtWallR)
        Me.grpImage.Controls.Add(Me.Label53)
        Me.grpImage.Controls.Add(Me.txtWallL)
        Me.grpImage.Controls.Add(Me.Label54)
        Me.grpImage.Controls.Add(Me.txtWallRO)
        Me.grpImage.Controls.Add(Me.Label55)
        Me.grpImage.Controls.Add(Me.txtWallLO)
        Me.grpImage.Controls.Add(Me.Label56)
        Me.grpImage.Controls.Add(Me.txtPuyoE)
        Me.grpImage.Controls.Add(Me.Label25)
        Me.grpImage.Controls.Add(Me.txtImageExt)
        Me.grpImage.Controls.Add(Me.Label29)
        Me.grpImage.Controls.Add(Me.txtImageBack)
        Me.grpImage.Controls.Add(Me.Label30)
        Me.grpImage.Controls.Add(Me.txtImageFront)
        Me.grpImage.Controls.Add(Me.Label28)
        Me.grpImage.Controls.Add(Me.txtEndWin)
        Me.grpImage.Controls.Add(Me.Label26)
        Me.grpImage.Controls.Add(Me.txtEndEnd)
        Me.grpImage.Controls.Add(Me.Label27)
        Me.grpImage.Controls.Add(Me.txtEndLose)
        Me.grpImage.Controls.Add(Me.Label21)
        Me.grpImage.Controls.Add(Me.txtDirL)
        Me.grpImage.Controls.Add(Me.Label22)
        Me.grpImage.Controls.Add(Me.txtDirD)
        Me.grpImage.Controls.Add(Me.Label23)
        Me.grpImage.Controls.Add(Me.txtDirR)
        Me.grpImage.Controls.Add(Me.Label24)
        Me.grpImage.Controls.Add(Me.txtDirU)
        Me.grpImage.Controls.Add(Me.Label11)
        Me.grpImage.Controls.Add(Me.txtNum9)
        Me.grpImage.Controls.Add(Me.Label12)
        Me.grpImage.Controls.Add(Me.txtNum8)
        Me.grpImage.Controls.Add(Me.Label13)
        Me.grpImage.Controls.Add(Me.txtNum7)
        Me.grpImage.Controls.Add(Me.Label14)
        Me.grpImage.Controls.Add(Me.txtNum6)
        Me.grpImage.Controls.Add(Me.Label15)
        Me.grpImage.Controls.Add(Me.txtNum5)
        Me.grpImage.Controls.Add(Me.Label16)
        Me.grpImage.Controls.Add(Me.txtNum4)
        Me.grpImage.Controls.Add(Me.Label17)
        Me.grpImage.Controls.Add(Me.txtNum3)
        Me.grpImage.Controls.Add(Me.Label18)
        Me.grpImage.Controls.Add(Me.txtNum2)
        Me.grpImage.Controls.Add(Me.Label19)
        Me.grpImage.Controls.Add(Me.txtNum1)
        Me.grpImage.Controls.Add(Me.Label20)
        Me.grpImage.Controls.Add(Me.txtNum0)
        Me.grpImage.Controls.Add(Me.Label10)
        Me.grpImage.Controls.Add(Me.txtPuyoK)
        Me.grpImage.Controls.Add(Me.Label9)
        Me.grpImage.Controls.Add(Me.txtPuyoT)
        Me.grpImage.Controls.Add(Me.Label8)
        Me.grpImage.Controls.Add(Me.txtPuyoW)
        Me.grpImage.Controls.Add(Me.Label7)
        Me.grpImage.Controls.Add(Me.txtPuyoO)
        Me.grpImage.Controls.Add(Me.Label6)
        Me.grpImage.Controls.Add(Me.txtPuyoP)
        Me.grpImage.Controls.Add(Me.Label5)
        Me.grpImage.Controls.Add(Me.txtPuyoY)
        Me.grpImage.Controls.Add(Me.Label4)
        Me.grpImage.Controls.Add(Me.txtPuyoB)
        Me.grpImage.Controls.Add(Me.Label3)
        Me.grpImage.Controls.Add(Me.txtPuyoG)
        Me.grpImage.Controls.Add(Me.Label2)
        Me.grpImage.Controls.Add(Me.txtPuyoR)
        Me.grpImage.Controls.Add(Me.Label1)
        Me.grpImage.Controls.Add(Me.txtPuyoS)
        Me.grpImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpImage.Location = New System.Drawing.Point(3, 3)
        Me.grpImage.Name = "grpImage"
        Me.grpImage.Size = New System.Drawing.Size(560, 246)
        Me.grpImage.TabIndex = 0
        Me.grpImage.TabStop = False
        Me.grpImage.Text = "文字・画像"
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(129, 172)
        Me.Label49.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(74, 19)
        Me.Label49.TabIndex = 86
        Me.Label49.Text = "下壁："
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallB
        '
        Me.txtWallB.Location = New System.Drawing.Point(206, 172)
        Me.txtWallB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallB.MaxLength = 255
        Me.txtWallB.Name = "txtWallB"
        Me.txtWallB.Size = New System.Drawing.Size(40, 19)
        Me.txtWallB.TabIndex = 85
        Me.txtWallB.TabStop = False
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(129, 150)
        Me.Label50.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 19)
        Me.Label50.TabIndex = 84
        Me.Label50.Text = "右下壁："
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallRB
        '
        Me.txtWallRB.Location = New System.Drawing.Point(206, 150)
        Me.txtWallRB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallRB.MaxLength = 255
        Me.txtWallRB.Name = "txtWallRB"
        Me.txtWallRB.Size = New System.Drawing.Size(40, 19)
        Me.txtWallRB.TabIndex = 83
        Me.txtWallRB.TabStop = False
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(129, 128)
        Me.Label51.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(74, 19)
        Me.Label51.TabIndex = 82
        Me.Label51.Text = "左下壁："
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallLB
        '
        Me.txtWallLB.Location = New System.Drawing.Point(206, 128)
        Me.txtWallLB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallLB.MaxLength = 255
        Me.txtWallLB.Name = "txtWallLB"
        Me.txtWallLB.Size = New System.Drawing.Size(40, 19)
        Me.txtWallLB.TabIndex = 81
        Me.txtWallLB.TabStop = False
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(129, 106)
        Me.Label52.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(74, 19)
        Me.Label52.TabIndex = 80
        Me.Label52.Text = "右壁："
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallR
        '
        Me.txtWallR.Location = New System.Drawing.Point(206, 106)
        Me.txtWallR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallR.MaxLength = 255
        Me.txtWallR.Name = "txtWallR"
        Me.txtWallR.Size = New System.Drawing.Size(40, 19)
        Me.txtWallR.TabIndex = 79
        Me.txtWallR.TabStop = False
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(129, 84)
        Me.Label53.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(74, 19)
        Me.Label53.TabIndex = 78
        Me.Label53.Text = "左壁："
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallL
        '
        Me.txtWallL.Location = New System.Drawing.Point(206, 84)
        Me.txtWallL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallL.MaxLength = 255
        Me.txtWallL.Name = "txtWallL"
        Me.txtWallL.Size = New System.Drawing.Size(40, 19)
        Me.txtWallL.TabIndex = 77
        Me.txtWallL.TabStop = False
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(129, 62)
        Me.Label54.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(74, 19)
        Me.Label54.TabIndex = 76
        Me.Label54.Text = "右外壁："
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallRO
        '
        Me.txtWallRO.Location = New System.Drawing.Point(206, 62)
        Me.txtWallRO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallRO.MaxLength = 255
        Me.txtWallRO.Name = "txtWallRO"
        Me.txtWallRO.Size = New System.Drawing.Size(40, 19)
        Me.txtWallRO.TabIndex = 75
        Me.txtWallRO.TabStop = False
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(129, 40)
        Me.Label55.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(74, 19)
        Me.Label55.TabIndex = 74
        Me.Label55.Text = "左外壁："
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWallLO
        '
        Me.txtWallLO.Location = New System.Drawing.Point(206, 40)
        Me.txtWallLO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtWallLO.MaxLength = 255
        Me.txtWallLO.Name = "txtWallLO"
        Me.txtWallLO.Size = New System.Drawing.Size(40, 19)
        Me.txtWallLO.TabIndex = 73
        Me.txtWallLO.TabStop = False
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(129, 18)
        Me.Label56.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(74, 19)
        Me.Label56.TabIndex = 72
        Me.Label56.Text = "消滅："
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoE
        '
        Me.txtPuyoE.Location = New System.Drawing.Point(206, 18)
        Me.txtPuyoE.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtPuyoE.MaxLength = 255
        Me.txtPuyoE.Name = "txtPuyoE"
        Me.txtPuyoE.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoE.TabIndex = 71
        Me.txtPuyoE.TabStop = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(361, 172)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 19)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "拡張子："
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImageExt
        '
        Me.txtImageExt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageExt.Location = New System.Drawing.Point(428, 172)
        Me.txtImageExt.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtImageExt.MaxLength = 255
        Me.txtImageExt.Name = "txtImageExt"
        Me.txtImageExt.Size = New System.Drawing.Size(123, 19)
        Me.txtImageExt.TabIndex = 69
        Me.txtImageExt.TabStop = False
        Me.txtImageExt.Text = ".png"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(361, 216)
        Me.Label29.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 19)
        Me.Label29.TabIndex = 68
        Me.Label29.Text = "画像の後："
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImageBack
        '
        Me.txtImageBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageBack.Location = New System.Drawing.Point(428, 216)
        Me.txtImageBack.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtImageBack.MaxLength = 255
        Me.txtImageBack.Name = "txtImageBack"
        Me.txtImageBack.Size = New System.Drawing.Size(123, 19)
        Me.txtImageBack.TabIndex = 67
        Me.txtImageBack.TabStop = False
        Me.txtImageBack.Text = """ />"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(361, 194)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 19)
        Me.Label30.TabIndex = 66
        Me.Label30.Text = "画像の前："
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtImageFront
        '
        Me.txtImageFront.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageFront.Location = New System.Drawing.Point(428, 194)
        Me.txtImageFront.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtImageFront.MaxLength = 255
        Me.txtImageFront.Name = "txtImageFront"
        Me.txtImageFront.Size = New System.Drawing.Size(123, 19)
        Me.txtImageFront.TabIndex = 65
        Me.txtImageFront.TabStop = False
        Me.txtImageFront.Text = "<img src="""
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(361, 106)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 19)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "Win："
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndWin
        '
        Me.txtEndWin.Location = New System.Drawing.Point(428, 106)
        Me.txtEndWin.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEndWin.MaxLength = 255
        Me.txtEndWin.Name = "txtEndWin"
        Me.txtEndWin.Size = New System.Drawing.Size(40, 19)
        Me.txtEndWin.TabIndex = 63
        Me.txtEndWin.TabStop = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(361, 150)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(64, 19)
        Me.Label26.TabIndex = 60
        Me.Label26.Text = "End："
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndEnd
        '
        Me.txtEndEnd.Location = New System.Drawing.Point(428, 150)
        Me.txtEndEnd.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEndEnd.MaxLength = 255
        Me.txtEndEnd.Name = "txtEndEnd"
        Me.txtEndEnd.Size = New System.Drawing.Size(40, 19)
        Me.txtEndEnd.TabIndex = 59
        Me.txtEndEnd.TabStop = False
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(361, 128)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 19)
        Me.Label27.TabIndex = 58
        Me.Label27.Text = "Lose："
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEndLose
        '
        Me.txtEndLose.Location = New System.Drawing.Point(428, 128)
        Me.txtEndLose.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEndLose.MaxLength = 255
        Me.txtEndLose.Name = "txtEndLose"
        Me.txtEndLose.Size = New System.Drawing.Size(40, 19)
        Me.txtEndLose.TabIndex = 57
        Me.txtEndLose.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(361, 84)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 19)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "←："
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirL
        '
        Me.txtDirL.Location = New System.Drawing.Point(428, 84)
        Me.txtDirL.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtDirL.MaxLength = 255
        Me.txtDirL.Name = "txtDirL"
        Me.txtDirL.Size = New System.Drawing.Size(40, 19)
        Me.txtDirL.TabIndex = 53
        Me.txtDirL.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(361, 62)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 19)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "↓："
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirD
        '
        Me.txtDirD.Location = New System.Drawing.Point(428, 62)
        Me.txtDirD.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtDirD.MaxLength = 255
        Me.txtDirD.Name = "txtDirD"
        Me.txtDirD.Size = New System.Drawing.Size(40, 19)
        Me.txtDirD.TabIndex = 51
        Me.txtDirD.TabStop = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(361, 40)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 19)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "→："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirR
        '
        Me.txtDirR.Location = New System.Drawing.Point(428, 40)
        Me.txtDirR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtDirR.MaxLength = 255
        Me.txtDirR.Name = "txtDirR"
        Me.txtDirR.Size = New System.Drawing.Size(40, 19)
        Me.txtDirR.TabIndex = 49
        Me.txtDirR.TabStop = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(361, 18)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 19)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "↑："
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDirU
        '
        Me.txtDirU.Location = New System.Drawing.Point(428, 18)
        Me.txtDirU.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtDirU.MaxLength = 255
        Me.txtDirU.Name = "txtDirU"
        Me.txtDirU.Size = New System.Drawing.Size(40, 19)
        Me.txtDirU.TabIndex = 47
        Me.txtDirU.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(252, 216)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 19)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "９："
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum9
        '
        Me.txtNum9.Location = New System.Drawing.Point(315, 216)
        Me.txtNum9.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum9.MaxLength = 255
        Me.txtNum9.Name = "txtNum9"
        Me.txtNum9.Size = New System.Drawing.Size(40, 19)
        Me.txtNum9.TabIndex = 45
        Me.txtNum9.TabStop = False
        Me.txtNum9.Text = "9"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(252, 194)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 19)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "８："
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum8
        '
        Me.txtNum8.Location = New System.Drawing.Point(315, 194)
        Me.txtNum8.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum8.MaxLength = 255
        Me.txtNum8.Name = "txtNum8"
        Me.txtNum8.Size = New System.Drawing.Size(40, 19)
        Me.txtNum8.TabIndex = 43
        Me.txtNum8.TabStop = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(252, 172)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 19)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "７："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum7
        '
        Me.txtNum7.Location = New System.Drawing.Point(315, 172)
        Me.txtNum7.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum7.MaxLength = 255
        Me.txtNum7.Name = "txtNum7"
        Me.txtNum7.Size = New System.Drawing.Size(40, 19)
        Me.txtNum7.TabIndex = 41
        Me.txtNum7.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(252, 150)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 19)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "６："
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum6
        '
        Me.txtNum6.Location = New System.Drawing.Point(315, 150)
        Me.txtNum6.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum6.MaxLength = 255
        Me.txtNum6.Name = "txtNum6"
        Me.txtNum6.Size = New System.Drawing.Size(40, 19)
        Me.txtNum6.TabIndex = 39
        Me.txtNum6.TabStop = False
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(252, 128)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 19)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "５："
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum5
        '
        Me.txtNum5.Location = New System.Drawing.Point(315, 128)
        Me.txtNum5.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum5.MaxLength = 255
        Me.txtNum5.Name = "txtNum5"
        Me.txtNum5.Size = New System.Drawing.Size(40, 19)
        Me.txtNum5.TabIndex = 37
        Me.txtNum5.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(252, 106)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 19)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "４："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum4
        '
        Me.txtNum4.Location = New System.Drawing.Point(315, 106)
        Me.txtNum4.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum4.MaxLength = 255
        Me.txtNum4.Name = "txtNum4"
        Me.txtNum4.Size = New System.Drawing.Size(40, 19)
        Me.txtNum4.TabIndex = 35
        Me.txtNum4.TabStop = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(252, 84)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 19)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "３："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum3
        '
        Me.txtNum3.Location = New System.Drawing.Point(315, 84)
        Me.txtNum3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum3.MaxLength = 255
        Me.txtNum3.Name = "txtNum3"
        Me.txtNum3.Size = New System.Drawing.Size(40, 19)
        Me.txtNum3.TabIndex = 33
        Me.txtNum3.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(252, 62)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 19)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "２："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum2
        '
        Me.txtNum2.Location = New System.Drawing.Point(315, 62)
        Me.txtNum2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum2.MaxLength = 255
        Me.txtNum2.Name = "txtNum2"
        Me.txtNum2.Size = New System.Drawing.Size(40, 19)
        Me.txtNum2.TabIndex = 31
        Me.txtNum2.TabStop = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(252, 40)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 19)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "１："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum1
        '
        Me.txtNum1.Location = New System.Drawing.Point(315, 40)
        Me.txtNum1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNum1.MaxLength = 255
        Me.txtNum1.Name = "txtNum1"
        Me.txtNum1.Size = New System.Drawing.Size(40, 19)
        Me.txtNum1.TabIndex = 29
        Me.txtNum1.TabStop = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(252, 18)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 19)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "０："
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNum0
        '
        Me.txtNum0.Location = New System.Drawing.Point(315, 18)
        Me.txtNum0.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtNum0.MaxLength = 255
        Me.txtNum0.Name = "txtNum0"
        Me.txtNum0.Size = New System.Drawing.Size(40, 19)
        Me.txtNum0.TabIndex = 27
        Me.txtNum0.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 216)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 19)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "固ぷよ："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoK
        '
        Me.txtPuyoK.Location = New System.Drawing.Point(83, 216)
        Me.txtPuyoK.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoK.MaxLength = 255
        Me.txtPuyoK.Name = "txtPuyoK"
        Me.txtPuyoK.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoK.TabIndex = 25
        Me.txtPuyoK.TabStop = False
        Me.txtPuyoK.Text = "k"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 194)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 19)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "鉄ぷよ："
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoT
        '
        Me.txtPuyoT.Location = New System.Drawing.Point(83, 194)
        Me.txtPuyoT.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoT.MaxLength = 255
        Me.txtPuyoT.Name = "txtPuyoT"
        Me.txtPuyoT.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoT.TabIndex = 23
        Me.txtPuyoT.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 172)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 19)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "壁："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoW
        '
        Me.txtPuyoW.Location = New System.Drawing.Point(83, 172)
        Me.txtPuyoW.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoW.MaxLength = 255
        Me.txtPuyoW.Name = "txtPuyoW"
        Me.txtPuyoW.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoW.TabIndex = 21
        Me.txtPuyoW.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 150)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 19)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "おじゃまぷよ："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoO
        '
        Me.txtPuyoO.Location = New System.Drawing.Point(83, 150)
        Me.txtPuyoO.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoO.MaxLength = 255
        Me.txtPuyoO.Name = "txtPuyoO"
        Me.txtPuyoO.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoO.TabIndex = 19
        Me.txtPuyoO.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 128)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 19)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "紫ぷよ："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoP
        '
        Me.txtPuyoP.Location = New System.Drawing.Point(83, 128)
        Me.txtPuyoP.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoP.MaxLength = 255
        Me.txtPuyoP.Name = "txtPuyoP"
        Me.txtPuyoP.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoP.TabIndex = 17
        Me.txtPuyoP.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 106)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 19)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "黄ぷよ："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoY
        '
        Me.txtPuyoY.Location = New System.Drawing.Point(83, 106)
        Me.txtPuyoY.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoY.MaxLength = 255
        Me.txtPuyoY.Name = "txtPuyoY"
        Me.txtPuyoY.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoY.TabIndex = 15
        Me.txtPuyoY.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 84)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 19)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "青ぷよ："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoB
        '
        Me.txtPuyoB.Location = New System.Drawing.Point(83, 84)
        Me.txtPuyoB.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoB.MaxLength = 255
        Me.txtPuyoB.Name = "txtPuyoB"
        Me.txtPuyoB.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoB.TabIndex = 13
        Me.txtPuyoB.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 19)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "緑ぷよ："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoG
        '
        Me.txtPuyoG.Location = New System.Drawing.Point(83, 62)
        Me.txtPuyoG.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoG.MaxLength = 255
        Me.txtPuyoG.Name = "txtPuyoG"
        Me.txtPuyoG.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoG.TabIndex = 11
        Me.txtPuyoG.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 19)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "赤ぷよ："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoR
        '
        Me.txtPuyoR.Location = New System.Drawing.Point(83, 40)
        Me.txtPuyoR.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtPuyoR.MaxLength = 255
        Me.txtPuyoR.Name = "txtPuyoR"
        Me.txtPuyoR.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoR.TabIndex = 9
        Me.txtPuyoR.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "空白："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPuyoS
        '
        Me.txtPuyoS.Location = New System.Drawing.Point(83, 18)
        Me.txtPuyoS.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtPuyoS.MaxLength = 255
        Me.txtPuyoS.Name = "txtPuyoS"
        Me.txtPuyoS.Size = New System.Drawing.Size(40, 19)
        Me.txtPuyoS.TabIndex = 0
        Me.txtPuyoS.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(497, 576)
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
        Me.btnOK.Location = New System.Drawing.Point(419, 576)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 34
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.txtFieldColLast)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.txtFieldColFirst)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.txtFieldRowLast)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.txtFieldRowFirst)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.txtFieldLast)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.txtFieldFirst)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 158)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ぷよ図"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(6, 128)
        Me.Label35.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(74, 19)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "列の最後："
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldColLast
        '
        Me.txtFieldColLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldColLast.Location = New System.Drawing.Point(83, 128)
        Me.txtFieldColLast.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtFieldColLast.Name = "txtFieldColLast"
        Me.txtFieldColLast.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldColLast.TabIndex = 17
        Me.txtFieldColLast.TabStop = False
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(6, 106)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(74, 19)
        Me.Label34.TabIndex = 16
        Me.Label34.Text = "列の最初："
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldColFirst
        '
        Me.txtFieldColFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldColFirst.Location = New System.Drawing.Point(83, 106)
        Me.txtFieldColFirst.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtFieldColFirst.Name = "txtFieldColFirst"
        Me.txtFieldColFirst.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldColFirst.TabIndex = 15
        Me.txtFieldColFirst.TabStop = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 84)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 19)
        Me.Label33.TabIndex = 14
        Me.Label33.Text = "段の最後："
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldRowLast
        '
        Me.txtFieldRowLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldRowLast.Location = New System.Drawing.Point(83, 84)
        Me.txtFieldRowLast.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtFieldRowLast.Name = "txtFieldRowLast"
        Me.txtFieldRowLast.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldRowLast.TabIndex = 13
        Me.txtFieldRowLast.TabStop = False
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 62)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 19)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "段の最初："
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldRowFirst
        '
        Me.txtFieldRowFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldRowFirst.Location = New System.Drawing.Point(83, 62)
        Me.txtFieldRowFirst.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtFieldRowFirst.Name = "txtFieldRowFirst"
        Me.txtFieldRowFirst.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldRowFirst.TabIndex = 11
        Me.txtFieldRowFirst.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 40)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 19)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "最後："
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldLast
        '
        Me.txtFieldLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldLast.Location = New System.Drawing.Point(83, 40)
        Me.txtFieldLast.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtFieldLast.Name = "txtFieldLast"
        Me.txtFieldLast.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldLast.TabIndex = 9
        Me.txtFieldLast.TabStop = False
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(6, 18)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 19)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "最初："
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFieldFirst
        '
        Me.txtFieldFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldFirst.Location = New System.Drawing.Point(83, 18)
        Me.txtFieldFirst.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtFieldFirst.Name = "txtFieldFirst"
        Me.txtFieldFirst.Size = New System.Drawing.Size(185, 19)
        Me.txtFieldFirst.TabIndex = 0
        Me.txtFieldFirst.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.txtOrderPutBack)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.txtOrderPutFront)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.txtOrderColorBack)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.txtOrderColorFront)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.txtOrderNoBack)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.txtOrderNoFront)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.txtOrderLineLast)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.txtOrderLineFirst)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.txtOrderLast)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.txtOrderFirst)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(277, 250)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ぷよ譜"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 216)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(74, 19)
        Me.Label45.TabIndex = 26
        Me.Label45.Text = "設置の後："
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderPutBack
        '
        Me.txtOrderPutBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderPutBack.Location = New System.Drawing.Point(83, 216)
        Me.txtOrderPutBack.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderPutBack.Name = "txtOrderPutBack"
        Me.txtOrderPutBack.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderPutBack.TabIndex = 25
        Me.txtOrderPutBack.TabStop = False
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(6, 194)
        Me.Label46.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(74, 19)
        Me.Label46.TabIndex = 24
        Me.Label46.Text = "設置の前："
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderPutFront
        '
        Me.txtOrderPutFront.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderPutFront.Location = New System.Drawing.Point(83, 194)
        Me.txtOrderPutFront.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderPutFront.Name = "txtOrderPutFront"
        Me.txtOrderPutFront.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderPutFront.TabIndex = 23
        Me.txtOrderPutFront.TabStop = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(6, 172)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 19)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "配色の後："
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderColorBack
        '
        Me.txtOrderColorBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderColorBack.Location = New System.Drawing.Point(83, 172)
        Me.txtOrderColorBack.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderColorBack.Name = "txtOrderColorBack"
        Me.txtOrderColorBack.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderColorBack.TabIndex = 21
        Me.txtOrderColorBack.TabStop = False
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 150)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(74, 19)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "配色の前："
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderColorFront
        '
        Me.txtOrderColorFront.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderColorFront.Location = New System.Drawing.Point(83, 150)
        Me.txtOrderColorFront.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderColorFront.Name = "txtOrderColorFront"
        Me.txtOrderColorFront.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderColorFront.TabIndex = 19
        Me.txtOrderColorFront.TabStop = False
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(6, 128)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(74, 19)
        Me.Label36.TabIndex = 18
        Me.Label36.Text = "番号の後："
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderNoBack
        '
        Me.txtOrderNoBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderNoBack.Location = New System.Drawing.Point(83, 128)
        Me.txtOrderNoBack.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderNoBack.Name = "txtOrderNoBack"
        Me.txtOrderNoBack.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderNoBack.TabIndex = 17
        Me.txtOrderNoBack.TabStop = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(6, 106)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(74, 19)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "番号の前："
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderNoFront
        '
        Me.txtOrderNoFront.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderNoFront.Location = New System.Drawing.Point(83, 106)
        Me.txtOrderNoFront.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderNoFront.Name = "txtOrderNoFront"
        Me.txtOrderNoFront.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderNoFront.TabIndex = 15
        Me.txtOrderNoFront.TabStop = False
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(6, 84)
        Me.Label38.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(74, 19)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "行の最後："
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderLineLast
        '
        Me.txtOrderLineLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderLineLast.Location = New System.Drawing.Point(83, 84)
        Me.txtOrderLineLast.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderLineLast.Name = "txtOrderLineLast"
        Me.txtOrderLineLast.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderLineLast.TabIndex = 13
        Me.txtOrderLineLast.TabStop = False
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(6, 62)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(74, 19)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "行の最初："
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderLineFirst
        '
        Me.txtOrderLineFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderLineFirst.Location = New System.Drawing.Point(83, 62)
        Me.txtOrderLineFirst.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderLineFirst.Name = "txtOrderLineFirst"
        Me.txtOrderLineFirst.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderLineFirst.TabIndex = 11
        Me.txtOrderLineFirst.TabStop = False
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(6, 40)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(74, 19)
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "最後："
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderLast
        '
        Me.txtOrderLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderLast.Location = New System.Drawing.Point(83, 40)
        Me.txtOrderLast.Margin = New System.Windows.Forms.Padding(0, 0, 6, 3)
        Me.txtOrderLast.Name = "txtOrderLast"
        Me.txtOrderLast.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderLast.TabIndex = 9
        Me.txtOrderLast.TabStop = False
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(6, 18)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(74, 19)
        Me.Label42.TabIndex = 8
        Me.Label42.Text = "最初："
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderFirst
        '
        Me.txtOrderFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderFirst.Location = New System.Drawing.Point(83, 18)
        Me.txtOrderFirst.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.txtOrderFirst.Name = "txtOrderFirst"
        Me.txtOrderFirst.Size = New System.Drawing.Size(185, 19)
        Me.txtOrderFirst.TabIndex = 0
        Me.txtOrderFirst.TabStop = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(9, 315)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 164.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(566, 253)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(283, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel1, 2)
        Me.Panel1.Size = New System.Drawing.Size(283, 256)
        Me.Panel1.TabIndex = 40
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkUseNext)
        Me.GroupBox4.Controls.Add(Me.chkUseOrder)
        Me.GroupBox4.Controls.Add(Me.chkUseField)
        Me.GroupBox4.Controls.Add(Me.chkUsePuyoImage)
        Me.GroupBox4.Controls.Add(Me.chkUsePutImage)
        Me.GroupBox4.Controls.Add(Me.chkUseNoImage)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(3, 167)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(277, 86)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "使用"
        '
        'chkUseNext
        '
        Me.chkUseNext.AutoSize = True
        Me.chkUseNext.Checked = True
        Me.chkUseNext.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseNext.Location = New System.Drawing.Point(9, 40)
        Me.chkUseNext.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUseNext.Name = "chkUseNext"
        Me.chkUseNext.Size = New System.Drawing.Size(105, 16)
        Me.chkUseNext.TabIndex = 7
        Me.chkUseNext.TabStop = False
        Me.chkUseNext.Text = "NEXTを使用する"
        Me.chkUseNext.UseVisualStyleBackColor = True
        '
        'chkUseOrder
        '
        Me.chkUseOrder.AutoSize = True
        Me.chkUseOrder.Checked = True
        Me.chkUseOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseOrder.Location = New System.Drawing.Point(9, 62)
        Me.chkUseOrder.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUseOrder.Name = "chkUseOrder"
        Me.chkUseOrder.Size = New System.Drawing.Size(107, 16)
        Me.chkUseOrder.TabIndex = 6
        Me.chkUseOrder.TabStop = False
        Me.chkUseOrder.Text = "ぷよ譜を使用する"
        Me.chkUseOrder.UseVisualStyleBackColor = True
        '
        'chkUseField
        '
        Me.chkUseField.AutoSize = True
        Me.chkUseField.Checked = True
        Me.chkUseField.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseField.Location = New System.Drawing.Point(9, 18)
        Me.chkUseField.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUseField.Name = "chkUseField"
        Me.chkUseField.Size = New System.Drawing.Size(107, 16)
        Me.chkUseField.TabIndex = 5
        Me.chkUseField.TabStop = False
        Me.chkUseField.Text = "ぷよ図を使用する"
        Me.chkUseField.UseVisualStyleBackColor = True
        '
        'chkUsePuyoImage
        '
        Me.chkUsePuyoImage.AutoSize = True
        Me.chkUsePuyoImage.Checked = True
        Me.chkUsePuyoImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsePuyoImage.Location = New System.Drawing.Point(139, 18)
        Me.chkUsePuyoImage.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUsePuyoImage.Name = "chkUsePuyoImage"
        Me.chkUsePuyoImage.Size = New System.Drawing.Size(128, 16)
        Me.chkUsePuyoImage.TabIndex = 4
        Me.chkUsePuyoImage.TabStop = False
        Me.chkUsePuyoImage.Text = "ぷよに画像を使用する"
        Me.chkUsePuyoImage.UseVisualStyleBackColor = True
        '
        'chkUsePutImage
        '
        Me.chkUsePutImage.AutoSize = True
        Me.chkUsePutImage.Checked = True
        Me.chkUsePutImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsePutImage.Location = New System.Drawing.Point(138, 62)
        Me.chkUsePutImage.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUsePutImage.Name = "chkUsePutImage"
        Me.chkUsePutImage.Size = New System.Drawing.Size(133, 16)
        Me.chkUsePutImage.TabIndex = 3
        Me.chkUsePutImage.TabStop = False
        Me.chkUsePutImage.Text = "設置に画像を使用する"
        Me.chkUsePutImage.UseVisualStyleBackColor = True
        '
        'chkUseNoImage
        '
        Me.chkUseNoImage.AutoSize = True
        Me.chkUseNoImage.Checked = True
        Me.chkUseNoImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseNoImage.Location = New System.Drawing.Point(138, 40)
        Me.chkUseNoImage.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkUseNoImage.Name = "chkUseNoImage"
        Me.chkUseNoImage.Size = New System.Drawing.Size(133, 16)
        Me.chkUseNoImage.TabIndex = 1
        Me.chkUseNoImage.TabStop = False
        Me.chkUseNoImage.Text = "番号に画像を使用する"
        Me.chkUseNoImage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.grpImage, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(9, 63)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(566, 252)
        Me.TableLayoutPanel2.TabIndex = 38
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtTitle)
        Me.grpTitle.Location = New System.Drawing.Point(12, 12)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(560, 48)
        Me.grpTitle.TabIndex = 39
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
        Me.txtTitle.Size = New System.Drawing.Size(542, 19)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.TabStop = False
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(12, 576)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 32
        Me.btnRead.TabStop = False
        Me.btnRead.Text = "読み込み..."
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(90, 576)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 33
        Me.btnWrite.TabStop = False
        Me.btnWrite.Text = "書き出し..."
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'frmOutputHtmlSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(584, 611)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(600, 650)
        Me.Name = "frmOutputHtmlSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "HTML出力設定"
        Me.grpImage.ResumeLayout(False)
        Me.grpImage.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpImage As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtPuyoS As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoK As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoT As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoW As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoO As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoP As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoY As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoB As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoG As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoR As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtNum9 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNum8 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNum7 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtNum6 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNum5 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNum4 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNum3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNum2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNum1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNum0 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtImageExt As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtImageBack As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtImageFront As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtEndWin As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtEndEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtEndLose As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDirL As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtDirD As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtDirR As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDirU As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtFieldLast As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtFieldFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtFieldColLast As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtFieldColFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtFieldRowLast As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtFieldRowFirst As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNoBack As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNoFront As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtOrderLineLast As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtOrderLineFirst As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtOrderLast As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtOrderFirst As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtOrderPutBack As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtOrderPutFront As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtOrderColorBack As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtOrderColorFront As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseNext As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseOrder As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseField As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsePuyoImage As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsePutImage As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseNoImage As System.Windows.Forms.CheckBox
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtWallB As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtWallRB As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtWallLB As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtWallR As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtWallL As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtWallRO As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtWallLO As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtPuyoE As System.Windows.Forms.TextBox
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button

End Class
