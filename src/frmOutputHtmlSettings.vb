''' <summary>
''' A dialog for editing a COutputHtml settings object through text boxes and check boxes, and for
''' loading and saving those settings to files. The constructor takes the object to edit and this
''' form's stored settings. Load restores the window position and size, then copies the object's
''' values into the controls. OK copies the controls back into that same object and closes, while
''' Cancel closes without touching it. Read and Write move values between the controls and a file
''' through a separate temporary object, and remember the folder and extension used. Check-box
''' handlers recolour groups of text boxes to show which ones the current options use.
''' </summary>
Public Class frmOutputHtmlSettings
    ''' <summary>
    ''' Holds the position, size, last folder and last file extension for this form; it is read on
    ''' Load and by the file dialogs, and written on close and after each successful Read or Write.
    ''' </summary>
    Private mFormSettings As CFormSettings.CFormFile

    ''' <summary>
    ''' The object passed in by the caller, edited in place when OK is pressed; the controls are
    ''' filled from it only at Load.
    ''' </summary>
    Private mOutputHtml As COutputHtml
    Public Property OutputHtml() As COutputHtml
        Get
            Return mOutputHtml
        End Get
        Set(ByVal value As COutputHtml)
            mOutputHtml = value
        End Set
    End Property

    Public Sub New(ByVal outputHtml As COutputHtml)
        '' この呼び出しは、 Windows フォーム デザイナで必要です。
        InitializeComponent()

        '' フォーム設定
        mFormSettings = App.FormSettings.FormOutputHtmlSettings

        '' 初期化を InitializeComponent() 呼び出しの後で追加します。
        mOutputHtml = outputHtml
    End Sub

    '' フォームロード
    Private Sub Form_Load( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles Me.Load

        '' 設定
        LoadFormSetting()
        ' Setting Checked inside DataView raises CheckedChanged only for boxes whose state
        ' actually changes, so the recolouring handlers run only for those boxes.
        DataView(mOutputHtml)
    End Sub

    ''' <summary>
    ''' Runs on every close, including Cancel and the title-bar close box, so placement is saved
    ''' regardless of how the dialog ends.
    ''' </summary>
    Private Sub Form_FormClosed( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed

        '' 設定
        SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' DataSave returns True on its only path, so OK always writes the controls into
        ' mOutputHtml and closes the dialog.
        If DataSave(mOutputHtml) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' mOutputHtml keeps its original values, even if Read has already filled the controls from a
    ''' file.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a file into the controls only; mOutputHtml changes only if the user later presses OK.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim initDirectory As String = mFormSettings.FolderPath
        '' 読み込み
        Using dialog As New OpenSettingsFileDialog(Text, initDirectory, ".dat")
            With dialog
                Dim result As DialogResult = .ShowDialog(Me)
                If result = Windows.Forms.DialogResult.OK Then
                    Dim path As String = .FileName
                    Try
                        Dim outputHtml As New COutputHtml()
                        ' If LoadFile throws, DataView is never reached, so the controls keep
                        ' their previous values.
                        outputHtml.LoadFile(path)
                        DataView(outputHtml)

                        '' 今開いたフォルダを設定
                        mFormSettings.FolderPath = IO.Path.GetDirectoryName(path)
                        mFormSettings.FileExt = IO.Path.GetExtension(path)
                    Catch ex As Exception
                        ' {0} is a newline, so the message shows the path, then a blank line, then
                        ' the error text; for example, "C:\x.dat", an empty line, then the
                        ' message.
                        Dim message As String = _
                            String.Format("{1}{0}{0}{2}", _
                            ControlChars.NewLine, path, "ファイルを読み込めませんでした。")
                        Windows.Forms.MessageBox.Show( _
                            message, "読込エラー", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim initDirectory As String = mFormSettings.FolderPath
        ' Builds the suggested file name from the title, with dots turned into underscores, so
        ' "v1.2" becomes "v1_2"; an empty title falls back to the form caption.
        Dim initFilename As String = txtTitle.Text.Replace(".", "_")
        If initFilename.Length = 0 Then
            initFilename = Text
        End If
        ' The folder and the cleaned name are joined with a backslash, so an empty FolderPath
        ' gives a name that starts with "\".
        initFilename = String.Format("{0}\{1}", initDirectory, CCommon.GetSafeFileName(initFilename))

        '' 書き出し
        Using dialog As New SaveSettingsFileDialog(Text, initFilename, mFormSettings.FileExt)
            With dialog
                Dim result As DialogResult = .ShowDialog(Me)
                If result = Windows.Forms.DialogResult.OK Then
                    Dim path As String = .FileName
                    Try
                        ' A fresh object is filled from the controls so that writing a file never
                        ' changes mOutputHtml; the file receives what is currently on screen,
                        ' whether or not OK has been pressed.
                        Dim outputHtml As New COutputHtml()
                        DataSave(outputHtml)
                        outputHtml.SaveFile(path)

                        '' 今開いたフォルダを覚える
                        mFormSettings.FolderPath = IO.Path.GetDirectoryName(path)
                        mFormSettings.FileExt = IO.Path.GetExtension(path)
                    Catch ex As Exception
                        Dim message As String = _
                            String.Format("{1}{0}{0}{2}", _
                            ControlChars.NewLine, path, "ファイルを書き込めませんでした。")
                        Windows.Forms.MessageBox.Show( _
                            message, "書込エラー", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    '' 設定データ表示
    Private Sub DataView(ByVal settings As COutputHtml)
        ' Copies every property into its control, with the check boxes set last; the property list
        ' must stay in step with DataSave, or a value will not round-trip.
        With settings
            txtTitle.Text = .Title
            txtPuyoS.Text = .PuyoS
            txtPuyoR.Text = .PuyoR
            txtPuyoG.Text = .PuyoG
            txtPuyoB.Text = .PuyoB
            txtPuyoY.Text = .PuyoY
            txtPuyoP.Text = .PuyoP
            txtPuyoO.Text = .PuyoO
            txtPuyoW.Text = .PuyoW
            txtPuyoT.Text = .PuyoT
            txtPuyoK.Text = .PuyoK
            txtPuyoE.Text = .PuyoE
            txtWallLO.Text = .WallLO
            txtWallRO.Text = .WallRO
            txtWallL.Text = .WallL
            txtWallR.Text = .WallR
            txtWallLB.Text = .WallLB
            txtWallRB.Text = .WallRB
            txtWallB.Text = .WallB
            txtNum0.Text = .Num0
            txtNum1.Text = .Num1
            txtNum2.Text = .Num2
            txtNum3.Text = .Num3
            txtNum4.Text = .Num4
            txtNum5.Text = .Num5
            txtNum6.Text = .Num6
            txtNum7.Text = .Num7
            txtNum8.Text = .Num8
            txtNum9.Text = .Num9
            txtDirU.Text = .DirU
            txtDirR.Text = .DirR
            txtDirD.Text = .DirD
            txtDirL.Text = .DirL
            txtEndWin.Text = .EndWin
            txtEndLose.Text = .EndLose
            txtEndEnd.Text = .EndEnd
            txtImageExt.Text = .ImageExt
            txtImageFront.Text = .ImageFront
            txtImageBack.Text = .ImageBack
            txtFieldFirst.Text = .FieldFirst
            txtFieldLast.Text = .FieldLast
            txtFieldRowFirst.Text = .FieldRowFirst
            txtFieldRowLast.Text = .FieldRowLast
            txtFieldColFirst.Text = .FieldColFirst
            txtFieldColLast.Text = .FieldColLast
            txtOrderFirst.Text = .OrderFirst
            txtOrderLast.Text = .OrderLast
            txtOrderLineFirst.Text = .OrderLineFirst
            txtOrderLineLast.Text = .OrderLineLast
            txtOrderNoFront.Text = .OrderNoFront
            txtOrderNoBack.Text = .OrderNoBack
            txtOrderColorFront.Text = .OrderColorFront
            txtOrderColorBack.Text = .OrderColorBack
            txtOrderPutFront.Text = .OrderPutFront
            txtOrderPutBack.Text = .OrderPutBack
            chkUseField.Checked = .UseField
            chkUseNext.Checked = .UseFieldNext
            chkUseOrder.Checked = .UseOrder
            chkUsePuyoImage.Checked = .UsePuyoImage
            chkUseNoImage.Checked = .UseNoImage
            chkUsePutImage.Checked = .UsePutImage
        End With
    End Sub

    '' 設定データ保存
    Private Function DataSave(ByVal settings As COutputHtml) As Boolean
        ' The mirror of DataView in the same order; text is stored exactly as typed, with no
        ' validation.
        With settings
            .Title = txtTitle.Text
            .PuyoS = txtPuyoS.Text
            .PuyoR = txtPuyoR.Text
            .PuyoG = txtPuyoG.Text
            .PuyoB = txtPuyoB.Text
            .PuyoY = txtPuyoY.Text
            .PuyoP = txtPuyoP.Text
            .PuyoO = txtPuyoO.Text
            .PuyoW = txtPuyoW.Text
            .PuyoT = txtPuyoT.Text
            .PuyoK = txtPuyoK.Text
            .PuyoE = txtPuyoE.Text
            .WallLO = txtWallLO.Text
            .WallRO = txtWallRO.Text
            .WallL = txtWallL.Text
            .WallR = txtWallR.Text
            .WallLB = txtWallLB.Text
            .WallRB = txtWallRB.Text
            .WallB = txtWallB.Text
            .Num0 = txtNum0.Text
            .Num1 = txtNum1.Text
            .Num2 = txtNum2.Text
            .Num3 = txtNum3.Text
            .Num4 = txtNum4.Text
            .Num5 = txtNum5.Text
            .Num6 = txtNum6.Text
            .Num7 = txtNum7.Text
            .Num8 = txtNum8.Text
            .Num9 = txtNum9.Text
            .DirU = txtDirU.Text
            .DirR = txtDirR.Text
            .DirD = txtDirD.Text
            .DirL = txtDirL.Text
            .EndWin = txtEndWin.Text
            .EndLose = txtEndLose.Text
            .EndEnd = txtEndEnd.Text
            .ImageExt = txtImageExt.Text
            .ImageFront = txtImageFront.Text
            .ImageBack = txtImageBack.Text
            .FieldFirst = txtFieldFirst.Text
            .FieldLast = txtFieldLast.Text
            .FieldRowFirst = txtFieldRowFirst.Text
            .FieldRowLast = txtFieldRowLast.Text
            .FieldColFirst = txtFieldColFirst.Text
            .FieldColLast = txtFieldColLast.Text
            .OrderFirst = txtOrderFirst.Text
            .OrderLast = txtOrderLast.Text
            .OrderLineFirst = txtOrderLineFirst.Text
            .OrderLineLast = txtOrderLineLast.Text
            .OrderNoFront = txtOrderNoFront.Text
            .OrderNoBack = txtOrderNoBack.Text
            .OrderColorFront = txtOrderColorFront.Text
            .OrderColorBack = txtOrderColorBack.Text
            .OrderPutFront = txtOrderPutFront.Text
            .OrderPutBack = txtOrderPutBack.Text
            .UseField = chkUseField.Checked
            .UseFieldNext = chkUseNext.Checked
            .UseOrder = chkUseOrder.Checked
            .UsePuyoImage = chkUsePuyoImage.Checked
            .UseNoImage = chkUseNoImage.Checked
            .UsePutImage = chkUsePutImage.Checked
        End With

        ' No path returns False, so callers that test the result always see success.
        Return True '' 保存出来ているなら真

    End Function
    ''' <summary>
    ''' Turns the field-location boxes on or off, then refreshes the puyo, wall and image groups,
    ''' because each of those also depends on chkUseField.
    ''' </summary>
    Private Sub chkUseField_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseField.CheckedChanged
        '' ぷよ図場所
        Dim backColor As Color = GetBackColor(chkUseField.Checked)
        txtFieldFirst.BackColor = backColor
        txtFieldLast.BackColor = backColor
        txtFieldRowFirst.BackColor = backColor
        txtFieldRowLast.BackColor = backColor
        txtFieldColFirst.BackColor = backColor
        txtFieldColLast.BackColor = backColor

        '' ぷよ色
        ChangePuyoBackColor()

        '' 壁マス色
        ChangeWallBackColor()

        '' 画像色
        ChangeImageBackColor()
    End Sub

    Private Sub chkUseNext_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseNext.CheckedChanged
    End Sub
    ''' <summary>
    ''' Turns the order-location boxes on or off, then refreshes every group whose rule also tests
    ''' chkUseOrder.
    ''' </summary>
    Private Sub chkUseOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseOrder.CheckedChanged
        '' ぷよ譜場所
        Dim backColor As Color = GetBackColor(chkUseOrder.Checked)
        txtOrderFirst.BackColor = backColor
        txtOrderLast.BackColor = backColor
        txtOrderLineFirst.BackColor = backColor
        txtOrderLineLast.BackColor = backColor
        txtOrderNoFront.BackColor = backColor
        txtOrderNoBack.BackColor = backColor
        txtOrderColorFront.BackColor = backColor
        txtOrderColorBack.BackColor = backColor
        txtOrderPutFront.BackColor = backColor
        txtOrderPutBack.BackColor = backColor

        '' ぷよ色
        '' （ぷよ譜使用の時も変化します）
        ChangePuyoBackColor()

        '' 番号色
        '' （ぷよ譜使用の時も変化します）
        ChangeNoBackColor()

        '' 方向色
        '' （ぷよ譜使用の時も変化します）
        ChangePutBackColor()

        '' 画像色
        ChangeImageBackColor()
    End Sub
    ''' <summary>
    ''' Only the image group's rule reads chkUsePuyoImage.
    ''' </summary>
    Private Sub chkUsePuyoImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsePuyoImage.CheckedChanged
        '' 画像色
        ChangeImageBackColor()
    End Sub

    ''' <summary>
    ''' Both the number group and the image group test chkUseNoImage.
    ''' </summary>
    Private Sub chkUseNoImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseNoImage.CheckedChanged
        '' 番号画像適用
        ChangeNoBackColor()

        '' 画像色
        ChangeImageBackColor()
    End Sub
    ''' <summary>
    ''' The number, direction and image groups all test chkUsePutImage.
    ''' </summary>
    Private Sub chkUsePutImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsePutImage.CheckedChanged
        '' 番号画像適用
        ChangeNoBackColor()

        '' 方向色
        ChangePutBackColor()

        '' 画像色
        ChangeImageBackColor()
    End Sub

    ''' <summary>
    ''' The coloured puyo boxes S through O are used when the field or the order option is on; W, T,
    ''' K and E are handled by ChangeWallBackColor instead.
    ''' </summary>
    Private Sub ChangePuyoBackColor()
        '' 有効判定
        Dim puyoBackColor As Color = _
            GetBackColor(chkUseField.Checked OrElse _
                         chkUseOrder.Checked)

        '' ぷよ色
        txtPuyoS.BackColor = puyoBackColor
        txtPuyoR.BackColor = puyoBackColor
        txtPuyoG.BackColor = puyoBackColor
        txtPuyoB.BackColor = puyoBackColor
        txtPuyoY.BackColor = puyoBackColor
        txtPuyoP.BackColor = puyoBackColor
        txtPuyoO.BackColor = puyoBackColor
    End Sub

    ''' <summary>
    ''' Puyo W, T, K and E share the wall boxes' rule, which depends on the field option alone.
    ''' </summary>
    Private Sub ChangeWallBackColor()
        '' 有効判定
        Dim backColor As Color = GetBackColor(chkUseField.Checked)

        txtPuyoW.BackColor = backColor
        txtPuyoT.BackColor = backColor
        txtPuyoK.BackColor = backColor
        txtPuyoE.BackColor = backColor
        txtWallLO.BackColor = backColor
        txtWallRO.BackColor = backColor
        txtWallL.BackColor = backColor
        txtWallR.BackColor = backColor
        txtWallLB.BackColor = backColor
        txtWallRB.BackColor = backColor
        txtWallB.BackColor = backColor
    End Sub

    ''' <summary>
    ''' Number boxes are enabled only when the order option is on and at least one of the
    ''' number-image or put-image options is on; for example, order on, number image off and put
    ''' image on gives the enabled colour.
    ''' </summary>
    Private Sub ChangeNoBackColor()
        '' 有効判定
        Dim noBackColor As Color = _
            GetBackColor(chkUseOrder.Checked AndAlso _
                        (chkUseNoImage.Checked OrElse _
                         chkUsePutImage.Checked))

        '' 番号色
        txtNum0.BackColor = noBackColor
        txtNum1.BackColor = noBackColor
        txtNum2.BackColor = noBackColor
        txtNum3.BackColor = noBackColor
        txtNum4.BackColor = noBackColor
        txtNum5.BackColor = noBackColor
        txtNum6.BackColor = noBackColor
        txtNum7.BackColor = noBackColor
        txtNum8.BackColor = noBackColor
        txtNum9.BackColor = noBackColor
    End Sub

    ''' <summary>
    ''' Direction boxes need both the order and put-image options, while the end-of-game boxes below
    ''' depend on the order option alone.
    ''' </summary>
    Private Sub ChangePutBackColor()
        '' 有効判定
        Dim putBackColor As Color = _
            GetBackColor(chkUseOrder.Checked AndAlso _
                         chkUsePutImage.Checked)

        '' 方向色
        txtDirU.BackColor = putBackColor
        txtDirR.BackColor = putBackColor
        txtDirD.BackColor = putBackColor
        txtDirL.BackColor = putBackColor


        '' 有効判定
        Dim backColor As Color = GetBackColor(chkUseOrder.Checked)

        '' 勝負後
        txtEndWin.BackColor = backColor
        txtEndLose.BackColor = backColor
        txtEndEnd.BackColor = backColor
    End Sub

    ''' <summary>
    ''' The image boxes are enabled when the field option is on together with the puyo-image option,
    ''' or when the order option is on together with any of the three image options; for example,
    ''' field off, order on and only put image on gives True.
    ''' </summary>
    Private Sub ChangeImageBackColor()
        '' 有効判定
        Dim enabled As Boolean
        If chkUseField.Checked AndAlso _
            chkUsePuyoImage.Checked Then
            enabled = True
        ElseIf chkUseOrder.Checked AndAlso _
            (chkUsePuyoImage.Checked OrElse _
             chkUseNoImage.Checked OrElse _
             chkUsePutImage.Checked) Then
            enabled = True
        Else
            enabled = False
        End If

        Dim imageBackColor As Color = GetBackColor(enabled)

        '' 画像
        txtImageExt.BackColor = imageBackColor
        txtImageFront.BackColor = imageBackColor
        txtImageBack.BackColor = imageBackColor
    End Sub

    ''' <summary>
    ''' The colour only signals relevance: the boxes stay editable, and DataSave stores every value
    ''' whatever its colour.
    ''' </summary>
    Private Function GetBackColor(ByVal enabled As Boolean) As Color
        If enabled Then
            Return GetEnableBackColor()
        Else
            Return GetDisableBackColor()
        End If
    End Function

    Private Function GetEnableBackColor() As Color
        Return SystemColors.Window
    End Function

    Private Function GetDisableBackColor() As Color
        Return SystemColors.Control
    End Function

    ''' <summary>
    ''' フォームの位置と大きさを復元します。
    ''' </summary>
    Private Sub LoadFormSetting()
        ' A stored position is applied only when both Left and Top are positive, so 0 or a
        ' negative coordinate keeps the designer's default location; the same positive test
        ' applies to Width and Heigt.
        With mFormSettings

            '' フォーム位置復元
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If

            '' フォーム大きさ復元
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub

    ''' <summary>
    ''' 現在のフォームの位置と大きさを保存します。
    ''' </summary>
    Private Sub SaveFormSetting()
        ' Only a normal-state window is saved, so closing while minimized or maximized keeps the
        ' last normal bounds.
        With mFormSettings
            '' 通常時のフォームの位置と大きさを保存
            If Me.WindowState = FormWindowState.Normal Then
                .Location = Me.Location
                .Size = Me.Size
            End If
        End With
    End Sub
End Class
