<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOrderList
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
        Me.lblText = New System.Windows.Forms.Label()
        Me.pnlManage = New System.Windows.Forms.Panel()
        Me.btnNext = New CustomButton()
        Me.btnPrev = New CustomButton()
        Me.pnlSpaceRight = New System.Windows.Forms.Panel()
        Me.pnlSpaceLeft = New System.Windows.Forms.Panel()
        Me.pnlManage.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblText
        '
        Me.lblText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText.Location = New System.Drawing.Point(17, 0)
        Me.lblText.Margin = New System.Windows.Forms.Padding(0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(107, 24)
        Me.lblText.TabIndex = 2
        Me.lblText.Text = "ぷよ譜"
        Me.lblText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlManage
        '
        Me.pnlManage.Controls.Add(Me.btnNext)
        Me.pnlManage.Controls.Add(Me.btnPrev)
        Me.pnlManage.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlManage.Location = New System.Drawing.Point(124, 0)
        Me.pnlManage.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlManage.Name = "pnlManage"
        Me.pnlManage.Size = New System.Drawing.Size(63, 24)
        Me.pnlManage.TabIndex = 3
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Location = New System.Drawing.Point(31, 0)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(32, 24)
        Me.btnNext.TabIndex = 0
        Me.btnNext.Text = ">"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.Location = New System.Drawing.Point(-1, 0)
        Me.btnPrev.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(32, 24)
        Me.btnPrev.TabIndex = 1
        Me.btnPrev.Text = "<"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'pnlSpaceRight
        '
        Me.pnlSpaceRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSpaceRight.Location = New System.Drawing.Point(187, 0)
        Me.pnlSpaceRight.Name = "pnlSpaceRight"
        Me.pnlSpaceRight.Size = New System.Drawing.Size(17, 24)
        Me.pnlSpaceRight.TabIndex = 4
        '
        'pnlSpaceLeft
        '
        Me.pnlSpaceLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSpaceLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlSpaceLeft.Name = "pnlSpaceLeft"
        Me.pnlSpaceLeft.Size = New System.Drawing.Size(17, 24)
        Me.pnlSpaceLeft.TabIndex = 5
        '
        'UCOrderList
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.pnlManage)
        Me.Controls.Add(Me.pnlSpaceRight)
        Me.Controls.Add(Me.pnlSpaceLeft)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "UCOrderList"
        Me.Size = New System.Drawing.Size(204, 24)
        Me.pnlManage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNext As CustomButton
    Friend WithEvents btnPrev As CustomButton
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents pnlManage As System.Windows.Forms.Panel
    Friend WithEvents pnlSpaceRight As System.Windows.Forms.Panel
    Friend WithEvents pnlSpaceLeft As System.Windows.Forms.Panel

End Class
