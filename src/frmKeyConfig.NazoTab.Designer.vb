Partial Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeNazoTab()
        '
        'Panel58
        '
        Panel58.Controls.Add(Label138)
        Panel58.Controls.Add(Label139)
        Panel58.Dock = System.Windows.Forms.DockStyle.Fill
        Panel58.Location = New System.Drawing.Point(191, 0)
        Panel58.Margin = New System.Windows.Forms.Padding(0)
        Panel58.Name = "Panel58"
        Panel58.Size = New System.Drawing.Size(90, 136)
        Panel58.TabIndex = 2
        '
        'Label135
        '
        Label135.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label135.Location = New System.Drawing.Point(3, 3)
        Label135.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label135.Name = "Label135"
        Label135.Size = New System.Drawing.Size(84, 19)
        Label135.TabIndex = 28
        Label135.Text = "左移動："
        Label135.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label136
        '
        Label136.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label136.Location = New System.Drawing.Point(3, 25)
        Label136.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label136.Name = "Label136"
        Label136.Size = New System.Drawing.Size(84, 19)
        Label136.TabIndex = 30
        Label136.Text = "右移動："
        Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label137
        '
        Label137.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label137.Location = New System.Drawing.Point(3, 47)
        Label137.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label137.Name = "Label137"
        Label137.Size = New System.Drawing.Size(84, 19)
        Label137.TabIndex = 32
        Label137.Text = "左回転："
        Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label138
        '
        Label138.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label138.Location = New System.Drawing.Point(3, 69)
        Label138.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label138.Name = "Label138"
        Label138.Size = New System.Drawing.Size(84, 19)
        Label138.TabIndex = 34
        Label138.Text = "右回転："
        Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label139
        '
        Label139.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label139.Location = New System.Drawing.Point(3, 91)
        Label139.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label139.Name = "Label139"
        Label139.Size = New System.Drawing.Size(84, 19)
        Label139.TabIndex = 36
        Label139.Text = "設置："
        Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel59
        '
        Panel59.Controls.Add(txtNMoveFirst)
        Panel59.Controls.Add(txtNMovePrevious)
        Panel59.Controls.Add(txtNMoveNext)
        Panel59.Controls.Add(txtNMoveLast)
        Panel59.Dock = System.Windows.Forms.DockStyle.Fill
        Panel59.Location = New System.Drawing.Point(90, 0)
        Panel59.Margin = New System.Windows.Forms.Padding(0)
        Panel59.Name = "Panel59"
        Panel59.Size = New System.Drawing.Size(101, 136)
        Panel59.TabIndex = 1
        '
        'txtNMoveFirst
        '
        txtNMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtNMoveFirst.Location = New System.Drawing.Point(0, 3)
        txtNMoveFirst.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        txtNMoveFirst.MaxLength = 255
        txtNMoveFirst.Name = "txtNMoveFirst"
        txtNMoveFirst.Size = New System.Drawing.Size(98, 19)
        txtNMoveFirst.TabIndex = 0
        txtNMoveFirst.TabStop = False
        '
        'txtNMovePrevious
        '
        txtNMovePrevious.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtNMovePrevious.Location = New System.Drawing.Point(0, 25)
        txtNMovePrevious.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        txtNMovePrevious.MaxLength = 255
        txtNMovePrevious.Name = "txtNMovePrevious"
        txtNMovePrevious.Size = New System.Drawing.Size(98, 19)
        txtNMovePrevious.TabIndex = 9
        txtNMovePrevious.TabStop = False
        '
        'txtNMoveNext
        '
        txtNMoveNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtNMoveNext.Location = New System.Drawing.Point(0, 47)
        txtNMoveNext.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        txtNMoveNext.MaxLength = 255
        txtNMoveNext.Name = "txtNMoveNext"
        txtNMoveNext.Size = New System.Drawing.Size(98, 19)
        txtNMoveNext.TabIndex = 11
        txtNMoveNext.TabStop = False
        '
        'txtNMoveLast
        '
        txtNMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtNMoveLast.Location = New System.Drawing.Point(0, 69)
        txtNMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        txtNMoveLast.MaxLength = 255
        txtNMoveLast.Name = "txtNMoveLast"
        txtNMoveLast.Size = New System.Drawing.Size(98, 19)
        txtNMoveLast.TabIndex = 13
        txtNMoveLast.TabStop = False
        '
        'Panel60
        '
        Panel60.Controls.Add(Label141)
        Panel60.Controls.Add(Label142)
        Panel60.Controls.Add(Label143)
        Panel60.Controls.Add(Label144)
        Panel60.Dock = System.Windows.Forms.DockStyle.Fill
        Panel60.Location = New System.Drawing.Point(0, 0)
        Panel60.Margin = New System.Windows.Forms.Padding(0)
        Panel60.Name = "Panel60"
        Panel60.Size = New System.Drawing.Size(90, 136)
        Panel60.TabIndex = 0
        '
        'Label141
        '
        Label141.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label141.Location = New System.Drawing.Point(3, 3)
        Label141.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label141.Name = "Label141"
        Label141.Size = New System.Drawing.Size(84, 19)
        Label141.TabIndex = 8
        Label141.Text = "最初："
        Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label142
        '
        Label142.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label142.Location = New System.Drawing.Point(3, 25)
        Label142.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label142.Name = "Label142"
        Label142.Size = New System.Drawing.Size(84, 19)
        Label142.TabIndex = 10
        Label142.Text = "戻る："
        Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label143
        '
        Label143.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label143.Location = New System.Drawing.Point(3, 47)
        Label143.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(84, 19)
        Label143.TabIndex = 12
        Label143.Text = "進む："
        Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label144
        '
        Label144.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label144.Location = New System.Drawing.Point(3, 69)
        Label144.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Label144.Name = "Label144"
        Label144.Size = New System.Drawing.Size(84, 19)
        Label144.TabIndex = 14
        Label144.Text = "最後："
        Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDefault
        '
        btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        btnDefault.Location = New System.Drawing.Point(168, 476)
        btnDefault.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        btnDefault.Name = "btnDefault"
        btnDefault.Size = New System.Drawing.Size(100, 23)
        btnDefault.TabIndex = 22
        btnDefault.TabStop = False
        btnDefault.Text = "既定値に戻す..."
        btnDefault.UseVisualStyleBackColor = True
        '
        'frmKeyConfig
        '
        Me.AcceptButton = btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = btnCancel
        Me.ClientSize = New System.Drawing.Size(624, 511)
        Me.Controls.Add(btnDefault)
        Me.Controls.Add(tabStrip)
        Me.Controls.Add(btnWrite)
        Me.Controls.Add(btnOK)
        Me.Controls.Add(btnRead)
        Me.Controls.Add(btnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 546)
        Me.Name = "frmKeyConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "キー設定"
        tabStrip.ResumeLayout(False)
        tabMode.ResumeLayout(False)
        grpModeChange.ResumeLayout(False)
        TableLayoutPanel5.ResumeLayout(False)
        Panel31.ResumeLayout(False)
        Panel31.PerformLayout()
        Panel32.ResumeLayout(False)
        tabEdit.ResumeLayout(False)
        grpEdit.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        Panel4.ResumeLayout(False)
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        Panel6.ResumeLayout(False)
        grpEditSelect.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        Panel11.ResumeLayout(False)
        Panel11.PerformLayout()
        Panel12.ResumeLayout(False)
        Panel13.ResumeLayout(False)
        Panel13.PerformLayout()
        Panel14.ResumeLayout(False)
        Panel15.ResumeLayout(False)
        Panel15.PerformLayout()
        Panel16.ResumeLayout(False)
        tabEditField.ResumeLayout(False)
        grpEditField.ResumeLayout(False)
        TableLayoutPanel6.ResumeLayout(False)
        Panel7.ResumeLayout(False)
        Panel7.PerformLayout()
        Panel8.ResumeLayout(False)
        Panel33.ResumeLayout(False)
        Panel33.PerformLayout()
        Panel34.ResumeLayout(False)
        Panel35.ResumeLayout(False)
        Panel35.PerformLayout()
        Panel36.ResumeLayout(False)
        grpEditFieldC.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        Panel25.ResumeLayout(False)
        Panel25.PerformLayout()
        Panel26.ResumeLayout(False)
        tabEditOrder.ResumeLayout(False)
        grpEditOrder.ResumeLayout(False)
        TableLayoutPanel7.ResumeLayout(False)
        Panel37.ResumeLayout(False)
        Panel37.PerformLayout()
        Panel38.ResumeLayout(False)
        Panel39.ResumeLayout(False)
        Panel39.PerformLayout()
        Panel40.ResumeLayout(False)
        Panel41.ResumeLayout(False)
        Panel41.PerformLayout()
        Panel42.ResumeLayout(False)
        grpEditOrderC.ResumeLayout(False)
        TableLayoutPanel3.ResumeLayout(False)
        Panel9.ResumeLayout(False)
        Panel9.PerformLayout()
        Panel10.ResumeLayout(False)
        Panel17.ResumeLayout(False)
        Panel17.PerformLayout()
        Panel18.ResumeLayout(False)
        Panel19.ResumeLayout(False)
        Panel19.PerformLayout()
        Panel20.ResumeLayout(False)
        tabSimu.ResumeLayout(False)
        grpSimu.ResumeLayout(False)
        TableLayoutPanel8.ResumeLayout(False)
        Panel43.ResumeLayout(False)
        Panel43.PerformLayout()
        Panel44.ResumeLayout(False)
        Panel45.ResumeLayout(False)
        Panel45.PerformLayout()
        Panel46.ResumeLayout(False)
        Panel47.ResumeLayout(False)
        Panel47.PerformLayout()
        Panel48.ResumeLayout(False)
        tabView.ResumeLayout(False)
        grpView.ResumeLayout(False)
        TableLayoutPanel9.ResumeLayout(False)
        Panel49.ResumeLayout(False)
        Panel49.PerformLayout()
        Panel50.ResumeLayout(False)
        Panel51.ResumeLayout(False)
        Panel51.PerformLayout()
        Panel52.ResumeLayout(False)
        Panel53.ResumeLayout(False)
        Panel53.PerformLayout()
        Panel54.ResumeLayout(False)
        tabNazo.ResumeLayout(False)
        grpNazo.ResumeLayout(False)
        TableLayoutPanel10.ResumeLayout(False)
        Panel55.ResumeLayout(False)
        Panel55.PerformLayout()
        Panel56.ResumeLayout(False)
        Panel57.ResumeLayout(False)
        Panel57.PerformLayout()
        Panel58.ResumeLayout(False)
        Panel59.ResumeLayout(False)
        Panel59.PerformLayout()
        Panel60.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
