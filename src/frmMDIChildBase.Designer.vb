Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIChildBase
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
        Me.cmenu.SuspendLayout()
        Me.SuspendLayout()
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
        'frmMDIChildBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.ContextMenuStrip = Me.cmenu
        Me.Name = "frmMDIChildBase"
        Me.Text = "frmMDIChildN"
        Me.cmenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents timAutoPlay As System.Windows.Forms.Timer
    Friend WithEvents cmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNoUse As System.Windows.Forms.ToolStripMenuItem

    Protected Friend WithEvents mlblNazoTitle As LBLNazoTitle
    Protected Friend WithEvents mlblNazoInfo As LBLNazoInfo
    Protected Friend WithEvents mucSelect As UCSelect
    Protected Friend WithEvents mucOperation As UCOperation
    Protected Friend WithEvents mucField As UCField
    Protected Friend WithEvents mucOrderList As UCOrderList
    Protected Friend WithEvents mucOrder As UCOrder
    Protected Friend WithEvents mucMode As UCMode
    Protected Friend WithEvents mucNext1P As UCNext
    Protected Friend WithEvents mucNext2P As UCNext
    Protected Friend WithEvents mucScore As UCScore
    Protected Friend WithEvents mucYokoku As UCYokoku
    Protected Friend WithEvents mucEditButton As UCButtonsView
    Protected Friend WithEvents mucSimuButton As UCButtonsSimu
    Protected Friend WithEvents mucViewButton As UCButtonsView
    Protected Friend WithEvents mpnlNazo As Panel
    Protected Friend WithEvents mbtnNazo As Button
End Class
