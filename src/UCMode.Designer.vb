<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCMode
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.layoutTable = New System.Windows.Forms.TableLayoutPanel()
        Me.lblNazo = New System.Windows.Forms.Label()
        Me.lblView = New System.Windows.Forms.Label()
        Me.lblSimu = New System.Windows.Forms.Label()
        Me.lblEdit = New System.Windows.Forms.Label()
        Me.layoutTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'layoutTable
        '
        Me.layoutTable.ColumnCount = 4
        Me.layoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.layoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.layoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.layoutTable.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.layoutTable.Controls.Add(Me.lblNazo, 3, 0)
        Me.layoutTable.Controls.Add(Me.lblView, 2, 0)
        Me.layoutTable.Controls.Add(Me.lblSimu, 1, 0)
        Me.layoutTable.Controls.Add(Me.lblEdit, 0, 0)
        Me.layoutTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutTable.Location = New System.Drawing.Point(0, 0)
        Me.layoutTable.Name = "layoutTable"
        Me.layoutTable.RowCount = 1
        Me.layoutTable.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutTable.Size = New System.Drawing.Size(388, 45)
        Me.layoutTable.TabIndex = 0
        '
        'lblNazo
        '
        Me.lblNazo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNazo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNazo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNazo.Location = New System.Drawing.Point(292, 1)
        Me.lblNazo.Margin = New System.Windows.Forms.Padding(1)
        Me.lblNazo.Name = "lblNazo"
        Me.lblNazo.Size = New System.Drawing.Size(95, 43)
        Me.lblNazo.TabIndex = 3
        Me.lblNazo.Text = "Nazo"
        Me.lblNazo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblView
        '
        Me.lblView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblView.Location = New System.Drawing.Point(195, 1)
        Me.lblView.Margin = New System.Windows.Forms.Padding(1)
        Me.lblView.Name = "lblView"
        Me.lblView.Size = New System.Drawing.Size(95, 43)
        Me.lblView.TabIndex = 2
        Me.lblView.Text = "View"
        Me.lblView.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSimu
        '
        Me.lblSimu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSimu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSimu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSimu.Location = New System.Drawing.Point(98, 1)
        Me.lblSimu.Margin = New System.Windows.Forms.Padding(1)
        Me.lblSimu.Name = "lblSimu"
        Me.lblSimu.Size = New System.Drawing.Size(95, 43)
        Me.lblSimu.TabIndex = 1
        Me.lblSimu.Text = "Simu"
        Me.lblSimu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEdit
        '
        Me.lblEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEdit.Location = New System.Drawing.Point(1, 1)
        Me.lblEdit.Margin = New System.Windows.Forms.Padding(1)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(95, 43)
        Me.lblEdit.TabIndex = 0
        Me.lblEdit.Text = "Edit"
        Me.lblEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UCMode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.layoutTable)
        Me.Name = "UCMode"
        Me.Size = New System.Drawing.Size(388, 45)
        Me.layoutTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents layoutTable As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSimu As System.Windows.Forms.Label
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents lblNazo As System.Windows.Forms.Label
    Friend WithEvents lblView As System.Windows.Forms.Label

End Class
