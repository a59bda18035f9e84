<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOrder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' 必要なデザイナー変数です。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 使用されているリソースをすべてクリーンアップします。
    ''' </summary>
    ''' <param name="disposing">マネージ リソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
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

#Region "コンポーネント デザイナーで生成されたコード"

    ''' <summary>
    ''' デザイナー サポートに必要なメソッドです。
    ''' このメソッドの内容をコード エディターで変更しないでください。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnl = New System.Windows.Forms.Panel
        Me.pic = New PBChip
        Me.sb = New System.Windows.Forms.VScrollBar
        Me.pnl.SuspendLayout()
        CType(Me.pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl
        '
        Me.pnl.BackColor = System.Drawing.SystemColors.Control
        Me.pnl.Controls.Add(Me.pic)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(175, 160)
        Me.pnl.TabIndex = 13
        '
        'pic
        '
        Me.pic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pic.Bitmap = Nothing
        Me.pic.Location = New System.Drawing.Point(0, 0)
        Me.pic.Margin = New System.Windows.Forms.Padding(0)
        Me.pic.Name = "pic"
        Me.pic.Size = New System.Drawing.Size(175, 132)
        Me.pic.TabIndex = 1
        Me.pic.TabStop = False
        '
        'sb
        '
        Me.sb.Dock = System.Windows.Forms.DockStyle.Right
        Me.sb.LargeChange = 20
        Me.sb.Location = New System.Drawing.Point(175, 0)
        Me.sb.Name = "sb"
        Me.sb.Size = New System.Drawing.Size(17, 160)
        Me.sb.SmallChange = 20
        Me.sb.TabIndex = 12
        '
        'UCOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnl)
        Me.Controls.Add(Me.sb)
        Me.MaximumSize = New System.Drawing.Size(192, 65535)
        Me.MinimumSize = New System.Drawing.Size(192, 0)
        Me.Name = "UCOrder"
        Me.Size = New System.Drawing.Size(192, 160)
        Me.pnl.ResumeLayout(False)
        CType(Me.pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl As System.Windows.Forms.Panel
    Friend WithEvents pic As PBChip
    Friend WithEvents sb As System.Windows.Forms.VScrollBar

#End Region

End Class
