<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Partial Class frmConfig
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.tabStrip = New System.Windows.Forms.TabControl
        Me.tabCommon = New System.Windows.Forms.TabPage
        Me.grpScoreBonus = New System.Windows.Forms.GroupBox
        Me.ucScoreBonusList = New UCSettingsList
        Me.grpPuyo = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.numViewPlaybackSpeed = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.numPuyoNextCount = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.rdoPuyo2P = New System.Windows.Forms.RadioButton
        Me.rdoPuyo1P = New System.Windows.Forms.RadioButton
        Me.Label19 = New System.Windows.Forms.Label
        Me.grpStart = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboStartOpenForm = New System.Windows.Forms.ComboBox
        Me.tabDefault = New System.Windows.Forms.TabPage
        Me.grpSimu = New System.Windows.Forms.GroupBox
        Me.chkSimuHiddenOrder = New System.Windows.Forms.CheckBox
        Me.grpMeta = New System.Windows.Forms.GroupBox
        Me.btnMetaDown = New System.Windows.Forms.Button
        Me.btnMetaUp = New System.Windows.Forms.Button
        Me.btnMetaDel = New System.Windows.Forms.Button
        Me.btnMetaAdd = New System.Windows.Forms.Button
        Me.dgMeta = New CustomDataGridView
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabIO = New System.Windows.Forms.TabPage
        Me.grpOutputHtml = New System.Windows.Forms.GroupBox
        Me.ucOutputHtmlList = New UCSettingsList
        Me.tabNetwork = New System.Windows.Forms.TabPage
        Me.grpWeb = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtWebCommand = New System.Windows.Forms.TextBox
        Me.chkWebDefault = New System.Windows.Forms.CheckBox
        Me.btnWebFile = New System.Windows.Forms.Button
        Me.txtWebFilePath = New System.Windows.Forms.TextBox
        Me.grpSite = New System.Windows.Forms.GroupBox
        Me.ucPuyoSimuSiteList = New UCSettingsList
        Me.tabSkin = New System.Windows.Forms.TabPage
        Me.grpImage = New System.Windows.Forms.GroupBox
        Me.rdoDrawSize32 = New System.Windows.Forms.RadioButton
        Me.rdoDrawSize16 = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkImageDefault = New System.Windows.Forms.CheckBox
        Me.btnImageFile = New System.Windows.Forms.Button
        Me.txtImageFilePath = New System.Windows.Forms.TextBox
        Me.tabEtc = New System.Windows.Forms.TabPage
        Me.grpKeyConfig = New System.Windows.Forms.GroupBox
        Me.btnKeyConfig = New System.Windows.Forms.Button
        Me.grpRecent = New System.Windows.Forms.GroupBox
        Me.btnRecentFileClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.numRecentFileCount = New System.Windows.Forms.NumericUpDown
        Me.grpSafety = New System.Windows.Forms.GroupBox
        Me.chkConfirmSaveMessage = New System.Windows.Forms.CheckBox
        Me.numSafetySiteOrderMax = New System.Windows.Forms.NumericUpDown
        Me.numSafetyOpenFileMax = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.grpLog = New System.Windows.Forms.GroupBox
        Me.chkLogSave = New System.Windows.Forms.CheckBox
        Me.grpBackup = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.numBackupCount = New System.Windows.Forms.NumericUpDown
        Me.chkBackupMake = New System.Windows.Forms.CheckBox
        Me.colAlertUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colAlertImage = New System.Windows.Forms.DataGridViewImageColumn
        Me.colAlertName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colNoticeSafety = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.tabStrip.SuspendLayout()
        Me.tabCommon.SuspendLayout()
        Me.grpScoreBonus.SuspendLayout()
        Me.grpPuyo.SuspendLayout()
        CType(Me.numViewPlaybackSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPuyoNextCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStart.SuspendLayout()
        Me.tabDefault.SuspendLayout()
        Me.grpSimu.SuspendLayout()
        Me.grpMeta.SuspendLayout()
        CType(Me.dgMeta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIO.SuspendLayout()
        Me.grpOutputHtml.SuspendLayout()
        Me.tabNetwork.SuspendLayout()
        Me.grpWeb.SuspendLayout()
        Me.grpSite.SuspendLayout()
        Me.tabSkin.SuspendLayout()
        Me.grpImage.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEtc.SuspendLayout()
        Me.grpKeyConfig.SuspendLayout()
        Me.grpRecent.SuspendLayout()
        CType(Me.numRecentFileCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSafety.SuspendLayout()
        CType(Me.numSafetySiteOrderMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSafetyOpenFileMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLog.SuspendLayout()
        Me.grpBackup.SuspendLayout()
        CType(Me.numBackupCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(282, 348)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(204, 348)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabStrip
        '
        Me.tabStrip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabStrip.Controls.Add(Me.tabCommon)
        Me.tabStrip.Controls.Add(Me.tabDefault)
        Me.tabStrip.Controls.Add(Me.tabIO)
        Me.tabStrip.Controls.Add(Me.tabNetwork)
        Me.tabStrip.Controls.Add(Me.tabSkin)
        Me.tabStrip.Controls.Add(Me.tabEtc)
        Me.tabStrip.Location = New System.Drawing.Point(12, 12)
        Me.tabStrip.Name = "tabStrip"
        Me.tabStrip.SelectedIndex = 0
        Me.tabStrip.Size = New System.Drawing.Size(345, 330)
        Me.tabStrip.TabIndex = 6
        '
        'tabCommon
        '
        Me.tabCommon.Controls.Add(Me.grpScoreBonus)
        Me.tabCommon.Controls.Add(Me.grpPuyo)
        Me.tabCommon.Controls.Add(Me.grpStart)
        Me.tabCommon.Location = New System.Drawing.Point(4, 22)
        Me.tabCommon.Name = "tabCommon"
        Me.tabCommon.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCommon.Size = New System.Drawing.Size(337, 304)
        Me.tabCommon.TabIndex = 0
        Me.tabCommon.Text = "一般"
        Me.tabCommon.UseVisualStyleBackColor = True
        '
        'grpScoreBonus
        '
        Me.grpScoreBonus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpScoreBonus.Controls.Add(Me.ucScoreBonusList)
        Me.grpScoreBonus.Location = New System.Drawing.Point(6, 160)
        Me.grpScoreBonus.Name = "grpScoreBonus"
        Me.grpScoreBonus.Size = New System.Drawing.Size(325, 138)
        Me.grpScoreBonus.TabIndex = 7
        Me.grpScoreBonus.TabStop = False
        Me.grpScoreBonus.Text = "得点計算設定"
        '
        'ucScoreBonusList
        '
        Me.ucScoreBonusList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucScoreBonusList.Location = New System.Drawing.Point(9, 21)
        Me.ucScoreBonusList.Margin = New System.Windows.Forms.Padding(6)
        Me.ucScoreBonusList.Name = "ucScoreBonusList"
        Me.ucScoreBonusList.Size = New System.Drawing.Size(307, 108)
        Me.ucScoreBonusList.TabIndex = 0
        Me.ucScoreBonusList.TabStop = False
        '
        'grpPuyo
        '
        Me.grpPuyo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpPuyo.Controls.Add(Me.Label9)
        Me.grpPuyo.Controls.Add(Me.numViewPlaybackSpeed)
        Me.grpPuyo.Controls.Add(Me.Label7)
        Me.grpPuyo.Controls.Add(Me.numPuyoNextCount)
        Me.grpPuyo.Controls.Add(Me.Label5)
        Me.grpPuyo.Controls.Add(Me.rdoPuyo2P)
        Me.grpPuyo.Controls.Add(Me.rdoPuyo1P)
        Me.grpPuyo.Controls.Add(Me.Label19)
        Me.grpPuyo.Location = New System.Drawing.Point(6, 61)
        Me.grpPuyo.Name = "grpPuyo"
        Me.grpPuyo.Size = New System.Drawing.Size(325, 93)
        Me.grpPuyo.TabIndex = 6
        Me.grpPuyo.TabStop = False
        Me.grpPuyo.Text = "ぷよ"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(169, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 19)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "%"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numViewPlaybackSpeed
        '
        Me.numViewPlaybackSpeed.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numViewPlaybackSpeed.Location = New System.Drawing.Point(107, 66)
        Me.numViewPlaybackSpeed.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numViewPlaybackSpeed.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.numViewPlaybackSpeed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numViewPlaybackSpeed.Name = "numViewPlaybackSpeed"
        Me.numViewPlaybackSpeed.Size = New System.Drawing.Size(56, 19)
        Me.numViewPlaybackSpeed.TabIndex = 11
        Me.numViewPlaybackSpeed.TabStop = False
        Me.numViewPlaybackSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numViewPlaybackSpeed.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 19)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "再生速度："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'numPuyoNextCount
        '
        Me.numPuyoNextCount.Location = New System.Drawing.Point(107, 41)
        Me.numPuyoNextCount.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numPuyoNextCount.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numPuyoNextCount.Name = "numPuyoNextCount"
        Me.numPuyoNextCount.Size = New System.Drawing.Size(56, 19)
        Me.numPuyoNextCount.TabIndex = 10
        Me.numPuyoNextCount.TabStop = False
        Me.numPuyoNextCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPuyoNextCount.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 41)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 19)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "NEXT表示数："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoPuyo2P
        '
        Me.rdoPuyo2P.AutoSize = True
        Me.rdoPuyo2P.Location = New System.Drawing.Point(162, 19)
        Me.rdoPuyo2P.Name = "rdoPuyo2P"
        Me.rdoPuyo2P.Size = New System.Drawing.Size(36, 16)
        Me.rdoPuyo2P.TabIndex = 8
        Me.rdoPuyo2P.Text = "2P"
        Me.rdoPuyo2P.UseVisualStyleBackColor = True
        '
        'rdoPuyo1P
        '
        Me.rdoPuyo1P.AutoSize = True
        Me.rdoPuyo1P.Checked = True
        Me.rdoPuyo1P.Location = New System.Drawing.Point(110, 19)
        Me.rdoPuyo1P.Name = "rdoPuyo1P"
        Me.rdoPuyo1P.Size = New System.Drawing.Size(36, 16)
        Me.rdoPuyo1P.TabIndex = 7
        Me.rdoPuyo1P.TabStop = True
        Me.rdoPuyo1P.Text = "1P"
        Me.rdoPuyo1P.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 18)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 19)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "プレイヤー番号："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpStart
        '
        Me.grpStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStart.Controls.Add(Me.Label2)
        Me.grpStart.Controls.Add(Me.cboStartOpenForm)
        Me.grpStart.Location = New System.Drawing.Point(6, 6)
        Me.grpStart.Name = "grpStart"
        Me.grpStart.Size = New System.Drawing.Size(325, 49)
        Me.grpStart.TabIndex = 5
        Me.grpStart.TabStop = False
        Me.grpStart.Text = "起動時"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 20)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "起動時に開く："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboStartOpenForm
        '
        Me.cboStartOpenForm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboStartOpenForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStartOpenForm.FormattingEnabled = True
        Me.cboStartOpenForm.Items.AddRange(New Object() {"開かない", "新規Edit", "今日の配ぷよ", "ランダム配色"})
        Me.cboStartOpenForm.Location = New System.Drawing.Point(107, 18)
        Me.cboStartOpenForm.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.cboStartOpenForm.Name = "cboStartOpenForm"
        Me.cboStartOpenForm.Size = New System.Drawing.Size(197, 20)
        Me.cboStartOpenForm.TabIndex = 1
        Me.cboStartOpenForm.TabStop = False
        '
        'tabDefault
        '
        Me.tabDefault.Controls.Add(Me.grpSimu)
        Me.tabDefault.Controls.Add(Me.grpMeta)
        Me.tabDefault.Location = New System.Drawing.Point(4, 22)
        Me.tabDefault.Name = "tabDefault"
        Me.tabDefault.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDefault.Size = New System.Drawing.Size(337, 304)
        Me.tabDefault.TabIndex = 8
        Me.tabDefault.Text = "既定値"
        Me.tabDefault.UseVisualStyleBackColor = True
        '
        'grpSimu
        '
        Me.grpSimu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSimu.Controls.Add(Me.chkSimuHiddenOrder)
        Me.grpSimu.Location = New System.Drawing.Point(6, 6)
        Me.grpSimu.Name = "grpSimu"
        Me.grpSimu.Size = New System.Drawing.Size(325, 43)
        Me.grpSimu.TabIndex = 7
        Me.grpSimu.TabStop = False
        Me.grpSimu.Text = "SIMUモード"
        '
        'chkSimuHiddenOrder
        '
        Me.chkSimuHiddenOrder.AutoSize = True
        Me.chkSimuHiddenOrder.Checked = True
        Me.chkSimuHiddenOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSimuHiddenOrder.Location = New System.Drawing.Point(8, 18)
        Me.chkSimuHiddenOrder.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chkSimuHiddenOrder.Name = "chkSimuHiddenOrder"
        Me.chkSimuHiddenOrder.Size = New System.Drawing.Size(86, 16)
        Me.chkSimuHiddenOrder.TabIndex = 1
        Me.chkSimuHiddenOrder.TabStop = False
        Me.chkSimuHiddenOrder.Text = "ぷよ譜を隠す"
        Me.chkSimuHiddenOrder.UseVisualStyleBackColor = True
        '
        'grpMeta
        '
        Me.grpMeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMeta.Controls.Add(Me.btnMetaDown)
        Me.grpMeta.Controls.Add(Me.btnMetaUp)
        Me.grpMeta.Controls.Add(Me.btnMetaDel)
        Me.grpMeta.Controls.Add(Me.btnMetaAdd)
        Me.grpMeta.Controls.Add(Me.dgMeta)
        Me.grpMeta.Location = New System.Drawing.Point(6, 55)
        Me.grpMeta.Name = "grpMeta"
        Me.grpMeta.Size = New System.Drawing.Size(325, 243)
        Me.grpMeta.TabIndex = 6
        Me.grpMeta.TabStop = False
        Me.grpMeta.Text = "メタ情報の既定項目"
        '
        'btnMetaDown
        '
        Me.btnMetaDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaDown.Location = New System.Drawing.Point(164, 211)
        Me.btnMetaDown.Margin = New System.Windows.Forms.Padding(0, 3, 3, 6)
        Me.btnMetaDown.Name = "btnMetaDown"
        Me.btnMetaDown.Size = New System.Drawing.Size(35, 23)
        Me.btnMetaDown.TabIndex = 44
        Me.btnMetaDown.TabStop = False
        Me.btnMetaDown.Text = "▼"
        Me.btnMetaDown.UseVisualStyleBackColor = True
        '
        'btnMetaUp
        '
        Me.btnMetaUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaUp.Location = New System.Drawing.Point(126, 211)
        Me.btnMetaUp.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me.btnMetaUp.Name = "btnMetaUp"
        Me.btnMetaUp.Size = New System.Drawing.Size(35, 23)
        Me.btnMetaUp.TabIndex = 43
        Me.btnMetaUp.TabStop = False
        Me.btnMetaUp.Text = "▲"
        Me.btnMetaUp.UseVisualStyleBackColor = True
        '
        'btnMetaDel
        '
        Me.btnMetaDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaDel.Location = New System.Drawing.Point(66, 211)
        Me.btnMetaDel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 6)
        Me.btnMetaDel.Name = "btnMetaDel"
        Me.btnMetaDel.Size = New System.Drawing.Size(54, 23)
        Me.btnMetaDel.TabIndex = 42
        Me.btnMetaDel.TabStop = False
        Me.btnMetaDel.Text = "削除"
        Me.btnMetaDel.UseVisualStyleBackColor = True
        '
        'btnMetaAdd
        '
        Me.btnMetaAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaAdd.Location = New System.Drawing.Point(9, 211)
        Me.btnMetaAdd.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.btnMetaAdd.Name = "btnMetaAdd"
        Me.btnMetaAdd.Size = New System.Drawing.Size(54, 23)
        Me.btnMetaAdd.TabIndex = 41
        Me.btnMetaAdd.TabStop = False
        Me.btnMetaAdd.Text = "追加"
        Me.btnMetaAdd.UseVisualStyleBackColor = True
        '
        'dgMeta
        '
        Me.dgMeta.AllowUserToAddRows = False
        Me.dgMeta.AllowUserToDeleteRows = False
        Me.dgMeta.AllowUserToResizeColumns = False
        Me.dgMeta.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMeta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgMeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMeta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMeta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dgMeta.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgMeta.Location = New System.Drawing.Point(9, 21)
        Me.dgMeta.Margin = New System.Windows.Forms.Padding(6, 6, 6, 3)
        Me.dgMeta.MultiSelect = False
        Me.dgMeta.Name = "dgMeta"
        Me.dgMeta.RowHeadersVisible = False
        Me.dgMeta.RowTemplate.Height = 21
        Me.dgMeta.Size = New System.Drawing.Size(307, 184)
        Me.dgMeta.TabIndex = 45
        Me.dgMeta.TabStop = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "項目名"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tabIO
        '
        Me.tabIO.Controls.Add(Me.grpOutputHtml)
        Me.tabIO.Location = New System.Drawing.Point(4, 22)
        Me.tabIO.Name = "tabIO"
        Me.tabIO.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIO.Size = New System.Drawing.Size(337, 304)
        Me.tabIO.TabIndex = 5
        Me.tabIO.Text = "入出力"
        Me.tabIO.UseVisualStyleBackColor = True
        '
        'grpOutputHtml
        '
        Me.grpOutputHtml.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOutputHtml.Controls.Add(Me.ucOutputHtmlList)
        Me.grpOutputHtml.Location = New System.Drawing.Point(6, 6)
        Me.grpOutputHtml.Name = "grpOutputHtml"
        Me.grpOutputHtml.Size = New System.Drawing.Size(325, 292)
        Me.grpOutputHtml.TabIndex = 0
        Me.grpOutputHtml.TabStop = False
        Me.grpOutputHtml.Text = "HTML出力設定"
        '
        'ucOutputHtmlList
        '
        Me.ucOutputHtmlList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucOutputHtmlList.Location = New System.Drawing.Point(9, 21)
        Me.ucOutputHtmlList.Margin = New System.Windows.Forms.Padding(6)
        Me.ucOutputHtmlList.Name = "ucOutputHtmlList"
        Me.ucOutputHtmlList.Size = New System.Drawing.Size(307, 262)
        Me.ucOutputHtmlList.TabIndex = 1
        '
        'tabNetwork
        '
        Me.tabNetwork.Controls.Add(Me.grpWeb)
        Me.tabNetwork.Controls.Add(Me.grpSite)
        Me.tabNetwork.Location = New System.Drawing.Point(4, 22)
        Me.tabNetwork.Name = "tabNetwork"
        Me.tabNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNetwork.Size = New System.Drawing.Size(337, 304)
        Me.tabNetwork.TabIndex = 1
        Me.tabNetwork.Text = "ネットワーク"
        Me.tabNetwork.UseVisualStyleBackColor = True
        '
        'grpWeb
        '
        Me.grpWeb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpWeb.Controls.Add(Me.Label16)
        Me.grpWeb.Controls.Add(Me.Label18)
        Me.grpWeb.Controls.Add(Me.txtWebCommand)
        Me.grpWeb.Controls.Add(Me.chkWebDefault)
        Me.grpWeb.Controls.Add(Me.btnWebFile)
        Me.grpWeb.Controls.Add(Me.txtWebFilePath)
        Me.grpWeb.Location = New System.Drawing.Point(6, 6)
        Me.grpWeb.Name = "grpWeb"
        Me.grpWeb.Size = New System.Drawing.Size(325, 97)
        Me.grpWeb.TabIndex = 4
        Me.grpWeb.TabStop = False
        Me.grpWeb.Text = "Webブラウザ"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 45)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 19)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "ファイル："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 70)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 19)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "引数："
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWebCommand
        '
        Me.txtWebCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebCommand.Location = New System.Drawing.Point(54, 67)
        Me.txtWebCommand.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtWebCommand.Name = "txtWebCommand"
        Me.txtWebCommand.Size = New System.Drawing.Size(187, 19)
        Me.txtWebCommand.TabIndex = 3
        Me.txtWebCommand.TabStop = False
        Me.txtWebCommand.Text = "{url}"
        '
        'chkWebDefault
        '
        Me.chkWebDefault.AutoSize = True
        Me.chkWebDefault.Checked = True
        Me.chkWebDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWebDefault.Location = New System.Drawing.Point(8, 20)
        Me.chkWebDefault.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkWebDefault.Name = "chkWebDefault"
        Me.chkWebDefault.Size = New System.Drawing.Size(146, 16)
        Me.chkWebDefault.TabIndex = 0
        Me.chkWebDefault.TabStop = False
        Me.chkWebDefault.Text = "既定のブラウザを使用する"
        Me.chkWebDefault.UseVisualStyleBackColor = True
        '
        'btnWebFile
        '
        Me.btnWebFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWebFile.Location = New System.Drawing.Point(244, 40)
        Me.btnWebFile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWebFile.Name = "btnWebFile"
        Me.btnWebFile.Size = New System.Drawing.Size(75, 23)
        Me.btnWebFile.TabIndex = 2
        Me.btnWebFile.TabStop = False
        Me.btnWebFile.Text = "参照..."
        Me.btnWebFile.UseVisualStyleBackColor = True
        '
        'txtWebFilePath
        '
        Me.txtWebFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWebFilePath.BackColor = System.Drawing.SystemColors.Window
        Me.txtWebFilePath.Location = New System.Drawing.Point(54, 42)
        Me.txtWebFilePath.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtWebFilePath.MaxLength = 260
        Me.txtWebFilePath.Name = "txtWebFilePath"
        Me.txtWebFilePath.Size = New System.Drawing.Size(187, 19)
        Me.txtWebFilePath.TabIndex = 1
        Me.txtWebFilePath.TabStop = False
        '
        'grpSite
        '
        Me.grpSite.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSite.Controls.Add(Me.ucPuyoSimuSiteList)
        Me.grpSite.Location = New System.Drawing.Point(6, 109)
        Me.grpSite.Name = "grpSite"
        Me.grpSite.Size = New System.Drawing.Size(325, 189)
        Me.grpSite.TabIndex = 3
        Me.grpSite.TabStop = False
        Me.grpSite.Text = "外部サイト設定"
        '
        'ucPuyoSimuSiteList
        '
        Me.ucPuyoSimuSiteList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucPuyoSimuSiteList.Location = New System.Drawing.Point(9, 21)
        Me.ucPuyoSimuSiteList.Margin = New System.Windows.Forms.Padding(6)
        Me.ucPuyoSimuSiteList.Name = "ucPuyoSimuSiteList"
        Me.ucPuyoSimuSiteList.Size = New System.Drawing.Size(307, 159)
        Me.ucPuyoSimuSiteList.TabIndex = 2
        '
        'tabSkin
        '
        Me.tabSkin.Controls.Add(Me.grpImage)
        Me.tabSkin.Location = New System.Drawing.Point(4, 22)
        Me.tabSkin.Name = "tabSkin"
        Me.tabSkin.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSkin.Size = New System.Drawing.Size(337, 304)
        Me.tabSkin.TabIndex = 10
        Me.tabSkin.Text = "スキン"
        Me.tabSkin.UseVisualStyleBackColor = True
        '
        'grpImage
        '
        Me.grpImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpImage.Controls.Add(Me.rdoDrawSize32)
        Me.grpImage.Controls.Add(Me.rdoDrawSize16)
        Me.grpImage.Controls.Add(Me.Label10)
        Me.grpImage.Controls.Add(Me.picImage)
        Me.grpImage.Controls.Add(Me.Label8)
        Me.grpImage.Controls.Add(Me.chkImageDefault)
        Me.grpImage.Controls.Add(Me.btnImageFile)
        Me.grpImage.Controls.Add(Me.txtImageFilePath)
        Me.grpImage.Location = New System.Drawing.Point(6, 6)
        Me.grpImage.Name = "grpImage"
        Me.grpImage.Size = New System.Drawing.Size(325, 292)
        Me.grpImage.TabIndex = 0
        Me.grpImage.TabStop = False
        Me.grpImage.Text = "画像"
        '
        'rdoDrawSize32
        '
        Me.rdoDrawSize32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoDrawSize32.AutoSize = True
        Me.rdoDrawSize32.Location = New System.Drawing.Point(171, 264)
        Me.rdoDrawSize32.Name = "rdoDrawSize32"
        Me.rdoDrawSize32.Size = New System.Drawing.Size(53, 16)
        Me.rdoDrawSize32.TabIndex = 4
        Me.rdoDrawSize32.Text = "32x32"
        Me.rdoDrawSize32.UseVisualStyleBackColor = True
        '
        'rdoDrawSize16
        '
        Me.rdoDrawSize16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoDrawSize16.AutoSize = True
        Me.rdoDrawSize16.Checked = True
        Me.rdoDrawSize16.Location = New System.Drawing.Point(112, 264)
        Me.rdoDrawSize16.Name = "rdoDrawSize16"
        Me.rdoDrawSize16.Size = New System.Drawing.Size(53, 16)
        Me.rdoDrawSize16.TabIndex = 3
        Me.rdoDrawSize16.TabStop = True
        Me.rdoDrawSize16.Text = "16x16"
        Me.rdoDrawSize16.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(6, 263)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 19)
        Me.Label10.TabIndex = 50
        Me.Label10.Text = "通常の表示サイズ："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picImage
        '
        Me.picImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picImage.Location = New System.Drawing.Point(9, 70)
        Me.picImage.Margin = New System.Windows.Forms.Padding(6)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(307, 184)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picImage.TabIndex = 48
        Me.picImage.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 42)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 19)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "ファイル："
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkImageDefault
        '
        Me.chkImageDefault.AutoSize = True
        Me.chkImageDefault.Checked = True
        Me.chkImageDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImageDefault.Location = New System.Drawing.Point(8, 20)
        Me.chkImageDefault.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.chkImageDefault.Name = "chkImageDefault"
        Me.chkImageDefault.Size = New System.Drawing.Size(144, 16)
        Me.chkImageDefault.TabIndex = 0
        Me.chkImageDefault.TabStop = False
        Me.chkImageDefault.Text = "デフォルト画像を使用する"
        Me.chkImageDefault.UseVisualStyleBackColor = True
        '
        'btnImageFile
        '
        Me.btnImageFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImageFile.Location = New System.Drawing.Point(244, 40)
        Me.btnImageFile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnImageFile.Name = "btnImageFile"
        Me.btnImageFile.Size = New System.Drawing.Size(75, 23)
        Me.btnImageFile.TabIndex = 2
        Me.btnImageFile.TabStop = False
        Me.btnImageFile.Text = "参照..."
        Me.btnImageFile.UseVisualStyleBackColor = True
        '
        'txtImageFilePath
        '
        Me.txtImageFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImageFilePath.BackColor = System.Drawing.SystemColors.Window
        Me.txtImageFilePath.Location = New System.Drawing.Point(54, 42)
        Me.txtImageFilePath.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtImageFilePath.MaxLength = 260
        Me.txtImageFilePath.Name = "txtImageFilePath"
        Me.txtImageFilePath.Size = New System.Drawing.Size(187, 19)
        Me.txtImageFilePath.TabIndex = 1
        Me.txtImageFilePath.TabStop = False
        '
        'tabEtc
        '
        Me.tabEtc.Controls.Add(Me.grpKeyConfig)
        Me.tabEtc.Controls.Add(Me.grpRecent)
        Me.tabEtc.Controls.Add(Me.grpSafety)
        Me.tabEtc.Controls.Add(Me.grpLog)
        Me.tabEtc.Controls.Add(Me.grpBackup)
        Me.tabEtc.Location = New System.Drawing.Point(4, 22)
        Me.tabEtc.Name = "tabEtc"
        Me.tabEtc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEtc.Size = New System.Drawing.Size(337, 304)
        Me.tabEtc.TabIndex = 9
        Me.tabEtc.Text = "その他"
        Me.tabEtc.UseVisualStyleBackColor = True
        '
        'grpKeyConfig
        '
        Me.grpKeyConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpKeyConfig.Controls.Add(Me.btnKeyConfig)
        Me.grpKeyConfig.Location = New System.Drawing.Point(6, 6)
        Me.grpKeyConfig.Name = "grpKeyConfig"
        Me.grpKeyConfig.Size = New System.Drawing.Size(325, 47)
        Me.grpKeyConfig.TabIndex = 0
        Me.grpKeyConfig.TabStop = False
        Me.grpKeyConfig.Text = "キー設定"
        '
        'btnKeyConfig
        '
        Me.btnKeyConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnKeyConfig.Location = New System.Drawing.Point(9, 15)
        Me.btnKeyConfig.Margin = New System.Windows.Forms.Padding(6, 0, 3, 3)
        Me.btnKeyConfig.Name = "btnKeyConfig"
        Me.btnKeyConfig.Size = New System.Drawing.Size(310, 23)
        Me.btnKeyConfig.TabIndex = 0
        Me.btnKeyConfig.TabStop = False
        Me.btnKeyConfig.Text = "キー設定の変更..."
        Me.btnKeyConfig.UseVisualStyleBackColor = True
        '
        'grpRecent
        '
        Me.grpRecent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpRecent.Controls.Add(Me.btnRecentFileClear)
        Me.grpRecent.Controls.Add(Me.Label1)
        Me.grpRecent.Controls.Add(Me.numRecentFileCount)
        Me.grpRecent.Location = New System.Drawing.Point(6, 252)
        Me.grpRecent.Name = "grpRecent"
        Me.grpRecent.Size = New System.Drawing.Size(325, 45)
        Me.grpRecent.TabIndex = 4
        Me.grpRecent.TabStop = False
        Me.grpRecent.Text = "最近使用したファイル"
        '
        'btnRecentFileClear
        '
        Me.btnRecentFileClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRecentFileClear.Location = New System.Drawing.Point(155, 15)
        Me.btnRecentFileClear.Margin = New System.Windows.Forms.Padding(6, 0, 3, 3)
        Me.btnRecentFileClear.Name = "btnRecentFileClear"
        Me.btnRecentFileClear.Size = New System.Drawing.Size(164, 23)
        Me.btnRecentFileClear.TabIndex = 1
        Me.btnRecentFileClear.TabStop = False
        Me.btnRecentFileClear.Text = "最近使用したファイルのクリア..."
        Me.btnRecentFileClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(60, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "件まで表示"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numRecentFileCount
        '
        Me.numRecentFileCount.Location = New System.Drawing.Point(9, 18)
        Me.numRecentFileCount.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.numRecentFileCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numRecentFileCount.Name = "numRecentFileCount"
        Me.numRecentFileCount.Size = New System.Drawing.Size(45, 19)
        Me.numRecentFileCount.TabIndex = 0
        Me.numRecentFileCount.TabStop = False
        Me.numRecentFileCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRecentFileCount.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'grpSafety
        '
        Me.grpSafety.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSafety.Controls.Add(Me.chkConfirmSaveMessage)
        Me.grpSafety.Controls.Add(Me.numSafetySiteOrderMax)
        Me.grpSafety.Controls.Add(Me.numSafetyOpenFileMax)
        Me.grpSafety.Controls.Add(Me.Label44)
        Me.grpSafety.Controls.Add(Me.Label6)
        Me.grpSafety.Location = New System.Drawing.Point(6, 59)
        Me.grpSafety.Name = "grpSafety"
        Me.grpSafety.Size = New System.Drawing.Size(325, 93)
        Me.grpSafety.TabIndex = 1
        Me.grpSafety.TabStop = False
        Me.grpSafety.Text = "安全対策"
        '
        'chkConfirmSaveMessage
        '
        Me.chkConfirmSaveMessage.AutoSize = True
        Me.chkConfirmSaveMessage.Checked = True
        Me.chkConfirmSaveMessage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirmSaveMessage.Location = New System.Drawing.Point(9, 18)
        Me.chkConfirmSaveMessage.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chkConfirmSaveMessage.Name = "chkConfirmSaveMessage"
        Me.chkConfirmSaveMessage.Size = New System.Drawing.Size(220, 16)
        Me.chkConfirmSaveMessage.TabIndex = 0
        Me.chkConfirmSaveMessage.TabStop = False
        Me.chkConfirmSaveMessage.Text = "閉じる時に保存確認メッセージを表示する"
        Me.chkConfirmSaveMessage.UseVisualStyleBackColor = True
        '
        'numSafetySiteOrderMax
        '
        Me.numSafetySiteOrderMax.Location = New System.Drawing.Point(173, 65)
        Me.numSafetySiteOrderMax.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numSafetySiteOrderMax.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numSafetySiteOrderMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSafetySiteOrderMax.Name = "numSafetySiteOrderMax"
        Me.numSafetySiteOrderMax.Size = New System.Drawing.Size(60, 19)
        Me.numSafetySiteOrderMax.TabIndex = 2
        Me.numSafetySiteOrderMax.TabStop = False
        Me.numSafetySiteOrderMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSafetySiteOrderMax.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'numSafetyOpenFileMax
        '
        Me.numSafetyOpenFileMax.Location = New System.Drawing.Point(173, 40)
        Me.numSafetyOpenFileMax.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.numSafetyOpenFileMax.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numSafetyOpenFileMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numSafetyOpenFileMax.Name = "numSafetyOpenFileMax"
        Me.numSafetyOpenFileMax.Size = New System.Drawing.Size(60, 19)
        Me.numSafetyOpenFileMax.TabIndex = 1
        Me.numSafetyOpenFileMax.TabStop = False
        Me.numSafetyOpenFileMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numSafetyOpenFileMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 65)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(164, 19)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "外部サイトのぷよ譜最大行数："
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 19)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "一度に開くファイルの最大数："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLog
        '
        Me.grpLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpLog.Controls.Add(Me.chkLogSave)
        Me.grpLog.Location = New System.Drawing.Point(6, 205)
        Me.grpLog.Name = "grpLog"
        Me.grpLog.Size = New System.Drawing.Size(325, 41)
        Me.grpLog.TabIndex = 3
        Me.grpLog.TabStop = False
        Me.grpLog.Text = "ログ"
        '
        'chkLogSave
        '
        Me.chkLogSave.AutoSize = True
        Me.chkLogSave.Checked = True
        Me.chkLogSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogSave.Location = New System.Drawing.Point(8, 18)
        Me.chkLogSave.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chkLogSave.Name = "chkLogSave"
        Me.chkLogSave.Size = New System.Drawing.Size(137, 16)
        Me.chkLogSave.TabIndex = 0
        Me.chkLogSave.TabStop = False
        Me.chkLogSave.Text = "ログをファイルに出力する"
        Me.chkLogSave.UseVisualStyleBackColor = True
        '
        'grpBackup
        '
        Me.grpBackup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpBackup.Controls.Add(Me.Label40)
        Me.grpBackup.Controls.Add(Me.numBackupCount)
        Me.grpBackup.Controls.Add(Me.chkBackupMake)
        Me.grpBackup.Location = New System.Drawing.Point(6, 158)
        Me.grpBackup.Name = "grpBackup"
        Me.grpBackup.Size = New System.Drawing.Size(325, 41)
        Me.grpBackup.TabIndex = 2
        Me.grpBackup.TabStop = False
        Me.grpBackup.Text = "バックアップ"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(191, 15)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(86, 19)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "件まで作成"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numBackupCount
        '
        Me.numBackupCount.Location = New System.Drawing.Point(140, 15)
        Me.numBackupCount.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.numBackupCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numBackupCount.Name = "numBackupCount"
        Me.numBackupCount.Size = New System.Drawing.Size(45, 19)
        Me.numBackupCount.TabIndex = 1
        Me.numBackupCount.TabStop = False
        Me.numBackupCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numBackupCount.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chkBackupMake
        '
        Me.chkBackupMake.AutoSize = True
        Me.chkBackupMake.Checked = True
        Me.chkBackupMake.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackupMake.Location = New System.Drawing.Point(8, 18)
        Me.chkBackupMake.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me.chkBackupMake.Name = "chkBackupMake"
        Me.chkBackupMake.Size = New System.Drawing.Size(126, 16)
        Me.chkBackupMake.TabIndex = 0
        Me.chkBackupMake.TabStop = False
        Me.chkBackupMake.Text = "バックアップを作成する"
        Me.chkBackupMake.UseVisualStyleBackColor = True
        '
        'colAlertUse
        '
        Me.colAlertUse.HeaderText = "使用"
        Me.colAlertUse.Name = "colAlertUse"
        Me.colAlertUse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colAlertUse.Width = 36
        '
        'colAlertImage
        '
        Me.colAlertImage.HeaderText = ""
        Me.colAlertImage.Name = "colAlertImage"
        Me.colAlertImage.ReadOnly = True
        Me.colAlertImage.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colAlertImage.Width = 21
        '
        'colAlertName
        '
        Me.colAlertName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colAlertName.HeaderText = ""
        Me.colAlertName.MaxInputLength = 32768
        Me.colAlertName.Name = "colAlertName"
        Me.colAlertName.ReadOnly = True
        Me.colAlertName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colNoticeSafety
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        DataGridViewCellStyle12.NullValue = "1"
        Me.colNoticeSafety.DefaultCellStyle = DataGridViewCellStyle12
        Me.colNoticeSafety.HeaderText = "許容回数"
        Me.colNoticeSafety.MaxInputLength = 3
        Me.colNoticeSafety.Name = "colNoticeSafety"
        Me.colNoticeSafety.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colNoticeSafety.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colNoticeSafety.Width = 60
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 288)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(422, 110)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "得点計算設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(422, 48)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ぷよ"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Location = New System.Drawing.Point(107, 18)
        Me.NumericUpDown5.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(51, 19)
        Me.NumericUpDown5.TabIndex = 5
        Me.NumericUpDown5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 19)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "プレイヤー番号："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(422, 222)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "ぷよ画像"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 45)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 19)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "ファイル："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(8, 20)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(5, 5, 3, 3)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox2.TabIndex = 44
        Me.CheckBox2.Text = "デフォルト画像を使用する"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(341, 40)
        Me.Button2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 46
        Me.Button2.Text = "参照..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(54, 42)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TextBox2.MaxLength = 260
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(284, 19)
        Me.TextBox2.TabIndex = 45
        Me.TextBox2.TabStop = False
        '
        'frmConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(369, 383)
        Me.Controls.Add(Me.tabStrip)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(385, 422)
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "設定"
        Me.tabStrip.ResumeLayout(False)
        Me.tabCommon.ResumeLayout(False)
        Me.grpScoreBonus.ResumeLayout(False)
        Me.grpPuyo.ResumeLayout(False)
        Me.grpPuyo.PerformLayout()
        CType(Me.numViewPlaybackSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPuyoNextCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStart.ResumeLayout(False)
        Me.tabDefault.ResumeLayout(False)
        Me.grpSimu.ResumeLayout(False)
        Me.grpSimu.PerformLayout()
        Me.grpMeta.ResumeLayout(False)
        CType(Me.dgMeta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIO.ResumeLayout(False)
        Me.grpOutputHtml.ResumeLayout(False)
        Me.tabNetwork.ResumeLayout(False)
        Me.grpWeb.ResumeLayout(False)
        Me.grpWeb.PerformLayout()
        Me.grpSite.ResumeLayout(False)
        Me.tabSkin.ResumeLayout(False)
        Me.grpImage.ResumeLayout(False)
        Me.grpImage.PerformLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEtc.ResumeLayout(False)
        Me.grpKeyConfig.ResumeLayout(False)
        Me.grpRecent.ResumeLayout(False)
        CType(Me.numRecentFileCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSafety.ResumeLayout(False)
        Me.grpSafety.PerformLayout()
        CType(Me.numSafetySiteOrderMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSafetyOpenFileMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLog.ResumeLayout(False)
        Me.grpLog.PerformLayout()
        Me.grpBackup.ResumeLayout(False)
        Me.grpBackup.PerformLayout()
        CType(Me.numBackupCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabStrip As System.Windows.Forms.TabControl
    Friend WithEvents tabCommon As System.Windows.Forms.TabPage
    Friend WithEvents grpStart As System.Windows.Forms.GroupBox
    Friend WithEvents cboStartOpenForm As System.Windows.Forms.ComboBox
    Friend WithEvents tabDefault As System.Windows.Forms.TabPage
    Friend WithEvents tabNetwork As System.Windows.Forms.TabPage
    Friend WithEvents grpSite As System.Windows.Forms.GroupBox
    Friend WithEvents tabIO As System.Windows.Forms.TabPage
    Friend WithEvents grpOutputHtml As System.Windows.Forms.GroupBox
    Friend WithEvents tabEtc As System.Windows.Forms.TabPage
    Friend WithEvents grpSafety As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grpLog As System.Windows.Forms.GroupBox
    Friend WithEvents chkLogSave As System.Windows.Forms.CheckBox
    Friend WithEvents grpBackup As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents numBackupCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBackupMake As System.Windows.Forms.CheckBox
    Friend WithEvents colAlertUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colAlertImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colAlertName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNoticeSafety As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpWeb As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtWebCommand As System.Windows.Forms.TextBox
    Friend WithEvents chkWebDefault As System.Windows.Forms.CheckBox
    Friend WithEvents btnWebFile As System.Windows.Forms.Button
    Friend WithEvents txtWebFilePath As System.Windows.Forms.TextBox
    Friend WithEvents grpRecent As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents numRecentFileCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSafetySiteOrderMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents numSafetyOpenFileMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabSkin As System.Windows.Forms.TabPage
    Friend WithEvents grpImage As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkImageDefault As System.Windows.Forms.CheckBox
    Friend WithEvents btnImageFile As System.Windows.Forms.Button
    Friend WithEvents txtImageFilePath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents picImage As System.Windows.Forms.PictureBox
    Friend WithEvents grpScoreBonus As System.Windows.Forms.GroupBox
    Friend WithEvents grpPuyo As System.Windows.Forms.GroupBox
    Friend WithEvents rdoPuyo2P As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPuyo1P As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents grpSimu As System.Windows.Forms.GroupBox
    Friend WithEvents chkSimuHiddenOrder As System.Windows.Forms.CheckBox
    Friend WithEvents grpMeta As System.Windows.Forms.GroupBox
    Friend WithEvents btnMetaDown As System.Windows.Forms.Button
    Friend WithEvents btnMetaUp As System.Windows.Forms.Button
    Friend WithEvents btnMetaDel As System.Windows.Forms.Button
    Friend WithEvents btnMetaAdd As System.Windows.Forms.Button
    Friend WithEvents dgMeta As CustomDataGridView
    Friend WithEvents ucScoreBonusList As UCSettingsList
    Friend WithEvents ucOutputHtmlList As UCSettingsList
    Friend WithEvents ucPuyoSimuSiteList As UCSettingsList
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numPuyoNextCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpKeyConfig As System.Windows.Forms.GroupBox
    Friend WithEvents btnKeyConfig As System.Windows.Forms.Button
    Friend WithEvents chkConfirmSaveMessage As System.Windows.Forms.CheckBox
    Friend WithEvents btnRecentFileClear As System.Windows.Forms.Button
    Friend WithEvents numViewPlaybackSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdoDrawSize32 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDrawSize16 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
