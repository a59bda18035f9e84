<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScoreBonus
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cboSelect = New System.Windows.Forms.ComboBox
        Me.btnSettings = New System.Windows.Forms.Button
        Me.dg = New CustomDataGridView
        Me.colChain = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAdd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScoreA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScoreB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScoreC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colScoreD = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(414, 485)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(492, 485)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cboSelect
        '
        Me.cboSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSelect.FormattingEnabled = True
        Me.cboSelect.Location = New System.Drawing.Point(12, 12)
        Me.cboSelect.Name = "cboSelect"
        Me.cboSelect.Size = New System.Drawing.Size(555, 20)
        Me.cboSelect.TabIndex = 0
        Me.cboSelect.TabStop = False
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Location = New System.Drawing.Point(12, 485)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(75, 23)
        Me.btnSettings.TabIndex = 2
        Me.btnSettings.TabStop = False
        Me.btnSettings.Text = "設定..."
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colChain, Me.colAdd, Me.colSum, Me.colScoreA, Me.colScoreB, Me.colScoreC, Me.colScoreD})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.DefaultCellStyle = DataGridViewCellStyle9
        Me.dg.Location = New System.Drawing.Point(12, 38)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 21
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dg.Size = New System.Drawing.Size(555, 441)
        Me.dg.TabIndex = 1
        Me.dg.TabStop = False
        '
        'colChain
        '
        Me.colChain.Frozen = True
        Me.colChain.HeaderText = "連鎖数"
        Me.colChain.Name = "colChain"
        Me.colChain.ReadOnly = True
        Me.colChain.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colChain.Width = 50
        '
        'colAdd
        '
        DataGridViewCellStyle3.Format = "+#,##0;-#,##0;0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colAdd.DefaultCellStyle = DataGridViewCellStyle3
        Me.colAdd.HeaderText = "追加"
        Me.colAdd.Name = "colAdd"
        Me.colAdd.ReadOnly = True
        Me.colAdd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAdd.Width = 80
        '
        'colSum
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.Format = "#,##0"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colSum.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSum.HeaderText = "点数"
        Me.colSum.Name = "colSum"
        Me.colSum.ReadOnly = True
        Me.colSum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colSum.Width = 80
        '
        'colScoreA
        '
        DataGridViewCellStyle5.Format = "+#,##0;-#,##0;0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colScoreA.DefaultCellStyle = DataGridViewCellStyle5
        Me.colScoreA.HeaderText = "＋１連鎖"
        Me.colScoreA.Name = "colScoreA"
        Me.colScoreA.ReadOnly = True
        Me.colScoreA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colScoreA.Width = 80
        '
        'colScoreB
        '
        DataGridViewCellStyle6.Format = "+#,##0;-#,##0;0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colScoreB.DefaultCellStyle = DataGridViewCellStyle6
        Me.colScoreB.HeaderText = "２色同時"
        Me.colScoreB.Name = "colScoreB"
        Me.colScoreB.ReadOnly = True
        Me.colScoreB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colScoreB.Width = 80
        '
        'colScoreC
        '
        DataGridViewCellStyle7.Format = "+#,##0;-#,##0;0"
        Me.colScoreC.DefaultCellStyle = DataGridViewCellStyle7
        Me.colScoreC.HeaderText = "ｎ連結"
        Me.colScoreC.Name = "colScoreC"
        Me.colScoreC.ReadOnly = True
        Me.colScoreC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colScoreC.Width = 80
        '
        'colScoreD
        '
        DataGridViewCellStyle8.Format = "+#,##0;-#,##0;0"
        Me.colScoreD.DefaultCellStyle = DataGridViewCellStyle8
        Me.colScoreD.HeaderText = "２箇所同色"
        Me.colScoreD.Name = "colScoreD"
        Me.colScoreD.ReadOnly = True
        Me.colScoreD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colScoreD.Width = 80
        '
        'frmScoreBonus
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(579, 520)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.cboSelect)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(274, 113)
        Me.Name = "frmScoreBonus"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "得点計算"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents cboSelect As System.Windows.Forms.ComboBox
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents dg As CustomDataGridView
    Friend WithEvents colChain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAdd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScoreA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScoreB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScoreC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colScoreD As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
