<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCButtonsView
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlAll = New System.Windows.Forms.TableLayoutPanel
        Me.pnlOperation = New System.Windows.Forms.TableLayoutPanel
        Me.btnPlay2 = New CustomButton
        Me.btnPlay3 = New CustomButton
        Me.btnPlayWait = New CustomButton
        Me.btnPlay1 = New CustomButton
        Me.pnlMove = New System.Windows.Forms.TableLayoutPanel
        Me.btnMoveNext = New CustomButton
        Me.btnMovePrev = New CustomButton
        Me.btnMoveFirst = New CustomButton
        Me.pnlAll.SuspendLayout()
        Me.pnlOperation.SuspendLayout()
        Me.pnlMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlAll
        '
        Me.pnlAll.ColumnCount = 1
        Me.pnlAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlAll.Controls.Add(Me.pnlOperation, 0, 1)
        Me.pnlAll.Controls.Add(Me.pnlMove, 0, 0)
        Me.pnlAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAll.Location = New System.Drawing.Point(0, 0)
        Me.pnlAll.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlAll.Name = "pnlAll"
        Me.pnlAll.RowCount = 2
        Me.pnlAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlAll.Size = New System.Drawing.Size(160, 45)
        Me.pnlAll.TabIndex = 2
        '
        'pnlOperation
        '
        Me.pnlOperation.ColumnCount = 4
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlOperation.Controls.Add(Me.btnPlay2, 0, 0)
        Me.pnlOperation.Controls.Add(Me.btnPlay3, 0, 0)
        Me.pnlOperation.Controls.Add(Me.btnPlayWait, 0, 0)
        Me.pnlOperation.Controls.Add(Me.btnPlay1, 0, 0)
        Me.pnlOperation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOperation.Location = New System.Drawing.Point(0, 22)
        Me.pnlOperation.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlOperation.Name = "pnlOperation"
        Me.pnlOperation.RowCount = 1
        Me.pnlOperation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlOperation.Size = New System.Drawing.Size(160, 23)
        Me.pnlOperation.TabIndex = 1
        '
        'btnPlay2
        '
        Me.btnPlay2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPlay2.Location = New System.Drawing.Point(64, 0)
        Me.btnPlay2.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlay2.Name = "btnPlay2"
        Me.btnPlay2.Size = New System.Drawing.Size(43, 23)
        Me.btnPlay2.TabIndex = 4
        Me.btnPlay2.Text = ">>"
        Me.btnPlay2.UseVisualStyleBackColor = True
        '
        'btnPlay3
        '
        Me.btnPlay3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPlay3.Location = New System.Drawing.Point(107, 0)
        Me.btnPlay3.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlay3.Name = "btnPlay3"
        Me.btnPlay3.Size = New System.Drawing.Size(53, 23)
        Me.btnPlay3.TabIndex = 3
        Me.btnPlay3.Text = ">>>"
        Me.btnPlay3.UseVisualStyleBackColor = True
        '
        'btnPlayWait
        '
        Me.btnPlayWait.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPlayWait.Location = New System.Drawing.Point(0, 0)
        Me.btnPlayWait.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlayWait.Name = "btnPlayWait"
        Me.btnPlayWait.Size = New System.Drawing.Size(32, 23)
        Me.btnPlayWait.TabIndex = 2
        Me.btnPlayWait.Text = "||"
        Me.btnPlayWait.UseVisualStyleBackColor = True
        '
        'btnPlay1
        '
        Me.btnPlay1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPlay1.Location = New System.Drawing.Point(32, 0)
        Me.btnPlay1.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPlay1.Name = "btnPlay1"
        Me.btnPlay1.Size = New System.Drawing.Size(32, 23)
        Me.btnPlay1.TabIndex = 1
        Me.btnPlay1.Text = ">"
        Me.btnPlay1.UseVisualStyleBackColor = True
        '
        'pnlMove
        '
        Me.pnlMove.ColumnCount = 3
        Me.pnlMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.pnlMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.pnlMove.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.pnlMove.Controls.Add(Me.btnMoveNext, 2, 0)
        Me.pnlMove.Controls.Add(Me.btnMovePrev, 1, 0)
        Me.pnlMove.Controls.Add(Me.btnMoveFirst, 0, 0)
        Me.pnlMove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMove.Location = New System.Drawing.Point(0, 0)
        Me.pnlMove.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlMove.Name = "pnlMove"
        Me.pnlMove.RowCount = 1
        Me.pnlMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.pnlMove.Size = New System.Drawing.Size(160, 22)
        Me.pnlMove.TabIndex = 0
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveNext.Location = New System.Drawing.Point(106, 0)
        Me.btnMoveNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(54, 22)
        Me.btnMoveNext.TabIndex = 2
        Me.btnMoveNext.Text = "進む"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrev
        '
        Me.btnMovePrev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMovePrev.Location = New System.Drawing.Point(54, 0)
        Me.btnMovePrev.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMovePrev.Name = "btnMovePrev"
        Me.btnMovePrev.Size = New System.Drawing.Size(52, 22)
        Me.btnMovePrev.TabIndex = 1
        Me.btnMovePrev.Text = "戻る"
        Me.btnMovePrev.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveFirst.Location = New System.Drawing.Point(0, 0)
        Me.btnMoveFirst.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(54, 22)
        Me.btnMoveFirst.TabIndex = 0
        Me.btnMoveFirst.Text = "最初"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'UCButtonsView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlAll)
        Me.Name = "UCButtonsView"
        Me.Size = New System.Drawing.Size(160, 45)
        Me.pnlAll.ResumeLayout(False)
        Me.pnlOperation.ResumeLayout(False)
        Me.pnlMove.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnMoveNext As CustomButton
    Friend WithEvents pnlAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlOperation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMovePrev As CustomButton
    Friend WithEvents btnMoveFirst As CustomButton
    Friend WithEvents btnPlay2 As CustomButton
    Friend WithEvents btnPlay3 As CustomButton
    Friend WithEvents btnPlayWait As CustomButton
    Friend WithEvents btnPlay1 As CustomButton

End Class
