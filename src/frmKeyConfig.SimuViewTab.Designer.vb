Partial Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeSimuViewTab()
        Me.txtSOperationTurnRight.Location = New System.Drawing.Point(0, 69)
        Me.txtSOperationTurnRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOperationTurnRight.MaxLength = 255
        Me.txtSOperationTurnRight.Name = "txtSOperationTurnRight"
        Me.txtSOperationTurnRight.Size = New System.Drawing.Size(95, 19)
        Me.txtSOperationTurnRight.TabIndex = 33
        Me.txtSOperationTurnRight.TabStop = False
        '
        'txtSOperationPut
        '
        Me.txtSOperationPut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSOperationPut.Location = New System.Drawing.Point(0, 91)
        Me.txtSOperationPut.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSOperationPut.MaxLength = 255
        Me.txtSOperationPut.Name = "txtSOperationPut"
        Me.txtSOperationPut.Size = New System.Drawing.Size(95, 19)
        Me.txtSOperationPut.TabIndex = 35
        Me.txtSOperationPut.TabStop = False
        '
        'Panel46
        '
        Me.Panel46.Controls.Add(Me.Label99)
        Me.Panel46.Controls.Add(Me.Label100)
        Me.Panel46.Controls.Add(Me.Label101)
        Me.Panel46.Controls.Add(Me.Label102)
        Me.Panel46.Controls.Add(Me.Label103)
        Me.Panel46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel46.Location = New System.Drawing.Point(191, 0)
        Me.Panel46.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(90, 136)
        Me.Panel46.TabIndex = 2
        '
        'Label99
        '
        Me.Label99.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label99.Location = New System.Drawing.Point(3, 3)
        Me.Label99.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(84, 19)
        Me.Label99.TabIndex = 28
        Me.Label99.Text = "左移動："
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label100.Location = New System.Drawing.Point(3, 25)
        Me.Label100.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(84, 19)
        Me.Label100.TabIndex = 30
        Me.Label100.Text = "右移動："
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label101.Location = New System.Drawing.Point(3, 47)
        Me.Label101.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(84, 19)
        Me.Label101.TabIndex = 32
        Me.Label101.Text = "左回転："
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label102
        '
        Me.Label102.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label102.Location = New System.Drawing.Point(3, 69)
        Me.Label102.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(84, 19)
        Me.Label102.TabIndex = 34
        Me.Label102.Text = "右回転："
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label103
        '
        Me.Label103.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label103.Location = New System.Drawing.Point(3, 91)
        Me.Label103.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(84, 19)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "設置："
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel47
        '
        Me.Panel47.Controls.Add(Me.txtSMoveFirst)
        Me.Panel47.Controls.Add(Me.txtSMovePrevious)
        Me.Panel47.Controls.Add(Me.txtSMoveNext)
        Me.Panel47.Controls.Add(Me.txtSMoveLast)
        Me.Panel47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel47.Location = New System.Drawing.Point(90, 0)
        Me.Panel47.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(101, 136)
        Me.Panel47.TabIndex = 1
        '
        'txtSMoveFirst
        '
        Me.txtSMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMoveFirst.Location = New System.Drawing.Point(0, 3)
        Me.txtSMoveFirst.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtSMoveFirst.MaxLength = 255
        Me.txtSMoveFirst.Name = "txtSMoveFirst"
        Me.txtSMoveFirst.Size = New System.Drawing.Size(98, 19)
        Me.txtSMoveFirst.TabIndex = 7
        Me.txtSMoveFirst.TabStop = False
        '
        'txtSMovePrevious
        '
        Me.txtSMovePrevious.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMovePrevious.Location = New System.Drawing.Point(0, 25)
        Me.txtSMovePrevious.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSMovePrevious.MaxLength = 255
        Me.txtSMovePrevious.Name = "txtSMovePrevious"
        Me.txtSMovePrevious.Size = New System.Drawing.Size(98, 19)
        Me.txtSMovePrevious.TabIndex = 9
        Me.txtSMovePrevious.TabStop = False
        '
        'txtSMoveNext
        '
        Me.txtSMoveNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMoveNext.Location = New System.Drawing.Point(0, 47)
        Me.txtSMoveNext.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSMoveNext.MaxLength = 255
        Me.txtSMoveNext.Name = "txtSMoveNext"
        Me.txtSMoveNext.Size = New System.Drawing.Size(98, 19)
        Me.txtSMoveNext.TabIndex = 11
        Me.txtSMoveNext.TabStop = False
        '
        'txtSMoveLast
        '
        Me.txtSMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSMoveLast.Location = New System.Drawing.Point(0, 69)
        Me.txtSMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtSMoveLast.MaxLength = 255
        Me.txtSMoveLast.Name = "txtSMoveLast"
        Me.txtSMoveLast.Size = New System.Drawing.Size(98, 19)
        Me.txtSMoveLast.TabIndex = 13
        Me.txtSMoveLast.TabStop = False
        '
        'Panel48
        '
        Me.Panel48.Controls.Add(Me.Label105)
        Me.Panel48.Controls.Add(Me.Label106)
        Me.Panel48.Controls.Add(Me.Label107)
        Me.Panel48.Controls.Add(Me.Label108)
        Me.Panel48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel48.Location = New System.Drawing.Point(0, 0)
        Me.Panel48.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(90, 136)
        Me.Panel48.TabIndex = 0
        '
        'Label105
        '
        Me.Label105.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label105.Location = New System.Drawing.Point(3, 3)
        Me.Label105.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(84, 19)
        Me.Label105.TabIndex = 8
        Me.Label105.Text = "最初："
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label106.Location = New System.Drawing.Point(3, 25)
        Me.Label106.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(84, 19)
        Me.Label106.TabIndex = 10
        Me.Label106.Text = "戻る："
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label107.Location = New System.Drawing.Point(3, 47)
        Me.Label107.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(84, 19)
        Me.Label107.TabIndex = 12
        Me.Label107.Text = "進む："
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label108.Location = New System.Drawing.Point(3, 69)
        Me.Label108.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(84, 19)
        Me.Label108.TabIndex = 14
        Me.Label108.Text = "最後："
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabView
        '
        Me.tabView.Controls.Add(Me.grpView)
        Me.tabView.Location = New System.Drawing.Point(4, 22)
        Me.tabView.Name = "tabView"
        Me.tabView.Padding = New System.Windows.Forms.Padding(3)
        Me.tabView.Size = New System.Drawing.Size(592, 432)
        Me.tabView.TabIndex = 5
        Me.tabView.Text = "View"
        Me.tabView.UseVisualStyleBackColor = True
        '
        'grpView
        '
        Me.grpView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpView.Controls.Add(Me.TableLayoutPanel9)
        Me.grpView.Location = New System.Drawing.Point(6, 6)
        Me.grpView.Name = "grpView"
        Me.grpView.Size = New System.Drawing.Size(580, 251)
        Me.grpView.TabIndex = 17
        Me.grpView.TabStop = False
        Me.grpView.Text = "再生・処理"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Panel49, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel50, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel51, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel52, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel53, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel54, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(568, 226)
        Me.TableLayoutPanel9.TabIndex = 12
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.txtVPlayStop)
        Me.Panel49.Controls.Add(Me.txtVPlayPause)
        Me.Panel49.Controls.Add(Me.txtVSpeedDown)
        Me.Panel49.Controls.Add(Me.txtVSpeedUp)
        Me.Panel49.Controls.Add(Me.txtVOrderVisible)
        Me.Panel49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel49.Location = New System.Drawing.Point(469, 0)
        Me.Panel49.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(99, 226)
        Me.Panel49.TabIndex = 5
        '
        'txtVPlayStop
        '
        Me.txtVPlayStop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlayStop.Location = New System.Drawing.Point(0, 3)
        Me.txtVPlayStop.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtVPlayStop.MaxLength = 255
        Me.txtVPlayStop.Name = "txtVPlayStop"
        Me.txtVPlayStop.Size = New System.Drawing.Size(96, 19)
        Me.txtVPlayStop.TabIndex = 36
        Me.txtVPlayStop.TabStop = False
        '
        'txtVPlayPause
        '
        Me.txtVPlayPause.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlayPause.Location = New System.Drawing.Point(0, 25)
        Me.txtVPlayPause.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlayPause.MaxLength = 255
        Me.txtVPlayPause.Name = "txtVPlayPause"
        Me.txtVPlayPause.Size = New System.Drawing.Size(96, 19)
        Me.txtVPlayPause.TabIndex = 38
        Me.txtVPlayPause.TabStop = False
        '
        'txtVSpeedDown
        '
        Me.txtVSpeedDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVSpeedDown.Location = New System.Drawing.Point(0, 47)
        Me.txtVSpeedDown.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVSpeedDown.MaxLength = 255
        Me.txtVSpeedDown.Name = "txtVSpeedDown"
        Me.txtVSpeedDown.Size = New System.Drawing.Size(96, 19)
        Me.txtVSpeedDown.TabIndex = 40
        Me.txtVSpeedDown.TabStop = False
        '
        'txtVSpeedUp
        '
        Me.txtVSpeedUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVSpeedUp.Location = New System.Drawing.Point(0, 69)
        Me.txtVSpeedUp.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVSpeedUp.MaxLength = 255
        Me.txtVSpeedUp.Name = "txtVSpeedUp"
        Me.txtVSpeedUp.Size = New System.Drawing.Size(96, 19)
        Me.txtVSpeedUp.TabIndex = 42
        Me.txtVSpeedUp.TabStop = False
        '
        'txtVOrderVisible
        '
        Me.txtVOrderVisible.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVOrderVisible.Location = New System.Drawing.Point(0, 91)
        Me.txtVOrderVisible.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVOrderVisible.MaxLength = 255
        Me.txtVOrderVisible.Name = "txtVOrderVisible"
        Me.txtVOrderVisible.Size = New System.Drawing.Size(96, 19)
        Me.txtVOrderVisible.TabIndex = 44
        Me.txtVOrderVisible.TabStop = False
        '
        'Panel50
        '
        Me.Panel50.Controls.Add(Me.Label118)
        Me.Panel50.Controls.Add(Me.Label119)
        Me.Panel50.Controls.Add(Me.Label120)
        Me.Panel50.Controls.Add(Me.Label121)
        Me.Panel50.Controls.Add(Me.Label133)
        Me.Panel50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel50.Location = New System.Drawing.Point(379, 0)
        Me.Panel50.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(90, 226)
        Me.Panel50.TabIndex = 4
        '
        'Label118
        '
        Me.Label118.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label118.Location = New System.Drawing.Point(3, 3)
        Me.Label118.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(84, 19)
        Me.Label118.TabIndex = 29
        Me.Label118.Text = "停止："
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label119.Location = New System.Drawing.Point(3, 25)
        Me.Label119.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(84, 19)
        Me.Label119.TabIndex = 31
        Me.Label119.Text = "一時停止："
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label120.Location = New System.Drawing.Point(3, 47)
        Me.Label120.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(84, 19)
        Me.Label120.TabIndex = 33
        Me.Label120.Text = "速度ダウン："
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label121.Location = New System.Drawing.Point(3, 69)
        Me.Label121.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(84, 19)
        Me.Label121.TabIndex = 35
        Me.Label121.Text = "速度アップ："
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label133
        '
        Me.Label133.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label133.Location = New System.Drawing.Point(3, 91)
        Me.Label133.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(84, 19)
        Me.Label133.TabIndex = 37
        Me.Label133.Text = "譜表示切替："
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.txtVPlay1)
        Me.Panel51.Controls.Add(Me.txtVPlay2)
        Me.Panel51.Controls.Add(Me.txtVPlay3)
        Me.Panel51.Controls.Add(Me.txtVPlay4)
        Me.Panel51.Controls.Add(Me.txtVPlay5)
        Me.Panel51.Controls.Add(Me.txtVPlay6)
        Me.Panel51.Controls.Add(Me.txtVPlay7)
        Me.Panel51.Controls.Add(Me.txtVPlay8)
        Me.Panel51.Controls.Add(Me.txtVPlay9)
        Me.Panel51.Controls.Add(Me.txtVPlay10)
        Me.Panel51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel51.Location = New System.Drawing.Point(281, 0)
        Me.Panel51.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(98, 226)
        Me.Panel51.TabIndex = 3
        '
        'txtVPlay1
        '
        Me.txtVPlay1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay1.Location = New System.Drawing.Point(0, 3)
        Me.txtVPlay1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtVPlay1.MaxLength = 255
        Me.txtVPlay1.Name = "txtVPlay1"
        Me.txtVPlay1.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay1.TabIndex = 27
        Me.txtVPlay1.TabStop = False
        '
        'txtVPlay2
        '
        Me.txtVPlay2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay2.Location = New System.Drawing.Point(0, 25)
        Me.txtVPlay2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay2.MaxLength = 255
        Me.txtVPlay2.Name = "txtVPlay2"
        Me.txtVPlay2.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay2.TabIndex = 29
        Me.txtVPlay2.TabStop = False
        '
        'txtVPlay3
        '
        Me.txtVPlay3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay3.Location = New System.Drawing.Point(0, 47)
        Me.txtVPlay3.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay3.MaxLength = 255
        Me.txtVPlay3.Name = "txtVPlay3"
        Me.txtVPlay3.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay3.TabIndex = 31
        Me.txtVPlay3.TabStop = False
        '
        'txtVPlay4
        '
        Me.txtVPlay4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay4.Location = New System.Drawing.Point(0, 69)
        Me.txtVPlay4.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay4.MaxLength = 255
        Me.txtVPlay4.Name = "txtVPlay4"
        Me.txtVPlay4.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay4.TabIndex = 33
        Me.txtVPlay4.TabStop = False
        '
        'txtVPlay5
        '
        Me.txtVPlay5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay5.Location = New System.Drawing.Point(0, 91)
        Me.txtVPlay5.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay5.MaxLength = 255
        Me.txtVPlay5.Name = "txtVPlay5"
        Me.txtVPlay5.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay5.TabIndex = 35
        Me.txtVPlay5.TabStop = False
        '
        'txtVPlay6
        '
        Me.txtVPlay6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay6.Location = New System.Drawing.Point(0, 113)
        Me.txtVPlay6.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay6.MaxLength = 255
        Me.txtVPlay6.Name = "txtVPlay6"
        Me.txtVPlay6.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay6.TabIndex = 37
        Me.txtVPlay6.TabStop = False
        '
        'txtVPlay7
        '
        Me.txtVPlay7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay7.Location = New System.Drawing.Point(0, 135)
        Me.txtVPlay7.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay7.MaxLength = 255
        Me.txtVPlay7.Name = "txtVPlay7"
        Me.txtVPlay7.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay7.TabIndex = 39
        Me.txtVPlay7.TabStop = False
        '
        'txtVPlay8
        '
        Me.txtVPlay8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay8.Location = New System.Drawing.Point(0, 157)
        Me.txtVPlay8.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay8.MaxLength = 255
        Me.txtVPlay8.Name = "txtVPlay8"
        Me.txtVPlay8.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay8.TabIndex = 41
        Me.txtVPlay8.TabStop = False
        '
        'txtVPlay9
        '
        Me.txtVPlay9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay9.Location = New System.Drawing.Point(0, 179)
        Me.txtVPlay9.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay9.MaxLength = 255
        Me.txtVPlay9.Name = "txtVPlay9"
        Me.txtVPlay9.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay9.TabIndex = 43
        Me.txtVPlay9.TabStop = False
        '
        'txtVPlay10
        '
        Me.txtVPlay10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVPlay10.Location = New System.Drawing.Point(0, 201)
        Me.txtVPlay10.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVPlay10.MaxLength = 255
        Me.txtVPlay10.Name = "txtVPlay10"
        Me.txtVPlay10.Size = New System.Drawing.Size(95, 19)
        Me.txtVPlay10.TabIndex = 45
        Me.txtVPlay10.TabStop = False
        '
        'Panel52
        '
        Me.Panel52.Controls.Add(Me.Label122)
        Me.Panel52.Controls.Add(Me.Label123)
        Me.Panel52.Controls.Add(Me.Label124)
        Me.Panel52.Controls.Add(Me.Label129)
        Me.Panel52.Controls.Add(Me.Label130)
        Me.Panel52.Controls.Add(Me.Label131)
        Me.Panel52.Controls.Add(Me.Label114)
        Me.Panel52.Controls.Add(Me.Label115)
        Me.Panel52.Controls.Add(Me.Label116)
        Me.Panel52.Controls.Add(Me.Label117)
        Me.Panel52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel52.Location = New System.Drawing.Point(191, 0)
        Me.Panel52.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(90, 226)
        Me.Panel52.TabIndex = 2
        '
        'Label122
        '
        Me.Label122.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label122.Location = New System.Drawing.Point(3, 3)
        Me.Label122.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(84, 19)
        Me.Label122.TabIndex = 28
        Me.Label122.Text = "再生："
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label123
        '
        Me.Label123.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label123.Location = New System.Drawing.Point(3, 25)
        Me.Label123.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(84, 19)
        Me.Label123.TabIndex = 30
        Me.Label123.Text = "2倍速再生："
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label124
        '
        Me.Label124.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label124.Location = New System.Drawing.Point(3, 47)
        Me.Label124.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(84, 19)
        Me.Label124.TabIndex = 32
        Me.Label124.Text = "3倍速再生："
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label129
        '
        Me.Label129.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label129.Location = New System.Drawing.Point(3, 69)
        Me.Label129.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(84, 19)
        Me.Label129.TabIndex = 34
        Me.Label129.Text = "4倍速再生："
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label130
        '
        Me.Label130.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label130.Location = New System.Drawing.Point(3, 91)
        Me.Label130.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(84, 19)
        Me.Label130.TabIndex = 36
        Me.Label130.Text = "5倍速再生："
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label131
        '
        Me.Label131.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label131.Location = New System.Drawing.Point(3, 113)
        Me.Label131.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(84, 19)
        Me.Label131.TabIndex = 38
        Me.Label131.Text = "6倍速再生："
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label114.Location = New System.Drawing.Point(3, 135)
        Me.Label114.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 19)
        Me.Label114.TabIndex = 40
        Me.Label114.Text = "7倍速再生："
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label115.Location = New System.Drawing.Point(3, 157)
        Me.Label115.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(84, 19)
        Me.Label115.TabIndex = 42
        Me.Label115.Text = "8倍速再生："
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label116
        '
        Me.Label116.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label116.Location = New System.Drawing.Point(3, 179)
        Me.Label116.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(84, 19)
        Me.Label116.TabIndex = 44
        Me.Label116.Text = "9倍速再生："
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label117.Location = New System.Drawing.Point(3, 201)
        Me.Label117.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(84, 19)
        Me.Label117.TabIndex = 46
        Me.Label117.Text = "10倍速再生："
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel53
        '
        Me.Panel53.Controls.Add(Me.txtVMoveFirst)
        Me.Panel53.Controls.Add(Me.txtVMovePrevious)
        Me.Panel53.Controls.Add(Me.txtVMoveNext)
        Me.Panel53.Controls.Add(Me.txtVMoveLast)
        Me.Panel53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel53.Location = New System.Drawing.Point(90, 0)
        Me.Panel53.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(101, 226)
        Me.Panel53.TabIndex = 1
        '
        'txtVMoveFirst
        '
        Me.txtVMoveFirst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVMoveFirst.Location = New System.Drawing.Point(0, 3)
        Me.txtVMoveFirst.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtVMoveFirst.MaxLength = 255
        Me.txtVMoveFirst.Name = "txtVMoveFirst"
        Me.txtVMoveFirst.Size = New System.Drawing.Size(98, 19)
        Me.txtVMoveFirst.TabIndex = 7
        Me.txtVMoveFirst.TabStop = False
        '
        'txtVMovePrevious
        '
        Me.txtVMovePrevious.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVMovePrevious.Location = New System.Drawing.Point(0, 25)
        Me.txtVMovePrevious.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVMovePrevious.MaxLength = 255
        Me.txtVMovePrevious.Name = "txtVMovePrevious"
        Me.txtVMovePrevious.Size = New System.Drawing.Size(98, 19)
        Me.txtVMovePrevious.TabIndex = 9
        Me.txtVMovePrevious.TabStop = False
        '
        'txtVMoveNext
        '
        Me.txtVMoveNext.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVMoveNext.Location = New System.Drawing.Point(0, 47)
        Me.txtVMoveNext.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVMoveNext.MaxLength = 255
        Me.txtVMoveNext.Name = "txtVMoveNext"
        Me.txtVMoveNext.Size = New System.Drawing.Size(98, 19)
        Me.txtVMoveNext.TabIndex = 11
        Me.txtVMoveNext.TabStop = False
        '
        'txtVMoveLast
        '
        Me.txtVMoveLast.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVMoveLast.Location = New System.Drawing.Point(0, 69)
        Me.txtVMoveLast.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtVMoveLast.MaxLength = 255
        Me.txtVMoveLast.Name = "txtVMoveLast"
        Me.txtVMoveLast.Size = New System.Drawing.Size(98, 19)
        Me.txtVMoveLast.TabIndex = 13
        Me.txtVMoveLast.TabStop = False
        '
        'Panel54
        '
        Me.Panel54.Controls.Add(Me.Label125)
        Me.Panel54.Controls.Add(Me.Label126)
        Me.Panel54.Controls.Add(Me.Label127)
        Me.Panel54.Controls.Add(Me.Label128)
        Me.Panel54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel54.Location = New System.Drawing.Point(0, 0)
        Me.Panel54.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(90, 226)
        Me.Panel54.TabIndex = 0
        '
        'Label125
        '
        Me.Label125.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label125.Location = New System.Drawing.Point(3, 3)
        Me.Label125.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(84, 19)
        Me.Label125.TabIndex = 8
        Me.Label125.Text = "最初："
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label126
        '
        Me.Label126.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label126.Location = New System.Drawing.Point(3, 25)
        Me.Label126.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(84, 19)
        Me.Label126.TabIndex = 10
        Me.Label126.Text = "戻る："
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label127
        '
        Me.Label127.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label127.Location = New System.Drawing.Point(3, 47)
        Me.Label127.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(84, 19)
        Me.Label127.TabIndex = 12
        Me.Label127.Text = "進む："
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label128
        '
        Me.Label128.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label128.Location = New System.Drawing.Point(3, 69)
        Me.Label128.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(84, 19)
        Me.Label128.TabIndex = 14
        Me.Label128.Text = "最後："
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabNazo
        '
        Me.tabNazo.Controls.Add(Me.grpNazo)
        Me.tabNazo.Location = New System.Drawing.Point(4, 22)
        Me.tabNazo.Name = "tabNazo"
        Me.tabNazo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNazo.Size = New System.Drawing.Size(592, 432)
        Me.tabNazo.TabIndex = 6
        Me.tabNazo.Text = "Nazo"
        Me.tabNazo.UseVisualStyleBackColor = True
        '
        'grpNazo
        '
        Me.grpNazo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpNazo.Controls.Add(Me.TableLayoutPanel10)
        Me.grpNazo.Location = New System.Drawing.Point(6, 6)
        Me.grpNazo.Name = "grpNazo"
        Me.grpNazo.Size = New System.Drawing.Size(580, 161)
        Me.grpNazo.TabIndex = 18
        Me.grpNazo.TabStop = False
        Me.grpNazo.Text = "再生・処理"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel10.ColumnCount = 6
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Panel55, 5, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel56, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel57, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel58, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel59, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Panel60, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(568, 136)
        Me.TableLayoutPanel10.TabIndex = 12
        '
        'Panel55
        '
        Me.Panel55.Controls.Add(Me.txtNClearOperation)
        Me.Panel55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel55.Location = New System.Drawing.Point(469, 0)
        Me.Panel55.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(99, 136)
        Me.Panel55.TabIndex = 5
        '
        'txtNClearOperation
        '
        Me.txtNClearOperation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNClearOperation.Location = New System.Drawing.Point(0, 3)
        Me.txtNClearOperation.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtNClearOperation.MaxLength = 255
        Me.txtNClearOperation.Name = "txtNClearOperation"
        Me.txtNClearOperation.Size = New System.Drawing.Size(96, 19)
        Me.txtNClearOperation.TabIndex = 36
        Me.txtNClearOperation.TabStop = False
        '
        'Panel56
        '
        Me.Panel56.Controls.Add(Me.Label132)
        Me.Panel56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel56.Location = New System.Drawing.Point(379, 0)
        Me.Panel56.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(90, 136)
        Me.Panel56.TabIndex = 4
        '
        'Label132
        '
        Me.Label132.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label132.Location = New System.Drawing.Point(3, 3)
        Me.Label132.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(84, 19)
        Me.Label132.TabIndex = 29
        Me.Label132.Text = "操作クリア："
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel57
        '
        Me.Panel57.Controls.Add(Me.txtNOperationMoveLeft)
        Me.Panel57.Controls.Add(Me.txtNOperationMoveRight)
        Me.Panel57.Controls.Add(Me.txtNOperationTurnLeft)
        Me.Panel57.Controls.Add(Me.txtNOperationTurnRight)
        Me.Panel57.Controls.Add(Me.txtNOperationPut)
        Me.Panel57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel57.Location = New System.Drawing.Point(281, 0)
        Me.Panel57.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(98, 136)
        Me.Panel57.TabIndex = 3
        '
        'txtNOperationMoveLeft
        '
        Me.txtNOperationMoveLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOperationMoveLeft.Location = New System.Drawing.Point(0, 3)
        Me.txtNOperationMoveLeft.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.txtNOperationMoveLeft.MaxLength = 255
        Me.txtNOperationMoveLeft.Name = "txtNOperationMoveLeft"
        Me.txtNOperationMoveLeft.Size = New System.Drawing.Size(95, 19)
        Me.txtNOperationMoveLeft.TabIndex = 27
        Me.txtNOperationMoveLeft.TabStop = False
        '
        'txtNOperationMoveRight
        '
        Me.txtNOperationMoveRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOperationMoveRight.Location = New System.Drawing.Point(0, 25)
        Me.txtNOperationMoveRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNOperationMoveRight.MaxLength = 255
        Me.txtNOperationMoveRight.Name = "txtNOperationMoveRight"
        Me.txtNOperationMoveRight.Size = New System.Drawing.Size(95, 19)
        Me.txtNOperationMoveRight.TabIndex = 29
        Me.txtNOperationMoveRight.TabStop = False
        '
        'txtNOperationTurnLeft
        '
        Me.txtNOperationTurnLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOperationTurnLeft.Location = New System.Drawing.Point(0, 47)
        Me.txtNOperationTurnLeft.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNOperationTurnLeft.MaxLength = 255
        Me.txtNOperationTurnLeft.Name = "txtNOperationTurnLeft"
        Me.txtNOperationTurnLeft.Size = New System.Drawing.Size(95, 19)
        Me.txtNOperationTurnLeft.TabIndex = 31
        Me.txtNOperationTurnLeft.TabStop = False
        '
        'txtNOperationTurnRight
        '
        Me.txtNOperationTurnRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOperationTurnRight.Location = New System.Drawing.Point(0, 69)
        Me.txtNOperationTurnRight.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNOperationTurnRight.MaxLength = 255
        Me.txtNOperationTurnRight.Name = "txtNOperationTurnRight"
        Me.txtNOperationTurnRight.Size = New System.Drawing.Size(95, 19)
        Me.txtNOperationTurnRight.TabIndex = 33
        Me.txtNOperationTurnRight.TabStop = False
        '
        'txtNOperationPut
        '
        Me.txtNOperationPut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNOperationPut.Location = New System.Drawing.Point(0, 91)
        Me.txtNOperationPut.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtNOperationPut.MaxLength = 255
        Me.txtNOperationPut.Name = "txtNOperationPut"
        Me.txtNOperationPut.Size = New System.Drawing.Size(95, 19)
        Me.txtNOperationPut.TabIndex = 35
        Me.txtNOperationPut.TabStop = False
        '
        'Panel58
        '
        Me.Panel58.Controls.Add(Me.Label135)
        Me.Panel58.Controls.Add(Me.Label136)
        Me.Panel58.Controls.Add(Me.Label137)
    End Sub

End Class
