Partial Public Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.tabStrip = New System.Windows.Forms.TabControl
        Me.tabMode = New System.Windows.Forms.TabPage
        Me.grpModeChange = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.txtModeEdit = New System.Windows.Forms.TextBox
        Me.txtModeSimu = New System.Windows.Forms.TextBox
        Me.txtModeView = New System.Windows.Forms.TextBox
        Me.txtModeNazo = New System.Windows.Forms.TextBox
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.tabEdit = New System.Windows.Forms.TabPage
        Me.grpEdit = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtEChangeFO = New System.Windows.Forms.TextBox
        Me.txtEClearField = New System.Windows.Forms.TextBox
        Me.txtEClearOrder = New System.Windows.Forms.TextBox
        Me.txtEClearOperation = New System.Windows.Forms.TextBox
        Me.txtEChangeOrderCount = New System.Windows.Forms.TextBox
        Me.txtERandomOrder = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.txtEMoveFirst = New System.Windows.Forms.TextBox
        Me.txtEMovePrevious = New System.Windows.Forms.TextBox
        Me.txtEMoveNext = New System.Windows.Forms.TextBox
        Me.txtEMoveLast = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.grpEditSelect = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.txtESelectEE = New System.Windows.Forms.TextBox
        Me.txtESelectEL = New System.Windows.Forms.TextBox
        Me.txtESelectEW = New System.Windows.Forms.TextBox
        Me.txtESelectLeft = New System.Windows.Forms.TextBox
        Me.txtESelectEN = New System.Windows.Forms.TextBox
        Me.txtESelectUp = New System.Windows.Forms.TextBox
        Me.txtESelectDown = New System.Windows.Forms.TextBox
        Me.txtESelectRight = New System.Windows.Forms.TextBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.txtESelect0 = New System.Windows.Forms.TextBox
        Me.txtESelect1 = New System.Windows.Forms.TextBox
        Me.txtESelect2 = New System.Windows.Forms.TextBox
        Me.txtESelect3 = New System.Windows.Forms.TextBox
        Me.txtESelect4 = New System.Windows.Forms.TextBox
        Me.txtESelect5 = New System.Windows.Forms.TextBox
        Me.txtESelect6 = New System.Windows.Forms.TextBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.txtESelectW = New System.Windows.Forms.TextBox
        Me.txtESelectT = New System.Windows.Forms.TextBox
        Me.txtESelectK = New System.Windows.Forms.TextBox
        Me.txtESelectS = New System.Windows.Forms.TextBox
        Me.txtESelectR = New System.Windows.Forms.TextBox
        Me.txtESelectG = New System.Windows.Forms.TextBox
        Me.txtESelectB = New System.Windows.Forms.TextBox
        Me.txtESelectY = New System.Windows.Forms.TextBox
        Me.txtESelectP = New System.Windows.Forms.TextBox
        Me.txtESelectO = New System.Windows.Forms.TextBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.tabEditField = New System.Windows.Forms.TabPage
        Me.grpEditField = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtEFInsert = New System.Windows.Forms.TextBox
        Me.txtEFDelete = New System.Windows.Forms.TextBox
        Me.txtEFBack = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.txtEFMovePageUp = New System.Windows.Forms.TextBox
        Me.txtEFMovePageDown = New System.Windows.Forms.TextBox
        Me.txtEFMoveFirst = New System.Windows.Forms.TextBox
        Me.txtEFMoveLast = New System.Windows.Forms.TextBox
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel35 = New System.Windows.Forms.Panel
        Me.txtEFMoveLeft = New System.Windows.Forms.TextBox
        Me.txtEFMoveRight = New System.Windows.Forms.TextBox
        Me.txtEFMoveUp = New System.Windows.Forms.TextBox
        Me.txtEFMoveDown = New System.Windows.Forms.TextBox
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.grpEditFieldC = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.txtEFPuyoSel = New System.Windows.Forms.TextBox
        Me.txtEFPuyoS = New System.Windows.Forms.TextBox
        Me.txtEFPuyoR = New System.Windows.Forms.TextBox
        Me.txtEFPuyoG = New System.Windows.Forms.TextBox
        Me.txtEFPuyoB = New System.Windows.Forms.TextBox
        Me.txtEFPuyoY = New System.Windows.Forms.TextBox
        Me.txtEFPuyoP = New System.Windows.Forms.TextBox
        Me.txtEFPuyoO = New System.Windows.Forms.TextBox
        Me.txtEFPuyoW = New System.Windows.Forms.TextBox
        Me.txtEFPuyoT = New System.Windows.Forms.TextBox
        Me.txtEFPuyoK = New System.Windows.Forms.TextBox
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.tabEditOrder = New System.Windows.Forms.TabPage
        Me.grpEditOrder = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.txtEOInsert = New System.Windows.Forms.TextBox
        Me.txtEODelete = New System.Windows.Forms.TextBox
        Me.txtEOBack = New System.Windows.Forms.TextBox
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.txtEOMovePageUp = New System.Windows.Forms.TextBox
        Me.txtEOMovePageDown = New System.Windows.Forms.TextBox
        Me.txtEOMoveFirst = New System.Windows.Forms.TextBox
        Me.txtEOMoveLast = New System.Windows.Forms.TextBox
        Me.Panel40 = New System.Windows.Forms.Panel
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Panel41 = New System.Windows.Forms.Panel
        Me.txtEOMoveLeft = New System.Windows.Forms.TextBox
        Me.txtEOMoveRight = New System.Windows.Forms.TextBox
        Me.txtEOMoveUp = New System.Windows.Forms.TextBox
        Me.txtEOMoveDown = New System.Windows.Forms.TextBox
        Me.Panel42 = New System.Windows.Forms.Panel
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.grpEditOrderC = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.txtEOFlagSel = New System.Windows.Forms.TextBox
        Me.txtEOFlagE = New System.Windows.Forms.TextBox
        Me.txtEOFlagL = New System.Windows.Forms.TextBox
        Me.txtEODirSel = New System.Windows.Forms.TextBox
        Me.txtEOFlagW = New System.Windows.Forms.TextBox
        Me.txtEODirL = New System.Windows.Forms.TextBox
        Me.txtEOFlagN = New System.Windows.Forms.TextBox
        Me.txtEODirU = New System.Windows.Forms.TextBox
        Me.txtEODirD = New System.Windows.Forms.TextBox
        Me.txtEODirR = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.txtEONumSel = New System.Windows.Forms.TextBox
        Me.txtEONum0 = New System.Windows.Forms.TextBox
        Me.txtEONum1 = New System.Windows.Forms.TextBox
        Me.txtEONum2 = New System.Windows.Forms.TextBox
        Me.txtEONum3 = New System.Windows.Forms.TextBox
        Me.txtEONum4 = New System.Windows.Forms.TextBox
        Me.txtEONum5 = New System.Windows.Forms.TextBox
        Me.txtEONum6 = New System.Windows.Forms.TextBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.txtEOPuyoS = New System.Windows.Forms.TextBox
        Me.txtEOPuyoR = New System.Windows.Forms.TextBox
        Me.txtEOPuyoG = New System.Windows.Forms.TextBox
        Me.txtEOPuyoB = New System.Windows.Forms.TextBox
        Me.txtEOPuyoY = New System.Windows.Forms.TextBox
        Me.txtEOPuyoP = New System.Windows.Forms.TextBox
        Me.txtEOPuyoO = New System.Windows.Forms.TextBox
        Me.txtEOPuyoSel = New System.Windows.Forms.TextBox
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.tabSimu = New System.Windows.Forms.TabPage
        Me.grpSimu = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel43 = New System.Windows.Forms.Panel
        Me.txtSSetFirst = New System.Windows.Forms.TextBox
        Me.txtSOrderVisible = New System.Windows.Forms.TextBox
        Me.txtSClearOperation = New System.Windows.Forms.TextBox
        Me.txtSRandomOrder = New System.Windows.Forms.TextBox
        Me.txtSOjyamaInsert = New System.Windows.Forms.TextBox
        Me.txtSOjyamaDelete = New System.Windows.Forms.TextBox
        Me.Panel44 = New System.Windows.Forms.Panel
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Panel45 = New System.Windows.Forms.Panel
        Me.txtSOperationMoveLeft = New System.Windows.Forms.TextBox
        Me.txtSOperationMoveRight = New System.Windows.Forms.TextBox
        Me.txtSOperationTurnLeft = New System.Windows.Forms.TextBox
        Me.txtSOperationTurnRight = New System.Windows.Forms.TextBox
        Me.txtSOperationPut = New System.Windows.Forms.TextBox
        Me.Panel46 = New System.Windows.Forms.Panel
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Panel47 = New System.Windows.Forms.Panel
        Me.txtSMoveFirst = New System.Windows.Forms.TextBox
        Me.txtSMovePrevious = New System.Windows.Forms.TextBox
        Me.txtSMoveNext = New System.Windows.Forms.TextBox
        Me.txtSMoveLast = New System.Windows.Forms.TextBox
        Me.Panel48 = New System.Windows.Forms.Panel
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label108 = New System.Windows.Forms.Label
        Me.tabView = New System.Windows.Forms.TabPage
        Me.grpView = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel49 = New System.Windows.Forms.Panel
        Me.txtVSpeedDown = New System.Windows.Forms.TextBox
        Me.txtVSpeedUp = New System.Windows.Forms.TextBox
        Me.txtVOrderVisible = New System.Windows.Forms.TextBox
        Me.txtVPlayStop = New System.Windows.Forms.TextBox
        Me.txtVPlayPause = New System.Windows.Forms.TextBox
        Me.Panel50 = New System.Windows.Forms.Panel
        Me.Label133 = New System.Windows.Forms.Label
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label119 = New System.Windows.Forms.Label
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label121 = New System.Windows.Forms.Label
        Me.Panel51 = New System.Windows.Forms.Panel
        Me.txtVPlay10 = New System.Windows.Forms.TextBox
        Me.txtVPlay9 = New System.Windows.Forms.TextBox
        Me.txtVPlay8 = New System.Windows.Forms.TextBox
        Me.txtVPlay7 = New System.Windows.Forms.TextBox
        Me.txtVPlay6 = New System.Windows.Forms.TextBox
        Me.txtVPlay5 = New System.Windows.Forms.TextBox
        Me.txtVPlay4 = New System.Windows.Forms.TextBox
        Me.txtVPlay1 = New System.Windows.Forms.TextBox
        Me.txtVPlay2 = New System.Windows.Forms.TextBox
        Me.txtVPlay3 = New System.Windows.Forms.TextBox
        Me.Panel52 = New System.Windows.Forms.Panel
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.Label131 = New System.Windows.Forms.Label
        Me.Label130 = New System.Windows.Forms.Label
        Me.Label129 = New System.Windows.Forms.Label
        Me.Label122 = New System.Windows.Forms.Label
        Me.Label123 = New System.Windows.Forms.Label
        Me.Label124 = New System.Windows.Forms.Label
        Me.Panel53 = New System.Windows.Forms.Panel
        Me.txtVMoveFirst = New System.Windows.Forms.TextBox
        Me.txtVMovePrevious = New System.Windows.Forms.TextBox
        Me.txtVMoveNext = New System.Windows.Forms.TextBox
        Me.txtVMoveLast = New System.Windows.Forms.TextBox
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.Label125 = New System.Windows.Forms.Label
        Me.Label126 = New System.Windows.Forms.Label
        Me.Label127 = New System.Windows.Forms.Label
        Me.Label128 = New System.Windows.Forms.Label
        Me.tabNazo = New System.Windows.Forms.TabPage
        Me.grpNazo = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel55 = New System.Windows.Forms.Panel
        Me.txtNClearOperation = New System.Windows.Forms.TextBox
        Me.Panel56 = New System.Windows.Forms.Panel
        Me.Label132 = New System.Windows.Forms.Label
        Me.Panel57 = New System.Windows.Forms.Panel
        Me.txtNOperationMoveLeft = New System.Windows.Forms.TextBox
        Me.txtNOperationMoveRight = New System.Windows.Forms.TextBox
        Me.txtNOperationTurnLeft = New System.Windows.Forms.TextBox
        Me.txtNOperationTurnRight = New System.Windows.Forms.TextBox
        Me.txtNOperationPut = New System.Windows.Forms.TextBox
        Me.Panel58 = New System.Windows.Forms.Panel
        Me.Label135 = New System.Windows.Forms.Label
        Me.Label136 = New System.Windows.Forms.Label
        Me.Label137 = New System.Windows.Forms.Label
        Me.Label138 = New System.Windows.Forms.Label
        Me.Label139 = New System.Windows.Forms.Label
        Me.Panel59 = New System.Windows.Forms.Panel
        Me.txtNMoveFirst = New System.Windows.Forms.TextBox
        Me.txtNMovePrevious = New System.Windows.Forms.TextBox
        Me.txtNMoveNext = New System.Windows.Forms.TextBox
        Me.txtNMoveLast = New System.Windows.Forms.TextBox
        Me.Panel60 = New System.Windows.Forms.Panel
        Me.Label141 = New System.Windows.Forms.Label
        Me.Label142 = New System.Windows.Forms.Label
        Me.Label143 = New System.Windows.Forms.Label
        Me.Label144 = New System.Windows.Forms.Label
        Me.btnDefault = New System.Windows.Forms.Button
        Me.tabStrip.SuspendLayout()
        Me.tabMode.SuspendLayout()
        Me.grpModeChange.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.tabEdit.SuspendLayout()
        Me.grpEdit.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.grpEditSelect.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.tabEditField.SuspendLayout()
        Me.grpEditField.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.grpEditFieldC.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.tabEditOrder.SuspendLayout()
        Me.grpEditOrder.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.grpEditOrderC.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.tabSimu.SuspendLayout()
        Me.grpSimu.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel44.SuspendLayout()
        Me.Panel45.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.tabView.SuspendLayout()
        Me.grpView.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel52.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.tabNazo.SuspendLayout()
        Me.grpNazo.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel55.SuspendLayout()
        Me.Panel56.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel58.SuspendLayout()
        Me.Panel59.SuspendLayout()
        Me.Panel60.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(90, 476)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 21
        Me.btnWrite.TabStop = False
        Me.btnWrite.Text = "書き出し..."
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(459, 476)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 23
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(12, 476)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 20
        Me.btnRead.TabStop = False
        Me.btnRead.Text = "読み込み..."
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(537, 476)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'tabStrip
        '
        Me.tabStrip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabStrip.Controls.Add(Me.tabMode)
        Me.tabStrip.Controls.Add(Me.tabEdit)
        Me.tabStrip.Controls.Add(Me.tabEditField)
        Me.tabStrip.Controls.Add(Me.tabEditOrder)
        Me.tabStrip.Controls.Add(Me.tabSimu)
        Me.tabStrip.Controls.Add(Me.tabView)
        Me.tabStrip.Controls.Add(Me.tabNazo)
        Me.tabStrip.Location = New System.Drawing.Point(12, 12)
        Me.tabStrip.Name = "tabStrip"
        Me.tabStrip.SelectedIndex = 0
        Me.tabStrip.Size = New System.Drawing.Size(600, 458)
        Me.tabStrip.TabIndex = 24
        '
        'tabMode
        '
        Me.tabMode.Controls.Add(Me.grpModeChange)
        Me.tabMode.Location = New System.Drawing.Point(4, 22)
        Me.tabMode.Name = "tabMode"
        Me.tabMode.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMode.Size = New System.Drawing.Size(592, 432)
        Me.tabMode.TabIndex = 0
        Me.tabMode.Text = "モード"
        Me.tabMode.UseVisualStyleBackColor = True
        '
        'grpModeChange
        '
        Me.grpModeChange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpModeChange.Controls.Add(Me.TableLayoutPanel5)
        Me.grpModeChange.Location = New System.Drawing.Point(6, 6)
        Me.grpModeChange.Name = "grpModeChange"
        Me.grpModeChange.Size = New System.Drawing.Size(580, 117)
        Me.grpModeChange.TabIndex = 16
        Me.grpModeChange.TabStop = False
        Me.grpModeChange.Text = "モード変更"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 6
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel27, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel28, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel29, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel30, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel31, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel32, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(568, 91)
        Me.TableLayoutPanel5.TabIndex = 12
        '
        'Panel27
        '
        Me.Panel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel27.Location = New System.Drawing.Point(469, 0)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(99, 91)
        Me.Panel27.TabIndex = 5
        '
        'Panel28
        '
        Me.Panel28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel28.Location = New System.Drawing.Point(379, 0)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(90, 91)
        Me.Panel28.TabIndex = 4
        '
        'Panel29
        '
        Me.Panel29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel29.Location = New System.Drawing.Point(281, 0)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(98, 91)
        Me.Panel29.TabIndex = 3
        '
        'Panel30
        '
        Me.Panel30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel30.Location = New System.Drawing.Point(191, 0)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(90, 91)
        Me.Panel30.TabIndex = 2
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.txtModeEdit)
        Me.Panel31.Controls.Add(Me.txtModeSimu)
        Me.Panel31.Controls.Add(Me.txtModeView)
        Me.Panel31.Controls.Add(Me.txtModeNazo)
        Me.Panel31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel31.Location = New System.Drawing.Point(90, 0)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(101, 91)
        Me.Panel31.TabIndex = 1
        '
        'txtModeEdit
        '
        Me.txtModeEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModeEdit.Location = New System.Drawing.Point(0, 3)
        Me.txtModeEdit.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtModeEdit.MaxLength = 255
        Me.txtModeEdit.Name = "txtModeEdit"
        Me.txtModeEdit.Size = New System.Drawing.Size(98, 19)
        Me.txtModeEdit.TabIndex = 0
        Me.txtModeEdit.TabStop = False
        '
        'txtModeSimu
        '
        Me.txtModeSimu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModeSimu.Location = New System.Drawing.Point(0, 25)
        Me.txtModeSimu.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtModeSimu.MaxLength = 255
        Me.txtModeSimu.Name = "txtModeSimu"
        Me.txtModeSimu.Size = New System.Drawing.Size(98, 19)
        Me.txtModeSimu.TabIndex = 9
        Me.txtModeSimu.TabStop = False
        '
        'txtModeView
        '
        Me.txtModeView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModeView.Location = New System.Drawing.Point(0, 47)
        Me.txtModeView.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtModeView.MaxLength = 255
        Me.txtModeView.Name = "txtModeView"
        Me.txtModeView.Size = New System.Drawing.Size(98, 19)
        Me.txtModeView.TabIndex = 11
        Me.txtModeView.TabStop = False
        '
        'txtModeNazo
        '
        Me.txtModeNazo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtModeNazo.Location = New System.Drawing.Point(0, 69)
        Me.txtModeNazo.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtModeNazo.MaxLength = 255
        Me.txtModeNazo.Name = "txtModeNazo"
        Me.txtModeNazo.Size = New System.Drawing.Size(98, 19)
        Me.txtModeNazo.TabIndex = 13
        Me.txtModeNazo.TabStop = False
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Label83)
        Me.Panel32.Controls.Add(Me.Label84)
        Me.Panel32.Controls.Add(Me.Label91)
        Me.Panel32.Controls.Add(Me.Label92)
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(90, 91)
        Me.Panel32.TabIndex = 0
        '
        'Label83
        '
        Me.Label83.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label83.Location = New System.Drawing.Point(3, 3)
        Me.Label83.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(84, 19)
        Me.Label83.TabIndex = 8
        Me.Label83.Text = "Edit："
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label84.Location = New System.Drawing.Point(3, 25)
        Me.Label84.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(84, 19)
        Me.Label84.TabIndex = 10
        Me.Label84.Text = "Simu："
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label91
        '
        Me.Label91.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label91.Location = New System.Drawing.Point(3, 47)
        Me.Label91.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(84, 19)
        Me.Label91.TabIndex = 12
        Me.Label91.Text = "View："
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label92.Location = New System.Drawing.Point(3, 69)
        Me.Label92.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(84, 19)
        Me.Label92.TabIndex = 14
        Me.Label92.Text = "Nazo："
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabEdit
        '
        Me.tabEdit.Controls.Add(Me.grpEdit)
        Me.tabEdit.Controls.Add(Me.grpEditSelect)
        Me.tabEdit.Location = New System.Drawing.Point(4, 22)
        Me.tabEdit.Name = "tabEdit"
        Me.tabEdit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEdit.Size = New System.Drawing.Size(592, 432)
        Me.tabEdit.TabIndex = 1
        Me.tabEdit.Text = "Edit"
        Me.tabEdit.UseVisualStyleBackColor = True
        '
        'grpEdit
        '
        Me.grpEdit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEdit.Controls.Add(Me.TableLayoutPanel1)
        Me.grpEdit.Location = New System.Drawing.Point(6, 6)
        Me.grpEdit.Name = "grpEdit"
        Me.grpEdit.Size = New System.Drawing.Size(580, 161)
        Me.grpEdit.TabIndex = 15
        Me.grpEdit.TabStop = False
        Me.grpEdit.Text = "再生・処理"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(568, 136)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(469, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(99, 136)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(379, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(90, 136)
        Me.Panel2.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtEChangeFO)
        Me.Panel3.Controls.Add(Me.txtEClearField)
        Me.Panel3.Controls.Add(Me.txtEClearOrder)
        Me.Panel3.Controls.Add(Me.txtEClearOperation)
        Me.Panel3.Controls.Add(Me.txtEChangeOrderCount)
        Me.Panel3.Controls.Add(Me.txtERandomOrder)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(281, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(98, 136)
        Me.Panel3.TabIndex = 3
        '
        'txtEChangeFO
        '
        Me.txtEChangeFO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEChangeFO.Location = New System.Drawing.Point(0, 3)
        Me.txtEChangeFO.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEChangeFO.MaxLength = 255
        Me.txtEChangeFO.Name = "txtEChangeFO"
        Me.txtEChangeFO.Size = New System.Drawing.Size(95, 19)
        Me.txtEChangeFO.TabIndex = 27
        Me.txtEChangeFO.TabStop = False
        '
        'txtEClearField
        '
        Me.txtEClearField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEClearField.Location = New System.Drawing.Point(0, 25)
        Me.txtEClearField.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEClearField.MaxLength = 255
        Me.txtEClearField.Name = "txtEClearField"
        Me.txtEClearField.Size = New System.Drawing.Size(95, 19)
        Me.txtEClearField.TabIndex = 29
        Me.txtEClearField.TabStop = False
        '
        'txtEClearOrder
        '
        Me.txtEClearOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEClearOrder.Location = New System.Drawing.Point(0, 47)
        Me.txtEClearOrder.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEClearOrder.MaxLength = 255
        Me.txtEClearOrder.Name = "txtEClearOrder"
        Me.txtEClearOrder.Size = New System.Drawing.Size(95, 19)
        Me.txtEClearOrder.TabIndex = 31
        Me.txtEClearOrder.TabStop = False
        '
        'txtEClearOperation
        '
        Me.txtEClearOperation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEClearOperation.Location = New System.Drawing.Point(0, 69)
        Me.txtEClearOperation.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEClearOperation.MaxLength = 255
        Me.txtEClearOperation.Name = "txtEClearOperation"
        Me.txtEClearOperation.Size = New System.Drawing.Size(95, 19)
        Me.txtEClearOperation.TabIndex = 33
        Me.txtEClearOperation.TabStop = False
        '
        'txtEChangeOrderCount
        '
        Me.txtEChangeOrderCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEChangeOrderCount.Location = New System.Drawing.Point(0, 91)
        Me.txtEChangeOrderCount.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEChangeOrderCount.MaxLength = 255
        Me.txtEChangeOrderCount.Name = "txtEChangeOrderCount"
        Me.txtEChangeOrderCount.Size = New System.Drawing.Size(95, 19)
        Me.txtEChangeOrderCount.TabIndex = 35
        Me.txtEChangeOrderCount.TabStop = False
        '
        'txtERandomOrder
        '
        Me.txtERandomOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtERandomOrder.Location = New System.Drawing.Point(0, 113)
        Me.txtERandomOrder.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtERandomOrder.MaxLength = 255
        Me.txtERandomOrder.Name = "txtERandomOrder"
        Me.txtERandomOrder.Size = New System.Drawing.Size(95, 19)
        Me.txtERandomOrder.TabIndex = 37
        Me.txtERandomOrder.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label44)
        Me.Panel4.Controls.Add(Me.Label45)
        Me.Panel4.Controls.Add(Me.Label46)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(191, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(90, 136)
        Me.Panel4.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.Location = New System.Drawing.Point(3, 3)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 19)
        Me.Label17.TabIndex = 28
        Me.Label17.Text = "図譜の切替："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(3, 25)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 19)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "ぷよ図クリア："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.Location = New System.Drawing.Point(3, 47)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(84, 19)
        Me.Label26.TabIndex = 32
        Me.Label26.Text = "ぷよ譜クリア："
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label44.Location = New System.Drawing.Point(3, 69)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(84, 19)
        Me.Label44.TabIndex = 34
        Me.Label44.Text = "操作クリア："
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label45.Location = New System.Drawing.Point(3, 91)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(84, 19)
        Me.Label45.TabIndex = 36
        Me.Label45.Text = "譜領域変更："
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label46.Location = New System.Drawing.Point(3, 113)
        Me.Label46.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(84, 19)
        Me.Label46.TabIndex = 38
        Me.Label46.Text = "配色生成："
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtEMoveFirst)
        Me.Panel5.Controls.Add(Me.txtEMovePrevious)
        Me.Panel5.Controls.Add(Me.txtEMoveNext)
        Me.Panel5.Controls.Add(Me.txtEMoveLast)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(90, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(101, 136)
        Me.Panel5.TabIndex = 1
        '
        'txtEMoveFirst
        '
        Me.txtEMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEMoveFirst.Location = New System.Drawing.Point(0, 3)
        Me.txtEMoveFirst.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEMoveFirst.MaxLength = 255
        Me.txtEMoveFirst.Name = "txtEMoveFirst"
        Me.txtEMoveFirst.Size = New System.Drawing.Size(98, 19)
        Me.txtEMoveFirst.TabIndex = 0
        Me.txtEMoveFirst.TabStop = False
        '
        'txtEMovePrevious
        '
        Me.txtEMovePrevious.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEMovePrevious.Location = New System.Drawing.Point(0, 25)
        Me.txtEMovePrevious.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEMovePrevious.MaxLength = 255
        Me.txtEMovePrevious.Name = "txtEMovePrevious"
        Me.txtEMovePrevious.Size = New System.Drawing.Size(98, 19)
        Me.txtEMovePrevious.TabIndex = 9
        Me.txtEMovePrevious.TabStop = False
        '
        'txtEMoveNext
        '
        Me.txtEMoveNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEMoveNext.Location = New System.Drawing.Point(0, 47)
        Me.txtEMoveNext.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEMoveNext.MaxLength = 255
        Me.txtEMoveNext.Name = "txtEMoveNext"
        Me.txtEMoveNext.Size = New System.Drawing.Size(98, 19)
        Me.txtEMoveNext.TabIndex = 11
        Me.txtEMoveNext.TabStop = False
        '
        'txtEMoveLast
        '
        Me.txtEMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEMoveLast.Location = New System.Drawing.Point(0, 69)
        Me.txtEMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtEMoveLast.MaxLength = 255
        Me.txtEMoveLast.Name = "txtEMoveLast"
        Me.txtEMoveLast.Size = New System.Drawing.Size(98, 19)
        Me.txtEMoveLast.TabIndex = 13
        Me.txtEMoveLast.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.Label52)
        Me.Panel6.Controls.Add(Me.Label53)
        Me.Panel6.Controls.Add(Me.Label54)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(90, 136)
        Me.Panel6.TabIndex = 0
        '
        'Label51
        '
        Me.Label51.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label51.Location = New System.Drawing.Point(3, 3)
        Me.Label51.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(84, 19)
        Me.InitializeEditTab()
        Me.InitializeEditFieldTab()
        Me.InitializeEditOrderTab()
        Me.InitializeSimuViewTab()
        Me.InitializeNazoTab()
    End Sub
End Class
