<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCButtonsSimu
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
        Me.pnlMove = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMoveNext = New CustomButton()
        Me.btnMovePrev = New CustomButton()
        Me.btnMoveFirst = New CustomButton()
        Me.pnlAll = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlOperation = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTurnRight = New CustomButton()
        Me.btnTurnLeft = New CustomButton()
        Me.btnRight = New CustomButton()
        Me.btnLeft = New CustomButton()
        Me.btnPut = New CustomButton()
        Me.lblDummy = New System.Windows.Forms.Label()
        Me.pnlMove.SuspendLayout()
        Me.pnlAll.SuspendLayout()
        Me.pnlOperation.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pnlMove.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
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
        Me.pnlAll.TabIndex = 1
        '
        'pnlOperation
        '
        Me.pnlOperation.ColumnCount = 6
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 4.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.pnlOperation.Controls.Add(Me.btnTurnRight, 5, 0)
        Me.pnlOperation.Controls.Add(Me.btnTurnLeft, 4, 0)
        Me.pnlOperation.Controls.Add(Me.btnRight, 0, 0)
        Me.pnlOperation.Controls.Add(Me.btnLeft, 0, 0)
        Me.pnlOperation.Controls.Add(Me.btnPut, 0, 0)
        Me.pnlOperation.Controls.Add(Me.lblDummy, 3, 0)
        Me.pnlOperation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOperation.Location = New System.Drawing.Point(0, 22)
        Me.pnlOperation.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlOperation.Name = "pnlOperation"
        Me.pnlOperation.RowCount = 1
        Me.pnlOperation.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlOperation.Size = New System.Drawing.Size(160, 23)
        Me.pnlOperation.TabIndex = 1
        '
        'btnTurnRight
        '
        Me.btnTurnRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTurnRight.Location = New System.Drawing.Point(128, 0)
        Me.btnTurnRight.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurnRight.Name = "btnTurnRight"
        Me.btnTurnRight.Size = New System.Drawing.Size(32, 23)
        Me.btnTurnRight.TabIndex = 6
        Me.btnTurnRight.Text = "右"
        Me.btnTurnRight.UseVisualStyleBackColor = True
        '
        'btnTurnLeft
        '
        Me.btnTurnLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTurnLeft.Location = New System.Drawing.Point(97, 0)
        Me.btnTurnLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTurnLeft.Name = "btnTurnLeft"
        Me.btnTurnLeft.Size = New System.Drawing.Size(31, 23)
        Me.btnTurnLeft.TabIndex = 5
        Me.btnTurnLeft.Text = "左"
        Me.btnTurnLeft.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.btnRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRight.Location = New System.Drawing.Point(62, 0)
        Me.btnRight.Margin = New System.Windows.Forms.Padding(0)
        Me.btnRight.Name = "btnRight"
        Me.btnRight.Size = New System.Drawing.Size(31, 23)
        Me.btnRight.TabIndex = 3
        Me.btnRight.Text = "→"
        Me.btnRight.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.btnLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLeft.Location = New System.Drawing.Point(0, 0)
        Me.btnLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.btnLeft.Name = "btnLeft"
        Me.btnLeft.Size = New System.Drawing.Size(31, 23)
        Me.btnLeft.TabIndex = 2
        Me.btnLeft.Text = "←"
        Me.btnLeft.UseVisualStyleBackColor = True
        '
        'btnPut
        '
        Me.btnPut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPut.Location = New System.Drawing.Point(31, 0)
        Me.btnPut.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPut.Name = "btnPut"
        Me.btnPut.Size = New System.Drawing.Size(31, 23)
        Me.btnPut.TabIndex = 1
        Me.btnPut.Text = "↓"
        Me.btnPut.UseVisualStyleBackColor = True
        '
        'lblDummy
        '
        Me.lblDummy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDummy.Location = New System.Drawing.Point(93, 0)
        Me.lblDummy.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDummy.Name = "lblDummy"
        Me.lblDummy.Size = New System.Drawing.Size(4, 23)
        Me.lblDummy.TabIndex = 4
        '
        'UCButtonsSimu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlAll)
        Me.Name = "UCButtonsSimu"
        Me.Size = New System.Drawing.Size(160, 45)
        Me.pnlMove.ResumeLayout(False)
        Me.pnlAll.ResumeLayout(False)
        Me.pnlOperation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMove As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveNext As CustomButton
    Friend WithEvents btnMovePrev As CustomButton
    Friend WithEvents btnMoveFirst As CustomButton
    Friend WithEvents pnlAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlOperation As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnTurnRight As CustomButton
    Friend WithEvents btnTurnLeft As CustomButton
    Friend WithEvents btnRight As CustomButton
    Friend WithEvents btnLeft As CustomButton
    Friend WithEvents btnPut As CustomButton
    Friend WithEvents lblDummy As System.Windows.Forms.Label

End Class
