<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutputURLSettings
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
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.grpURL = New System.Windows.Forms.GroupBox()
        Me.txtDelimiter = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnOpenNazo = New System.Windows.Forms.Button()
        Me.btnOpenView = New System.Windows.Forms.Button()
        Me.btnOpenSimu = New System.Windows.Forms.Button()
        Me.btnOpenEdit = New System.Windows.Forms.Button()
        Me.btnOpenURL = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboDataType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNazoURL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtViewURL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSimuURL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEditURL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grpTitle = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.grpURL.SuspendLayout()
        Me.grpTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtURL
        '
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtURL.Location = New System.Drawing.Point(95, 18)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtURL.MaxLength = 255
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(258, 19)
        Me.txtURL.TabIndex = 1
        Me.txtURL.TabStop = False
        '
        'grpURL
        '
        Me.grpURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpURL.Controls.Add(Me.txtDelimiter)
        Me.grpURL.Controls.Add(Me.Label7)
        Me.grpURL.Controls.Add(Me.btnOpenNazo)
        Me.grpURL.Controls.Add(Me.btnOpenView)
        Me.grpURL.Controls.Add(Me.btnOpenSimu)
        Me.grpURL.Controls.Add(Me.btnOpenEdit)
        Me.grpURL.Controls.Add(Me.btnOpenURL)
        Me.grpURL.Controls.Add(Me.Label6)
        Me.grpURL.Controls.Add(Me.cboDataType)
        Me.grpURL.Controls.Add(Me.Label5)
        Me.grpURL.Controls.Add(Me.txtNazoURL)
        Me.grpURL.Controls.Add(Me.Label3)
        Me.grpURL.Controls.Add(Me.txtViewURL)
        Me.grpURL.Controls.Add(Me.Label2)
        Me.grpURL.Controls.Add(Me.txtSimuURL)
        Me.grpURL.Controls.Add(Me.Label1)
        Me.grpURL.Controls.Add(Me.txtEditURL)
        Me.grpURL.Controls.Add(Me.Label4)
        Me.grpURL.Controls.Add(Me.txtURL)
        Me.grpURL.Location = New System.Drawing.Point(12, 66)
        Me.grpURL.Name = "grpURL"
        Me.grpURL.Size = New System.Drawing.Size(440, 200)
        Me.grpURL.TabIndex = 16
        Me.grpURL.TabStop = False
        Me.grpURL.Text = "URL"
        '
        'txtDelimiter
        '
        Me.txtDelimiter.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDelimiter.Location = New System.Drawing.Point(95, 169)
        Me.txtDelimiter.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtDelimiter.MaxLength = 50
        Me.txtDelimiter.Name = "txtDelimiter"
        Me.txtDelimiter.Size = New System.Drawing.Size(113, 19)
        Me.txtDelimiter.TabIndex = 12
        Me.txtDelimiter.TabStop = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 169)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 19)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "区切り文字："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOpenNazo
        '
        Me.btnOpenNazo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenNazo.Location = New System.Drawing.Point(356, 116)
        Me.btnOpenNazo.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.btnOpenNazo.Name = "btnOpenNazo"
        Me.btnOpenNazo.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenNazo.TabIndex = 10
        Me.btnOpenNazo.TabStop = False
        Me.btnOpenNazo.Text = "開く"
        Me.btnOpenNazo.UseVisualStyleBackColor = True
        '
        'btnOpenView
        '
        Me.btnOpenView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenView.Location = New System.Drawing.Point(356, 91)
        Me.btnOpenView.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.btnOpenView.Name = "btnOpenView"
        Me.btnOpenView.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenView.TabIndex = 8
        Me.btnOpenView.TabStop = False
        Me.btnOpenView.Text = "開く"
        Me.btnOpenView.UseVisualStyleBackColor = True
        '
        'btnOpenSimu
        '
        Me.btnOpenSimu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenSimu.Location = New System.Drawing.Point(356, 66)
        Me.btnOpenSimu.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.btnOpenSimu.Name = "btnOpenSimu"
        Me.btnOpenSimu.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenSimu.TabIndex = 6
        Me.btnOpenSimu.TabStop = False
        Me.btnOpenSimu.Text = "開く"
        Me.btnOpenSimu.UseVisualStyleBackColor = True
        '
        'btnOpenEdit
        '
        Me.btnOpenEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenEdit.Location = New System.Drawing.Point(356, 41)
        Me.btnOpenEdit.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.btnOpenEdit.Name = "btnOpenEdit"
        Me.btnOpenEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenEdit.TabIndex = 4
        Me.btnOpenEdit.TabStop = False
        Me.btnOpenEdit.Text = "開く"
        Me.btnOpenEdit.UseVisualStyleBackColor = True
        '
        'btnOpenURL
        '
        Me.btnOpenURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenURL.Location = New System.Drawing.Point(356, 16)
        Me.btnOpenURL.Margin = New System.Windows.Forms.Padding(0, 3, 6, 3)
        Me.btnOpenURL.Name = "btnOpenURL"
        Me.btnOpenURL.Size = New System.Drawing.Size(75, 23)
        Me.btnOpenURL.TabIndex = 2
        Me.btnOpenURL.TabStop = False
        Me.btnOpenURL.Text = "開く"
        Me.btnOpenURL.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 144)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 19)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "データの種類："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDataType
        '
        Me.cboDataType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDataType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataType.FormattingEnabled = True
        Me.cboDataType.Items.AddRange(New Object() {"データ無し", "puyosimu.net", "ips.karou.jp", "puyop.com", "inosendo.com", "mattulwan", "v61aq.puyopuyo.net"})
        Me.cboDataType.Location = New System.Drawing.Point(95, 143)
        Me.cboDataType.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cboDataType.Name = "cboDataType"
        Me.cboDataType.Size = New System.Drawing.Size(258, 20)
        Me.cboDataType.TabIndex = 11
        Me.cboDataType.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 118)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 19)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Nazo："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNazoURL
        '
        Me.txtNazoURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazoURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtNazoURL.Location = New System.Drawing.Point(95, 118)
        Me.txtNazoURL.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtNazoURL.MaxLength = 255
        Me.txtNazoURL.Name = "txtNazoURL"
        Me.txtNazoURL.Size = New System.Drawing.Size(258, 19)
        Me.txtNazoURL.TabIndex = 9
        Me.txtNazoURL.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 93)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 19)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "View："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtViewURL
        '
        Me.txtViewURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtViewURL.Location = New System.Drawing.Point(95, 93)
        Me.txtViewURL.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtViewURL.MaxLength = 255
        Me.txtViewURL.Name = "txtViewURL"
        Me.txtViewURL.Size = New System.Drawing.Size(258, 19)
        Me.txtViewURL.TabIndex = 7
        Me.txtViewURL.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 19)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Simu："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSimuURL
        '
        Me.txtSimuURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSimuURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSimuURL.Location = New System.Drawing.Point(95, 68)
        Me.txtSimuURL.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtSimuURL.MaxLength = 255
        Me.txtSimuURL.Name = "txtSimuURL"
        Me.txtSimuURL.Size = New System.Drawing.Size(258, 19)
        Me.txtSimuURL.TabIndex = 5
        Me.txtSimuURL.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 19)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Edit："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEditURL
        '
        Me.txtEditURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEditURL.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtEditURL.Location = New System.Drawing.Point(95, 43)
        Me.txtEditURL.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtEditURL.MaxLength = 255
        Me.txtEditURL.Name = "txtEditURL"
        Me.txtEditURL.Size = New System.Drawing.Size(258, 19)
        Me.txtEditURL.TabIndex = 3
        Me.txtEditURL.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "基本URL："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpTitle
        '
        Me.grpTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpTitle.Controls.Add(Me.txtTitle)
        Me.grpTitle.Location = New System.Drawing.Point(12, 12)
        Me.grpTitle.Name = "grpTitle"
        Me.grpTitle.Size = New System.Drawing.Size(440, 48)
        Me.grpTitle.TabIndex = 15
        Me.grpTitle.TabStop = False
        Me.grpTitle.Text = "設定名"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.Location = New System.Drawing.Point(9, 18)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.txtTitle.MaxLength = 255
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(422, 19)
        Me.txtTitle.TabIndex = 0
        Me.txtTitle.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(299, 276)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 13
        Me.btnOK.TabStop = False
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(377, 276)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnWrite.Location = New System.Drawing.Point(90, 276)
        Me.btnWrite.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(75, 23)
        Me.btnWrite.TabIndex = 35
        Me.btnWrite.TabStop = False
        Me.btnWrite.Text = "書き出し..."
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(12, 276)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(75, 23)
        Me.btnRead.TabIndex = 34
        Me.btnRead.TabStop = False
        Me.btnRead.Text = "読み込み..."
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'frmOutputURLSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(464, 311)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.grpURL)
        Me.Controls.Add(Me.grpTitle)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 350)
        Me.Name = "frmOutputURLSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "外部サイト設定"
        Me.grpURL.ResumeLayout(False)
        Me.grpURL.PerformLayout()
        Me.grpTitle.ResumeLayout(False)
        Me.grpTitle.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents grpURL As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNazoURL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtViewURL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSimuURL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEditURL As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboDataType As System.Windows.Forms.ComboBox
    Friend WithEvents btnOpenSimu As System.Windows.Forms.Button
    Friend WithEvents btnOpenEdit As System.Windows.Forms.Button
    Friend WithEvents btnOpenURL As System.Windows.Forms.Button
    Friend WithEvents btnOpenNazo As System.Windows.Forms.Button
    Friend WithEvents btnOpenView As System.Windows.Forms.Button
    Friend WithEvents txtDelimiter As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
End Class
