<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFileList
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOpenFolder = New System.Windows.Forms.Button()
        Me.btnChangeFolder = New System.Windows.Forms.Button()
        Me.txtFolderPath = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.slblMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.slblCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnOpenDataFile = New System.Windows.Forms.Button()
        Me.cmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ucOrder = New UCMiniOrder()
        Me.ucField = New UCMiniField()
        Me.dg = New CustomDataGridView()
        Me.StatusStrip.SuspendLayout()
        Me.cmenu.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOpenFolder
        '
        Me.btnOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenFolder.Location = New System.Drawing.Point(362, 10)
        Me.btnOpenFolder.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnOpenFolder.Name = "btnOpenFolder"
        Me.btnOpenFolder.Size = New System.Drawing.Size(90, 23)
        Me.btnOpenFolder.TabIndex = 6
        Me.btnOpenFolder.TabStop = False
        Me.btnOpenFolder.Text = "フォルダを開く"
        Me.btnOpenFolder.UseVisualStyleBackColor = True
        '
        'btnChangeFolder
        '
        Me.btnChangeFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeFolder.Location = New System.Drawing.Point(299, 10)
        Me.btnChangeFolder.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnChangeFolder.Name = "btnChangeFolder"
        Me.btnChangeFolder.Size = New System.Drawing.Size(60, 23)
        Me.btnChangeFolder.TabIndex = 5
        Me.btnChangeFolder.TabStop = False
        Me.btnChangeFolder.Text = "参照..."
        Me.btnChangeFolder.UseVisualStyleBackColor = True
        '
        'txtFolderPath
        '
        Me.txtFolderPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFolderPath.Location = New System.Drawing.Point(12, 12)
        Me.txtFolderPath.Name = "txtFolderPath"
        Me.txtFolderPath.ReadOnly = True
        Me.txtFolderPath.Size = New System.Drawing.Size(284, 19)
        Me.txtFolderPath.TabIndex = 4
        Me.txtFolderPath.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(377, 391)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 10
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slblMessage, Me.slblCount})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 417)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(464, 24)
        Me.StatusStrip.TabIndex = 11
        Me.StatusStrip.Text = "StatusStrip"
        '
        'slblMessage
        '
        Me.slblMessage.Name = "slblMessage"
        Me.slblMessage.Size = New System.Drawing.Size(431, 19)
        Me.slblMessage.Spring = True
        '
        'slblCount
        '
        Me.slblCount.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.slblCount.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.slblCount.Name = "slblCount"
        Me.slblCount.Size = New System.Drawing.Size(18, 19)
        Me.slblCount.Text = "0"
        '
        'btnOpenDataFile
        '
        Me.btnOpenDataFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpenDataFile.Location = New System.Drawing.Point(12, 362)
        Me.btnOpenDataFile.Name = "btnOpenDataFile"
        Me.btnOpenDataFile.Size = New System.Drawing.Size(94, 23)
        Me.btnOpenDataFile.TabIndex = 12
        Me.btnOpenDataFile.TabStop = False
        Me.btnOpenDataFile.Text = "ファイルを開く"
        Me.btnOpenDataFile.UseVisualStyleBackColor = True
        '
        'cmenu
        '
        Me.cmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.cmenu.Name = "cmenu"
        Me.cmenu.Size = New System.Drawing.Size(61, 10)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(57, 6)
        '
        'ucOrder
        '
        Me.ucOrder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ucOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucOrder.Bitmap = Nothing
        Me.ucOrder.Location = New System.Drawing.Point(12, 157)
        Me.ucOrder.MaximumSize = New System.Drawing.Size(94, 65535)
        Me.ucOrder.MinimumSize = New System.Drawing.Size(94, 0)
        Me.ucOrder.Name = "ucOrder"
        Me.ucOrder.RowHeight = 10
        Me.ucOrder.Size = New System.Drawing.Size(94, 199)
        Me.ucOrder.TabIndex = 9
        '
        'ucField
        '
        Me.ucField.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ucField.Bitmap = Nothing
        Me.ucField.Location = New System.Drawing.Point(27, 39)
        Me.ucField.Margin = New System.Windows.Forms.Padding(18, 3, 18, 3)
        Me.ucField.MaximumSize = New System.Drawing.Size(64, 112)
        Me.ucField.MinimumSize = New System.Drawing.Size(64, 112)
        Me.ucField.Name = "ucField"
        Me.ucField.Size = New System.Drawing.Size(64, 112)
        Me.ucField.TabIndex = 8
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.ContextMenuStrip = Me.cmenu
        Me.dg.Location = New System.Drawing.Point(112, 39)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(340, 346)
        Me.dg.TabIndex = 7
        Me.dg.TabStop = False
        '
        'frmDataFileList
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(464, 441)
        Me.Controls.Add(Me.btnOpenDataFile)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ucOrder)
        Me.Controls.Add(Me.ucField)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.btnOpenFolder)
        Me.Controls.Add(Me.btnChangeFolder)
        Me.Controls.Add(Me.txtFolderPath)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(280, 280)
        Me.Name = "frmDataFileList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "データファイル管理"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.cmenu.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dg As CustomDataGridView
    Friend WithEvents btnOpenFolder As System.Windows.Forms.Button
    Friend WithEvents btnChangeFolder As System.Windows.Forms.Button
    Friend WithEvents txtFolderPath As System.Windows.Forms.TextBox
    Friend WithEvents ucField As UCMiniField
    Friend WithEvents ucOrder As UCMiniOrder
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents slblMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents slblCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnOpenDataFile As System.Windows.Forms.Button
    Friend WithEvents cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
End Class
