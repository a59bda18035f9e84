<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFileListEdit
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabStrip = New System.Windows.Forms.TabControl()
        Me.tabMeta = New System.Windows.Forms.TabPage()
        Me.grpMeta = New System.Windows.Forms.GroupBox()
        Me.btnMetaDel = New System.Windows.Forms.Button()
        Me.btnMetaAdd = New System.Windows.Forms.Button()
        Me.dgMeta = New CustomDataGridView()
        Me.colCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabTarget = New System.Windows.Forms.TabPage()
        Me.grpFile = New System.Windows.Forms.GroupBox()
        Me.lblFileCount = New System.Windows.Forms.Label()
        Me.dgFile = New CustomDataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabStrip.SuspendLayout()
        Me.tabMeta.SuspendLayout()
        Me.grpMeta.SuspendLayout()
        CType(Me.dgMeta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTarget.SuspendLayout()
        Me.grpFile.SuspendLayout()
        CType(Me.dgFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(317, 286)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(239, 286)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabStrip
        '
        Me.tabStrip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabStrip.Controls.Add(Me.tabMeta)
        Me.tabStrip.Controls.Add(Me.tabTarget)
        Me.tabStrip.Location = New System.Drawing.Point(12, 12)
        Me.tabStrip.Name = "tabStrip"
        Me.tabStrip.SelectedIndex = 0
        Me.tabStrip.Size = New System.Drawing.Size(380, 268)
        Me.tabStrip.TabIndex = 8
        '
        'tabMeta
        '
        Me.tabMeta.Controls.Add(Me.grpMeta)
        Me.tabMeta.Location = New System.Drawing.Point(4, 22)
        Me.tabMeta.Name = "tabMeta"
        Me.tabMeta.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMeta.Size = New System.Drawing.Size(372, 242)
        Me.tabMeta.TabIndex = 0
        Me.tabMeta.Text = "メタ情報"
        Me.tabMeta.UseVisualStyleBackColor = True
        '
        'grpMeta
        '
        Me.grpMeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMeta.Controls.Add(Me.btnMetaDel)
        Me.grpMeta.Controls.Add(Me.btnMetaAdd)
        Me.grpMeta.Controls.Add(Me.dgMeta)
        Me.grpMeta.Location = New System.Drawing.Point(6, 6)
        Me.grpMeta.Name = "grpMeta"
        Me.grpMeta.Size = New System.Drawing.Size(360, 230)
        Me.grpMeta.TabIndex = 8
        Me.grpMeta.TabStop = False
        Me.grpMeta.Text = "メタ情報"
        '
        'btnMetaDel
        '
        Me.btnMetaDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaDel.Location = New System.Drawing.Point(66, 198)
        Me.btnMetaDel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 6)
        Me.btnMetaDel.Name = "btnMetaDel"
        Me.btnMetaDel.Size = New System.Drawing.Size(54, 23)
        Me.btnMetaDel.TabIndex = 44
        Me.btnMetaDel.TabStop = False
        Me.btnMetaDel.Text = "削除"
        Me.btnMetaDel.UseVisualStyleBackColor = True
        '
        'btnMetaAdd
        '
        Me.btnMetaAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMetaAdd.Location = New System.Drawing.Point(9, 198)
        Me.btnMetaAdd.Margin = New System.Windows.Forms.Padding(6, 3, 3, 6)
        Me.btnMetaAdd.Name = "btnMetaAdd"
        Me.btnMetaAdd.Size = New System.Drawing.Size(54, 23)
        Me.btnMetaAdd.TabIndex = 43
        Me.btnMetaAdd.TabStop = False
        Me.btnMetaAdd.Text = "追加"
        Me.btnMetaAdd.UseVisualStyleBackColor = True
        '
        'dgMeta
        '
        Me.dgMeta.AllowUserToAddRows = False
        Me.dgMeta.AllowUserToDeleteRows = False
        Me.dgMeta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgMeta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgMeta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgMeta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgMeta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMeta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colCheck, Me.colName, Me.colValue})
        Me.dgMeta.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgMeta.Location = New System.Drawing.Point(9, 21)
        Me.dgMeta.Margin = New System.Windows.Forms.Padding(6, 6, 6, 3)
        Me.dgMeta.MultiSelect = False
        Me.dgMeta.Name = "dgMeta"
        Me.dgMeta.RowHeadersVisible = False
        Me.dgMeta.RowTemplate.Height = 21
        Me.dgMeta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgMeta.Size = New System.Drawing.Size(342, 171)
        Me.dgMeta.TabIndex = 1
        Me.dgMeta.TabStop = False
        '
        'colCheck
        '
        Me.colCheck.HeaderText = ""
        Me.colCheck.MinimumWidth = 20
        Me.colCheck.Name = "colCheck"
        Me.colCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colCheck.Width = 24
        '
        'colName
        '
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colName.DefaultCellStyle = DataGridViewCellStyle3
        Me.colName.HeaderText = "項目名"
        Me.colName.Name = "colName"
        Me.colName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'colValue
        '
        Me.colValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colValue.DefaultCellStyle = DataGridViewCellStyle4
        Me.colValue.HeaderText = "値"
        Me.colValue.Name = "colValue"
        Me.colValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'tabTarget
        '
        Me.tabTarget.Controls.Add(Me.grpFile)
        Me.tabTarget.Location = New System.Drawing.Point(4, 22)
        Me.tabTarget.Name = "tabTarget"
        Me.tabTarget.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTarget.Size = New System.Drawing.Size(517, 336)
        Me.tabTarget.TabIndex = 1
        Me.tabTarget.Text = "ファイル"
        Me.tabTarget.UseVisualStyleBackColor = True
        '
        'grpFile
        '
        Me.grpFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFile.Controls.Add(Me.lblFileCount)
        Me.grpFile.Controls.Add(Me.dgFile)
        Me.grpFile.Location = New System.Drawing.Point(6, 6)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(505, 324)
        Me.grpFile.TabIndex = 9
        Me.grpFile.TabStop = False
        Me.grpFile.Text = "対象ファイル"
        '
        'lblFileCount
        '
        Me.lblFileCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileCount.Location = New System.Drawing.Point(9, 303)
        Me.lblFileCount.Margin = New System.Windows.Forms.Padding(0, 3, 3, 6)
        Me.lblFileCount.Name = "lblFileCount"
        Me.lblFileCount.Size = New System.Drawing.Size(487, 12)
        Me.lblFileCount.TabIndex = 6
        Me.lblFileCount.Text = "件"
        Me.lblFileCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgFile
        '
        Me.dgFile.AllowUserToAddRows = False
        Me.dgFile.AllowUserToDeleteRows = False
        Me.dgFile.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgFile.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dgFile.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgFile.Location = New System.Drawing.Point(9, 21)
        Me.dgFile.Margin = New System.Windows.Forms.Padding(6)
        Me.dgFile.MultiSelect = False
        Me.dgFile.Name = "dgFile"
        Me.dgFile.ReadOnly = True
        Me.dgFile.RowHeadersVisible = False
        Me.dgFile.RowTemplate.Height = 21
        Me.dgFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFile.Size = New System.Drawing.Size(487, 273)
        Me.dgFile.TabIndex = 1
        Me.dgFile.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "ファイル名"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'frmDataFileListEdit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(404, 321)
        Me.Controls.Add(Me.tabStrip)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 240)
        Me.Name = "frmDataFileListEdit"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "データファイル管理"
        Me.tabStrip.ResumeLayout(False)
        Me.tabMeta.ResumeLayout(False)
        Me.grpMeta.ResumeLayout(False)
        CType(Me.dgMeta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTarget.ResumeLayout(False)
        Me.grpFile.ResumeLayout(False)
        CType(Me.dgFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dgMeta As CustomDataGridView
    Friend WithEvents tabStrip As System.Windows.Forms.TabControl
    Friend WithEvents tabMeta As System.Windows.Forms.TabPage
    Friend WithEvents tabTarget As System.Windows.Forms.TabPage
    Friend WithEvents grpMeta As System.Windows.Forms.GroupBox
    Friend WithEvents grpFile As System.Windows.Forms.GroupBox
    Friend WithEvents dgFile As CustomDataGridView
    Friend WithEvents lblFileCount As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnMetaDel As System.Windows.Forms.Button
    Friend WithEvents btnMetaAdd As System.Windows.Forms.Button
    Friend WithEvents colCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colValue As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
