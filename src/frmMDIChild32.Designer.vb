<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIChild32
    Inherits frmMDIChildBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer


    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlOrderGroup = New System.Windows.Forms.Panel()
        Me.pnlOrder = New System.Windows.Forms.Panel()
        Me.ucOrder = New UCOrder()
        Me.ucField = New UCField()
        Me.ucSelect = New UCSelect()
        Me.pnlNazo = New System.Windows.Forms.Panel()
        Me.btnNazo = New CustomButton()
        Me.ucMode = New UCMode()
        Me.ucNext1P = New UCNext()
        Me.ucOperation = New UCOperation()
        Me.ucOrderList = New UCOrderList()
        Me.ucNext2P = New UCNext()
        Me.ucYokoku = New UCYokoku()
        Me.ucSimuButton = New UCButtonsSimu()
        Me.ucViewButton = New UCButtonsView()
        Me.lblNazoTitle = New LBLNazoTitle()
        Me.ucScore = New UCScore()
        Me.lblNazoInfo = New LBLNazoInfo()
        Me.ucEditButton = New UCButtonsView()
        Me.pnlOrderGroup.SuspendLayout()
        Me.pnlOrder.SuspendLayout()
        Me.pnlNazo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlOrderGroup
        '
        Me.pnlOrderGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlOrderGroup.Controls.Add(Me.pnlOrder)
        Me.pnlOrderGroup.Controls.Add(Me.pnlNazo)
        Me.pnlOrderGroup.Location = New System.Drawing.Point(343, 213)
        Me.pnlOrderGroup.Margin = New System.Windows.Forms.Padding(9, 0, 1, 3)
        Me.pnlOrderGroup.Name = "pnlOrderGroup"
        Me.pnlOrderGroup.Size = New System.Drawing.Size(352, 503)
        Me.pnlOrderGroup.TabIndex = 150
        '
        'pnlOrder
        '
        Me.pnlOrder.Controls.Add(Me.ucOrder)
        Me.pnlOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOrder.Location = New System.Drawing.Point(0, 0)
        Me.pnlOrder.Name = "pnlOrder"
        Me.pnlOrder.Size = New System.Drawing.Size(352, 458)
        Me.pnlOrder.TabIndex = 106
        '
        'ucOrder
        '
        Me.ucOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucOrder.Bitmap = Nothing
        Me.ucOrder.ChipSize = 16
        Me.ucOrder.DrawSize = 32
        Me.ucOrder.KeyDataIndex = 0
        Me.ucOrder.KeyEditOrder = False
        Me.ucOrder.KeyFlag = True
        Me.ucOrder.KeyOrderIndex = 0
        Me.ucOrder.Location = New System.Drawing.Point(0, 0)
        Me.ucOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.ucOrder.MaximumSize = New System.Drawing.Size(352, 65535)
        Me.ucOrder.MinimumSize = New System.Drawing.Size(352, 0)
        Me.ucOrder.MouseDataIndex = -1
        Me.ucOrder.MouseFlag = True
        Me.ucOrder.MouseOrderIndex = -1
        Me.ucOrder.Name = "ucOrder"
        Me.ucOrder.SelectDirection = 0
        Me.ucOrder.SelectEndFlag = 0
        Me.ucOrder.SelectNumber = 0
        Me.ucOrder.SelectPuyo = 0
        Me.ucOrder.Size = New System.Drawing.Size(352, 458)
        Me.ucOrder.TabIndex = 105
        Me.ucOrder.UCField = Me.ucField
        Me.ucOrder.UCSelect = Me.ucSelect
        '
        'ucField
        '
        Me.ucField.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucField.Bitmap = Nothing
        Me.ucField.ChipSize = 16
        Me.ucField.DrawSize = 32
        Me.ucField.KeyCol = 1
        Me.ucField.KeyEditField = True
        Me.ucField.KeyFlag = True
        Me.ucField.KeyRow = 1
        Me.ucField.Location = New System.Drawing.Point(44, 196)
        Me.ucField.Margin = New System.Windows.Forms.Padding(0)
        Me.ucField.MaximumSize = New System.Drawing.Size(256, 454)
        Me.ucField.MinimumSize = New System.Drawing.Size(128, 227)
        Me.ucField.MouseCol = 0
        Me.ucField.MouseFlag = True
        Me.ucField.MouseRow = 0
        Me.ucField.Name = "ucField"
        Me.ucField.SelectPuyo = 0
        Me.ucField.Size = New System.Drawing.Size(256, 454)
        Me.ucField.TabIndex = 136
        Me.ucField.UCOrder = Me.ucOrder
        Me.ucField.UCSelect = Me.ucSelect
        '
        'ucSelect
        '
        Me.ucSelect.BackColor = System.Drawing.Color.Silver
        Me.ucSelect.Bitmap = Nothing
        Me.ucSelect.ChipSize = 16
        Me.ucSelect.DrawSize = 32
        Me.ucSelect.Location = New System.Drawing.Point(331, 52)
        Me.ucSelect.MaximumSize = New System.Drawing.Size(361, 124)
        Me.ucSelect.MinimumSize = New System.Drawing.Size(361, 124)
        Me.ucSelect.Name = "ucSelect"
        Me.ucSelect.SelectDirection = 0
        Me.ucSelect.SelectEndFlag = 0
        Me.ucSelect.SelectNumber = 0
        Me.ucSelect.SelectPuyo = 0
        Me.ucSelect.Size = New System.Drawing.Size(361, 124)
        Me.ucSelect.TabIndex = 140
        '
        'pnlNazo
        '
        Me.pnlNazo.Controls.Add(Me.btnNazo)
        Me.pnlNazo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNazo.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlNazo.Location = New System.Drawing.Point(0, 458)
        Me.pnlNazo.Name = "pnlNazo"
        Me.pnlNazo.Size = New System.Drawing.Size(352, 45)
        Me.pnlNazo.TabIndex = 107
        Me.pnlNazo.Visible = False
        '
        'btnNazo
        '
        Me.btnNazo.Location = New System.Drawing.Point(15, 6)
        Me.btnNazo.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.btnNazo.Name = "btnNazo"
        Me.btnNazo.Size = New System.Drawing.Size(160, 32)
        Me.btnNazo.TabIndex = 116
        Me.btnNazo.Text = "クリア条件設定"
        Me.btnNazo.UseVisualStyleBackColor = True
        '
        'ucMode
        '
        Me.ucMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucMode.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucMode.Location = New System.Drawing.Point(15, 12)
        Me.ucMode.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.ucMode.Mode = PuyoSet.CSimuData.EMode.Edit
        Me.ucMode.Name = "ucMode"
        Me.ucMode.Size = New System.Drawing.Size(674, 32)
        Me.ucMode.TabIndex = 148
        '
        'ucNext1P
        '
        Me.ucNext1P.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucNext1P.Bitmap = Nothing
        Me.ucNext1P.ChipSize = 16
        Me.ucNext1P.DrawSize = 32
        Me.ucNext1P.Location = New System.Drawing.Point(301, 196)
        Me.ucNext1P.Margin = New System.Windows.Forms.Padding(1)
        Me.ucNext1P.MarginTop = 3
        Me.ucNext1P.MaximumSize = New System.Drawing.Size(32, 454)
        Me.ucNext1P.MinimumSize = New System.Drawing.Size(16, 227)
        Me.ucNext1P.Name = "ucNext1P"
        Me.ucNext1P.NextCount = 2
        Me.ucNext1P.Size = New System.Drawing.Size(32, 454)
        Me.ucNext1P.TabIndex = 137
        Me.ucNext1P.UCOperation = Me.ucOperation
        '
        'ucOperation
        '
        Me.ucOperation.BackColor = System.Drawing.Color.Silver
        Me.ucOperation.Bitmap = Nothing
        Me.ucOperation.ChipSize = 16
        Me.ucOperation.DrawSize = 32
        Me.ucOperation.Location = New System.Drawing.Point(44, 99)
        Me.ucOperation.Margin = New System.Windows.Forms.Padding(1)
        Me.ucOperation.MaximumSize = New System.Drawing.Size(256, 96)
        Me.ucOperation.MinimumSize = New System.Drawing.Size(128, 48)
        Me.ucOperation.Name = "ucOperation"
        Me.ucOperation.Size = New System.Drawing.Size(256, 96)
        Me.ucOperation.TabIndex = 141
        Me.ucOperation.Visible = False
        '
        'ucOrderList
        '
        Me.ucOrderList.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucOrderList.Location = New System.Drawing.Point(343, 180)
        Me.ucOrderList.Margin = New System.Windows.Forms.Padding(1)
        Me.ucOrderList.Name = "ucOrderList"
        Me.ucOrderList.Size = New System.Drawing.Size(352, 32)
        Me.ucOrderList.TabIndex = 147
        '
        'ucNext2P
        '
        Me.ucNext2P.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucNext2P.Bitmap = Nothing
        Me.ucNext2P.ChipSize = 16
        Me.ucNext2P.DrawSize = 32
        Me.ucNext2P.Location = New System.Drawing.Point(10, 196)
        Me.ucNext2P.Margin = New System.Windows.Forms.Padding(1)
        Me.ucNext2P.MarginTop = 3
        Me.ucNext2P.MaximumSize = New System.Drawing.Size(32, 454)
        Me.ucNext2P.MinimumSize = New System.Drawing.Size(16, 227)
        Me.ucNext2P.Name = "ucNext2P"
        Me.ucNext2P.NextCount = 2
        Me.ucNext2P.Size = New System.Drawing.Size(32, 454)
        Me.ucNext2P.TabIndex = 138
        Me.ucNext2P.UCOperation = Me.ucOperation
        '
        'ucYokoku
        '
        Me.ucYokoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucYokoku.Bitmap = Nothing
        Me.ucYokoku.ChipSize = 16
        Me.ucYokoku.DrawSize = 32
        Me.ucYokoku.Location = New System.Drawing.Point(44, 684)
        Me.ucYokoku.Margin = New System.Windows.Forms.Padding(0)
        Me.ucYokoku.MaximumSize = New System.Drawing.Size(288, 32)
        Me.ucYokoku.MinimumSize = New System.Drawing.Size(144, 16)
        Me.ucYokoku.Name = "ucYokoku"
        Me.ucYokoku.Size = New System.Drawing.Size(288, 32)
        Me.ucYokoku.TabIndex = 142
        '
        'ucSimuButton
        '
        Me.ucSimuButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucSimuButton.Location = New System.Drawing.Point(355, 83)
        Me.ucSimuButton.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.ucSimuButton.Name = "ucSimuButton"
        Me.ucSimuButton.SimuData = Nothing
        Me.ucSimuButton.Size = New System.Drawing.Size(320, 90)
        Me.ucSimuButton.TabIndex = 144
        Me.ucSimuButton.Visible = False
        '
        'ucViewButton
        '
        Me.ucViewButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucViewButton.Location = New System.Drawing.Point(355, 83)
        Me.ucViewButton.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.ucViewButton.Name = "ucViewButton"
        Me.ucViewButton.Size = New System.Drawing.Size(320, 90)
        Me.ucViewButton.TabIndex = 139
        Me.ucViewButton.Visible = False
        '
        'lblNazoTitle
        '
        Me.lblNazoTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNazoTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNazoTitle.Location = New System.Drawing.Point(12, 49)
        Me.lblNazoTitle.MinimumSize = New System.Drawing.Size(680, 24)
        Me.lblNazoTitle.Name = "lblNazoTitle"
        Me.lblNazoTitle.Size = New System.Drawing.Size(680, 24)
        Me.lblNazoTitle.TabIndex = 145
        Me.lblNazoTitle.Text = "なぞぷよ条件"
        Me.lblNazoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNazoTitle.Visible = False
        '
        'ucScore
        '
        Me.ucScore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucScore.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucScore.Location = New System.Drawing.Point(44, 651)
        Me.ucScore.Margin = New System.Windows.Forms.Padding(1)
        Me.ucScore.Name = "ucScore"
        Me.ucScore.Size = New System.Drawing.Size(256, 32)
        Me.ucScore.TabIndex = 143
        '
        'lblNazoInfo
        '
        Me.lblNazoInfo.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNazoInfo.Location = New System.Drawing.Point(10, 74)
        Me.lblNazoInfo.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.lblNazoInfo.Name = "lblNazoInfo"
        Me.lblNazoInfo.Size = New System.Drawing.Size(322, 24)
        Me.lblNazoInfo.TabIndex = 146
        Me.lblNazoInfo.Text = "なぞぷよ状況"
        Me.lblNazoInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNazoInfo.Visible = False
        '
        'ucEditButton
        '
        Me.ucEditButton.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ucEditButton.Location = New System.Drawing.Point(44, 83)
        Me.ucEditButton.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.ucEditButton.Name = "ucEditButton"
        Me.ucEditButton.Size = New System.Drawing.Size(256, 90)
        Me.ucEditButton.TabIndex = 149
        '
        'frmMDIChild32
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(704, 726)
        Me.Controls.Add(Me.pnlOrderGroup)
        Me.Controls.Add(Me.ucMode)
        Me.Controls.Add(Me.ucNext1P)
        Me.Controls.Add(Me.ucOrderList)
        Me.Controls.Add(Me.ucNext2P)
        Me.Controls.Add(Me.ucYokoku)
        Me.Controls.Add(Me.ucScore)
        Me.Controls.Add(Me.lblNazoInfo)
        Me.Controls.Add(Me.ucField)
        Me.Controls.Add(Me.ucSimuButton)
        Me.Controls.Add(Me.ucViewButton)
        Me.Controls.Add(Me.ucSelect)
        Me.Controls.Add(Me.lblNazoTitle)
        Me.Controls.Add(Me.ucEditButton)
        Me.Controls.Add(Me.ucOperation)
        Me.MinimumSize = New System.Drawing.Size(359, 695)
        Me.Name = "frmMDIChild32"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Child32"
        Me.pnlOrderGroup.ResumeLayout(False)
        Me.pnlOrder.ResumeLayout(False)
        Me.pnlNazo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlOrderGroup As System.Windows.Forms.Panel
    Friend WithEvents pnlOrder As System.Windows.Forms.Panel
    Friend WithEvents ucOrder As UCOrder
    Friend WithEvents ucField As UCField
    Friend WithEvents ucSelect As UCSelect
    Friend WithEvents pnlNazo As System.Windows.Forms.Panel
    Friend WithEvents btnNazo As CustomButton
    Friend WithEvents ucMode As UCMode
    Friend WithEvents ucNext1P As UCNext
    Friend WithEvents ucOperation As UCOperation
    Friend WithEvents ucOrderList As UCOrderList
    Friend WithEvents ucNext2P As UCNext
    Friend WithEvents ucYokoku As UCYokoku
    Friend WithEvents ucSimuButton As UCButtonsSimu
    Friend WithEvents ucViewButton As UCButtonsView
    Friend WithEvents lblNazoTitle As LBLNazoTitle
    Friend WithEvents ucScore As UCScore
    Friend WithEvents lblNazoInfo As LBLNazoInfo
    Friend WithEvents ucEditButton As UCButtonsView
End Class
