<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIChild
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.timAutoPlay = New System.Windows.Forms.Timer(Me.components)
        Me.cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiNoUse = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlOrderGroup = New System.Windows.Forms.Panel
        Me.pnlOrder = New System.Windows.Forms.Panel
        Me.ucOrder = New UCOrder
        Me.ucField = New UCField
        Me.ucSelect = New UCSelect
        Me.pnlNazo = New System.Windows.Forms.Panel
        Me.btnQuest = New CustomButton
        Me.ucMode = New UCMode
        Me.ucOrderList = New UCOrderList
        Me.ucNext1P = New UCNext
        Me.ucOperation = New UCOperation
        Me.ucNext2P = New UCNext
        Me.ucYokoku = New UCYokoku
        Me.ucSimuButton = New UCButtonsSimu
        Me.ucViewButton = New UCButtonsView
        Me.lblNazoTitle = New LBLQuestTitle
        Me.ucScore = New UCScore
        Me.lblNazoInfo = New LBLQuestInfo
        Me.ucEditButton = New UCButtonsView
        Me.cmenu.SuspendLayout()
        Me.pnlOrderGroup.SuspendLayout()
        Me.pnlOrder.SuspendLayout()
        Me.pnlNazo.SuspendLayout()
        Me.SuspendLayout()
        '
        'timAutoPlay
        '
        '
        'cmenu
        '
        Me.cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiNoUse})
        Me.cmenu.Name = "cmenu"
        Me.cmenu.Size = New System.Drawing.Size(121, 26)
        '
        'cmiNoUse
        '
        Me.cmiNoUse.Name = "cmiNoUse"
        Me.cmiNoUse.Size = New System.Drawing.Size(120, 22)
        Me.cmiNoUse.Text = "(未使用)"
        '
        'pnlOrderGroup
        '
        Me.pnlOrderGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlOrderGroup.ContextMenuStrip = Me.cmenu
        Me.pnlOrderGroup.Controls.Add(Me.pnlOrder)
        Me.pnlOrderGroup.Controls.Add(Me.pnlNazo)
        Me.pnlOrderGroup.Location = New System.Drawing.Point(182, 131)
        Me.pnlOrderGroup.Margin = New System.Windows.Forms.Padding(9, 0, 1, 3)
        Me.pnlOrderGroup.Name = "pnlOrderGroup"
        Me.pnlOrderGroup.Size = New System.Drawing.Size(192, 269)
        Me.pnlOrderGroup.TabIndex = 120
        '
        'pnlOrder
        '
        Me.pnlOrder.Controls.Add(Me.ucOrder)
        Me.pnlOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOrder.Location = New System.Drawing.Point(0, 0)
        Me.pnlOrder.Name = "pnlOrder"
        Me.pnlOrder.Size = New System.Drawing.Size(192, 239)
        Me.pnlOrder.TabIndex = 106
        '
        'ucOrder
        '
        Me.ucOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucOrder.Bitmap = Nothing
        Me.ucOrder.KeyDataIndex = 0
        Me.ucOrder.KeyEditOrder = False
        Me.ucOrder.KeyFlag = True
        Me.ucOrder.KeyOrderIndex = 0
        Me.ucOrder.Location = New System.Drawing.Point(0, 0)
        Me.ucOrder.Margin = New System.Windows.Forms.Padding(0)
        Me.ucOrder.MaximumSize = New System.Drawing.Size(192, 65535)
        Me.ucOrder.MinimumSize = New System.Drawing.Size(192, 0)
        Me.ucOrder.MouseDataIndex = -1
        Me.ucOrder.MouseFlag = True
        Me.ucOrder.MouseOrderIndex = -1
        Me.ucOrder.Name = "ucOrder"
        Me.ucOrder.RowHeight = 18
        Me.ucOrder.SelectDirection = 0
        Me.ucOrder.SelectEndFlag = 0
        Me.ucOrder.SelectNumber = 0
        Me.ucOrder.SelectPuyo = 0
        Me.ucOrder.Size = New System.Drawing.Size(192, 239)
        Me.ucOrder.TabIndex = 105
        Me.ucOrder.UCField = Me.ucField
        Me.ucOrder.UCSelect = Me.ucSelect
        '
        'ucField
        '
        Me.ucField.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucField.Bitmap = Nothing
        Me.ucField.ContextMenuStrip = Me.cmenu
        Me.ucField.KeyCol = 1
        Me.ucField.KeyEditField = True
        Me.ucField.KeyFlag = True
        Me.ucField.KeyRow = 1
        Me.ucField.Location = New System.Drawing.Point(27, 131)
        Me.ucField.Margin = New System.Windows.Forms.Padding(0)
        Me.ucField.MaximumSize = New System.Drawing.Size(128, 227)
        Me.ucField.MinimumSize = New System.Drawing.Size(128, 227)
        Me.ucField.MouseCol = 0
        Me.ucField.MouseFlag = True
        Me.ucField.MouseRow = 0
        Me.ucField.Name = "ucField"
        Me.ucField.SelectPuyo = 0
        Me.ucField.Size = New System.Drawing.Size(128, 227)
        Me.ucField.TabIndex = 104
        Me.ucField.UCOrder = Me.ucOrder
        Me.ucField.UCSelect = Me.ucSelect
        '
        'ucSelect
        '
        Me.ucSelect.BackColor = System.Drawing.Color.Silver
        Me.ucSelect.Bitmap = Nothing
        Me.ucSelect.ContextMenuStrip = Me.cmenu
        Me.ucSelect.Location = New System.Drawing.Point(187, 42)
        Me.ucSelect.MaximumSize = New System.Drawing.Size(185, 62)
        Me.ucSelect.MinimumSize = New System.Drawing.Size(185, 62)
        Me.ucSelect.Name = "ucSelect"
        Me.ucSelect.SelectDirection = 0
        Me.ucSelect.SelectEndFlag = 0
        Me.ucSelect.SelectNumber = 0
        Me.ucSelect.SelectPuyo = 0
        Me.ucSelect.Size = New System.Drawing.Size(185, 62)
        Me.ucSelect.TabIndex = 109
        '
        'pnlNazo
        '
        Me.pnlNazo.Controls.Add(Me.btnQuest)
        Me.pnlNazo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlNazo.Location = New System.Drawing.Point(0, 239)
        Me.pnlNazo.Name = "pnlNazo"
        Me.pnlNazo.Size = New System.Drawing.Size(192, 30)
        Me.pnlNazo.TabIndex = 107
        Me.pnlNazo.Visible = False
        '
        'btnQuest
        '
        Me.btnQuest.Location = New System.Drawing.Point(15, 6)
        Me.btnQuest.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.btnQuest.Name = "btnQuest"
        Me.btnQuest.Size = New System.Drawing.Size(160, 23)
        Me.btnQuest.TabIndex = 116
        Me.btnQuest.Text = "クリア条件設定"
        Me.btnQuest.UseVisualStyleBackColor = True
        '
        'ucMode
        '
        Me.ucMode.ContextMenuStrip = Me.cmenu
        Me.ucMode.Location = New System.Drawing.Point(12, 12)
        Me.ucMode.Mode = PuyoSet.CSimuData.EMode.Edit
        Me.ucMode.Name = "ucMode"
        Me.ucMode.Size = New System.Drawing.Size(361, 23)
        Me.ucMode.TabIndex = 118
        '
        'ucOrderList
        '
        Me.ucOrderList.ContextMenuStrip = Me.cmenu
        Me.ucOrderList.Location = New System.Drawing.Point(182, 106)
        Me.ucOrderList.Margin = New System.Windows.Forms.Padding(1)
        Me.ucOrderList.Name = "ucOrderList"
        Me.ucOrderList.Size = New System.Drawing.Size(192, 24)
        Me.ucOrderList.TabIndex = 117
        '
        'ucNext1P
        '
        Me.ucNext1P.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucNext1P.Bitmap = Nothing
        Me.ucNext1P.ContextMenuStrip = Me.cmenu
        Me.ucNext1P.Location = New System.Drawing.Point(156, 131)
        Me.ucNext1P.Margin = New System.Windows.Forms.Padding(1)
        Me.ucNext1P.MarginTop = 3
        Me.ucNext1P.MaximumSize = New System.Drawing.Size(16, 227)
        Me.ucNext1P.MinimumSize = New System.Drawing.Size(16, 227)
        Me.ucNext1P.Name = "ucNext1P"
        Me.ucNext1P.NextCount = 2
        Me.ucNext1P.Size = New System.Drawing.Size(16, 227)
        Me.ucNext1P.TabIndex = 106
        Me.ucNext1P.UCOperation = Me.ucOperation
        '
        'ucOperation
        '
        Me.ucOperation.BackColor = System.Drawing.Color.Silver
        Me.ucOperation.Bitmap = Nothing
        Me.ucOperation.ContextMenuStrip = Me.cmenu
        Me.ucOperation.Location = New System.Drawing.Point(27, 82)
        Me.ucOperation.Margin = New System.Windows.Forms.Padding(1)
        Me.ucOperation.MaximumSize = New System.Drawing.Size(128, 48)
        Me.ucOperation.MinimumSize = New System.Drawing.Size(128, 48)
        Me.ucOperation.Name = "ucOperation"
        Me.ucOperation.Size = New System.Drawing.Size(128, 48)
        Me.ucOperation.TabIndex = 110
        Me.ucOperation.Visible = False
        '
        'ucNext2P
        '
        Me.ucNext2P.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucNext2P.Bitmap = Nothing
        Me.ucNext2P.ContextMenuStrip = Me.cmenu
        Me.ucNext2P.Location = New System.Drawing.Point(10, 131)
        Me.ucNext2P.Margin = New System.Windows.Forms.Padding(1)
        Me.ucNext2P.MarginTop = 3
        Me.ucNext2P.MaximumSize = New System.Drawing.Size(16, 227)
        Me.ucNext2P.MinimumSize = New System.Drawing.Size(16, 227)
        Me.ucNext2P.Name = "ucNext2P"
        Me.ucNext2P.NextCount = 2
        Me.ucNext2P.Size = New System.Drawing.Size(16, 227)
        Me.ucNext2P.TabIndex = 107
        Me.ucNext2P.UCOperation = Me.ucOperation
        '
        'ucYokoku
        '
        Me.ucYokoku.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucYokoku.Bitmap = Nothing
        Me.ucYokoku.ContextMenuStrip = Me.cmenu
        Me.ucYokoku.Location = New System.Drawing.Point(27, 384)
        Me.ucYokoku.Margin = New System.Windows.Forms.Padding(0)
        Me.ucYokoku.MaximumSize = New System.Drawing.Size(144, 16)
        Me.ucYokoku.MinimumSize = New System.Drawing.Size(144, 16)
        Me.ucYokoku.Name = "ucYokoku"
        Me.ucYokoku.Size = New System.Drawing.Size(144, 16)
        Me.ucYokoku.TabIndex = 111
        '
        'ucSimuButton
        '
        Me.ucSimuButton.ContextMenuStrip = Me.cmenu
        Me.ucSimuButton.Location = New System.Drawing.Point(197, 59)
        Me.ucSimuButton.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.ucSimuButton.Name = "ucSimuButton"
        Me.ucSimuButton.SimuData = Nothing
        Me.ucSimuButton.Size = New System.Drawing.Size(160, 45)
        Me.ucSimuButton.TabIndex = 113
        Me.ucSimuButton.Visible = False
        '
        'ucViewButton
        '
        Me.ucViewButton.ContextMenuStrip = Me.cmenu
        Me.ucViewButton.Location = New System.Drawing.Point(197, 59)
        Me.ucViewButton.Margin = New System.Windows.Forms.Padding(3, 3, 18, 3)
        Me.ucViewButton.Name = "ucViewButton"
        Me.ucViewButton.Size = New System.Drawing.Size(160, 45)
        Me.ucViewButton.TabIndex = 108
        Me.ucViewButton.Visible = False
        '
        'lblNazoTitle
        '
        Me.lblNazoTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNazoTitle.ContextMenuStrip = Me.cmenu
        Me.lblNazoTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNazoTitle.Location = New System.Drawing.Point(12, 38)
        Me.lblNazoTitle.Name = "lblNazoTitle"
        Me.lblNazoTitle.Size = New System.Drawing.Size(360, 18)
        Me.lblNazoTitle.TabIndex = 114
        Me.lblNazoTitle.Text = "なぞぷよ条件"
        Me.lblNazoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNazoTitle.Visible = False
        '
        'ucScore
        '
        Me.ucScore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucScore.ContextMenuStrip = Me.cmenu
        Me.ucScore.Location = New System.Drawing.Point(27, 359)
        Me.ucScore.Margin = New System.Windows.Forms.Padding(1)
        Me.ucScore.Name = "ucScore"
        Me.ucScore.Size = New System.Drawing.Size(128, 24)
        Me.ucScore.TabIndex = 112
        '
        'lblNazoInfo
        '
        Me.lblNazoInfo.ContextMenuStrip = Me.cmenu
        Me.lblNazoInfo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNazoInfo.Location = New System.Drawing.Point(10, 57)
        Me.lblNazoInfo.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.lblNazoInfo.Name = "lblNazoInfo"
        Me.lblNazoInfo.Size = New System.Drawing.Size(162, 24)
        Me.lblNazoInfo.TabIndex = 115
        Me.lblNazoInfo.Text = "なぞぷよ状況"
        Me.lblNazoInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNazoInfo.Visible = False
        '
        'ucEditButton
        '
        Me.ucEditButton.ContextMenuStrip = Me.cmenu
        Me.ucEditButton.Location = New System.Drawing.Point(27, 59)
        Me.ucEditButton.Name = "ucEditButton"
        Me.ucEditButton.Size = New System.Drawing.Size(128, 45)
        Me.ucEditButton.TabIndex = 119
        '
        'frmMDIChild
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(384, 411)
        Me.ContextMenuStrip = Me.cmenu
        Me.Controls.Add(Me.pnlOrderGroup)
        Me.Controls.Add(Me.ucMode)
        Me.Controls.Add(Me.ucOrderList)
        Me.Controls.Add(Me.ucNext1P)
        Me.Controls.Add(Me.ucNext2P)
        Me.Controls.Add(Me.ucYokoku)
        Me.Controls.Add(Me.ucField)
        Me.Controls.Add(Me.ucSimuButton)
        Me.Controls.Add(Me.ucViewButton)
        Me.Controls.Add(Me.lblNazoTitle)
        Me.Controls.Add(Me.ucScore)
        Me.Controls.Add(Me.ucSelect)
        Me.Controls.Add(Me.lblNazoInfo)
        Me.Controls.Add(Me.ucEditButton)
        Me.Controls.Add(Me.ucOperation)
        Me.MinimumSize = New System.Drawing.Size(400, 450)
        Me.Name = "frmMDIChild"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Child"
        Me.cmenu.ResumeLayout(False)
        Me.pnlOrderGroup.ResumeLayout(False)
        Me.pnlOrder.ResumeLayout(False)
        Me.pnlNazo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ucMode As UCMode
    Friend WithEvents ucOrderList As UCOrderList
    Friend WithEvents btnQuest As CustomButton
    Friend WithEvents timAutoPlay As System.Windows.Forms.Timer
    Friend WithEvents ucNext1P As UCNext
    Friend WithEvents ucYokoku As UCYokoku
    Friend WithEvents ucNext2P As UCNext
    Friend WithEvents ucOrder As UCOrder
    Friend WithEvents ucField As UCField
    Friend WithEvents ucSelect As UCSelect
    Friend WithEvents ucSimuButton As UCButtonsSimu
    Friend WithEvents ucViewButton As UCButtonsView
    Friend WithEvents lblNazoTitle As LBLQuestTitle
    Friend WithEvents ucScore As UCScore
    Friend WithEvents lblNazoInfo As LBLQuestInfo
    Friend WithEvents ucEditButton As UCButtonsView
    Friend WithEvents ucOperation As UCOperation
    Friend WithEvents cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNoUse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlOrderGroup As System.Windows.Forms.Panel
    Friend WithEvents pnlOrder As System.Windows.Forms.Panel
    Friend WithEvents pnlNazo As System.Windows.Forms.Panel
End Class
