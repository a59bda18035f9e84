' Moves key bindings between a CKeyConfig object and this form's text boxes, one text box per
' binding, grouped by mode: mode switching, edit, simulation, view and nazo. DataView copies each
' binding's Text into its box, and DataSave copies every box back into the same member of a given
' CKeyConfig. The two are mirror images, so a binding added to one must be added to the other with
' the same pairing. The reset button asks for confirmation and then refills the boxes from
' CKeyConfig.DefaultKeyConfig. LoadFormSetting and SaveFormSetting restore and record the window's
' position and size through the shared mFormSettings object.
Partial Public Class frmKeyConfig : Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets the displayed bindings to the defaults after asking the user. Only the text boxes
    ''' change here, so the reset does not reach any CKeyConfig until DataSave is run on the form's
    ''' values.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Dim r As DialogResult
        ' The prompt asks whether to return the key settings to their defaults, and the caption
        ' reuses the form's title. OK and Cancel are the only buttons offered.
        r = MessageBox.Show("キー設定を既定値に戻しますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ' Any result other than OK, including closing the box, leaves every text box untouched.
        If r <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' DataView only reads from the object it is given, so passing DefaultKeyConfig fills the
        ' boxes without changing the default object in this method.
        Call DataView(CKeyConfig.DefaultKeyConfig)
    End Sub


    ''' <summary>
    ''' Fills every binding text box from keyConfig, one group at a time, with no validation or
    ''' conversion. Each box receives the binding's Text as it stands. A Nothing argument fails at
    ''' the first member access. The result is always True, so callers cannot use it to detect a
    ''' problem.
    ''' </summary>
    Private Function DataView(ByVal keyConfig As CKeyConfig) As Boolean
        With keyConfig

            ' The four keys that switch between edit, simulation, view and nazo modes.
            With .ModeChange
                txtModeEdit.Text = .ModeEdit.Text
                txtModeSimu.Text = .ModeSimu.Text
                txtModeView.Text = .ModeView.Text
                txtModeNazo.Text = .ModeNazo.Text
            End With

            With .EditPlay
                txtEMoveFirst.Text = .MoveFirst.Text
                txtEMovePrevious.Text = .MovePrevious.Text
                txtEMoveNext.Text = .MoveNext.Text
                txtEMoveLast.Text = .MoveLast.Text
            End With

            ' The box name is shortened here: txtEChangeFO pairs with ChangeFieldOrder. DataSave
            ' must use the same pairing.
            With .EditAction
                txtEChangeFO.Text = .ChangeFieldOrder.Text
                txtEClearField.Text = .ClearField.Text
                txtEClearOrder.Text = .ClearOrder.Text
                txtEClearOperation.Text = .ClearOperation.Text
                txtEChangeOrderCount.Text = .ChangeOrderCount.Text
                txtERandomOrder.Text = .RandomOrder.Text
            End With

            ' Edit-mode selection keys. The direction boxes are named Up/Right/Down/Left while the
            ' members are DirU/DirR/DirD/DirL, so the order U, R, D, L must be kept when mapping.
            With .EditSelect
                txtESelectS.Text = .PuyoS.Text
                txtESelectR.Text = .PuyoR.Text
                txtESelectG.Text = .PuyoG.Text
                txtESelectB.Text = .PuyoB.Text
                txtESelectY.Text = .PuyoY.Text
                txtESelectP.Text = .PuyoP.Text
                txtESelectO.Text = .PuyoO.Text
                txtESelectW.Text = .PuyoW.Text
                txtESelectT.Text = .PuyoT.Text
                txtESelectK.Text = .PuyoK.Text
                txtESelect0.Text = .Num0.Text
                txtESelect1.Text = .Num1.Text
                txtESelect2.Text = .Num2.Text
                txtESelect3.Text = .Num3.Text
                txtESelect4.Text = .Num4.Text
                txtESelect5.Text = .Num5.Text
                txtESelect6.Text = .Num6.Text
                txtESelectUp.Text = .DirU.Text
                txtESelectRight.Text = .DirR.Text
                txtESelectDown.Text = .DirD.Text
                txtESelectLeft.Text = .DirL.Text
                txtESelectEN.Text = .EndN.Text
                txtESelectEW.Text = .EndW.Text
                txtESelectEL.Text = .EndL.Text
                txtESelectEE.Text = .EndE.Text
            End With

            ' Field editing offers ten Puyo keys (S through K) plus PuyoSelect. The order group
            ' below stops at PuyoO and adds Num, Dir and End select keys instead, so the two
            ' groups are not interchangeable.
            With .EditField
                txtEFMoveLeft.Text = .MoveLeft.Text
                txtEFMoveRight.Text = .MoveRight.Text
                txtEFMoveUp.Text = .MoveUp.Text
                txtEFMoveDown.Text = .MoveDown.Text
                txtEFMovePageUp.Text = .MovePageUp.Text
                txtEFMovePageDown.Text = .MovePageDown.Text
                txtEFMoveFirst.Text = .MoveFirst.Text
                txtEFMoveLast.Text = .MoveLast.Text
                txtEFInsert.Text = .Insert.Text
                txtEFDelete.Text = .Delete.Text
                txtEFBack.Text = .Back.Text
                txtEFPuyoS.Text = .PuyoS.Text
                txtEFPuyoR.Text = .PuyoR.Text
                txtEFPuyoG.Text = .PuyoG.Text
                txtEFPuyoB.Text = .PuyoB.Text
                txtEFPuyoY.Text = .PuyoY.Text
                txtEFPuyoP.Text = .PuyoP.Text
                txtEFPuyoO.Text = .PuyoO.Text
                txtEFPuyoW.Text = .PuyoW.Text
                txtEFPuyoT.Text = .PuyoT.Text
                txtEFPuyoK.Text = .PuyoK.Text
                txtEFPuyoSel.Text = .PuyoSelect.Text
            End With

            ' The order-edit group holds the most bindings. Each Num, Dir and End set has its own
            ' Select key, and the End keys are shown in boxes named Flag rather than End.
            With .EditOrder
                txtEOMoveLeft.Text = .MoveLeft.Text
                txtEOMoveRight.Text = .MoveRight.Text
                txtEOMoveUp.Text = .MoveUp.Text
                txtEOMoveDown.Text = .MoveDown.Text
                txtEOMovePageUp.Text = .MovePageUp.Text
                txtEOMovePageDown.Text = .MovePageDown.Text
                txtEOMoveFirst.Text = .MoveFirst.Text
                txtEOMoveLast.Text = .MoveLast.Text
                txtEOInsert.Text = .Insert.Text
                txtEODelete.Text = .Delete.Text
                txtEOBack.Text = .Back.Text
                txtEOPuyoS.Text = .PuyoS.Text
                txtEOPuyoR.Text = .PuyoR.Text
                txtEOPuyoG.Text = .PuyoG.Text
                txtEOPuyoB.Text = .PuyoB.Text
                txtEOPuyoY.Text = .PuyoY.Text
                txtEOPuyoP.Text = .PuyoP.Text
                txtEOPuyoO.Text = .PuyoO.Text
                txtEOPuyoSel.Text = .PuyoSelect.Text
                txtEONum0.Text = .Num0.Text
                txtEONum1.Text = .Num1.Text
                txtEONum2.Text = .Num2.Text
                txtEONum3.Text = .Num3.Text
                txtEONum4.Text = .Num4.Text
                txtEONum5.Text = .Num5.Text
                txtEONum6.Text = .Num6.Text
                txtEONumSel.Text = .NumSelect.Text
                txtEODirU.Text = .DirU.Text
                txtEODirR.Text = .DirR.Text
                txtEODirD.Text = .DirD.Text
                txtEODirL.Text = .DirL.Text
                txtEODirSel.Text = .DirSelect.Text
                txtEOFlagN.Text = .EndN.Text
                txtEOFlagW.Text = .EndW.Text
                txtEOFlagL.Text = .EndL.Text
                txtEOFlagE.Text = .EndE.Text
                txtEOFlagSel.Text = .EndSelect.Text
            End With

            With .SimuPlay
                txtSMoveFirst.Text = .MoveFirst.Text
                txtSMovePrevious.Text = .MovePrevious.Text
                txtSMoveNext.Text = .MoveNext.Text
                txtSMoveLast.Text = .MoveLast.Text
            End With

            ' Simulation actions cover piece operations (move, turn, put) plus order visibility,
            ' random order, clearing operations, Ojyama insert and delete, and SetFirst.
            With .SimuAction
                txtSOperationMoveLeft.Text = .OperationMoveLeft.Text
                txtSOperationMoveRight.Text = .OperationMoveRight.Text
                txtSOperationTurnLeft.Text = .OperationTurnLeft.Text
                txtSOperationTurnRight.Text = .OperationTurnRight.Text
                txtSOperationPut.Text = .OperationPut.Text
                txtSOrderVisible.Text = .OrderVisible.Text
                txtSRandomOrder.Text = .RandomOrder.Text
                txtSClearOperation.Text = .ClearOperation.Text
                txtSOjyamaInsert.Text = .OjyamaInsert.Text
                txtSOjyamaDelete.Text = .OjyamaDelete.Text
                txtSSetFirst.Text = .SetFirst.Text
            End With

            With .ViewPlay
                txtVMoveFirst.Text = .MoveFirst.Text
                txtVMovePrevious.Text = .MovePrevious.Text
                txtVMoveNext.Text = .MoveNext.Text
                txtVMoveLast.Text = .MoveLast.Text
            End With

            ' Ten numbered play keys, then stop, pause, the two speed keys and order visibility.
            ' txtVPlayStop and txtVPlayPause pair with Stop and Pause.
            With .ViewAction
                txtVPlay1.Text = .Play1.Text
                txtVPlay2.Text = .Play2.Text
                txtVPlay3.Text = .Play3.Text
                txtVPlay4.Text = .Play4.Text
                txtVPlay5.Text = .Play5.Text
                txtVPlay6.Text = .Play6.Text
                txtVPlay7.Text = .Play7.Text
                txtVPlay8.Text = .Play8.Text
                txtVPlay9.Text = .Play9.Text
                txtVPlay10.Text = .Play10.Text
                txtVPlayStop.Text = .Stop.Text
                txtVPlayPause.Text = .Pause.Text
                txtVSpeedDown.Text = .SpeedDown.Text
                txtVSpeedUp.Text = .SpeedUp.Text
                txtVOrderVisible.Text = .OrderVisible.Text
            End With

            With .NazoPlay
                txtNMoveFirst.Text = .MoveFirst.Text
                txtNMovePrevious.Text = .MovePrevious.Text
                txtNMoveNext.Text = .MoveNext.Text
                txtNMoveLast.Text = .MoveLast.Text
            End With

            ' Nazo actions are the simulation operation keys plus ClearOperation, without the
            ' order or Ojyama keys.
            With .NazoAction
                txtNOperationMoveLeft.Text = .OperationMoveLeft.Text
                txtNOperationMoveRight.Text = .OperationMoveRight.Text
                txtNOperationTurnLeft.Text = .OperationTurnLeft.Text
                txtNOperationTurnRight.Text = .OperationTurnRight.Text
                txtNOperationPut.Text = .OperationPut.Text
                txtNClearOperation.Text = .ClearOperation.Text
            End With

        End With

        Return True
    End Function

    ''' <summary>
    ''' Writes every text box back into the matching binding of keyConfig, changing that object's
    ''' members in place. It uses the same grouping and pairings as DataView, so a DataView followed
    ''' by DataSave with no edits leaves each Text as it was, provided the bindings accept their own
    ''' Text back. The boxes are not checked here for empty or duplicate keys. The result is always
    ''' True.
    ''' </summary>
    Private Function DataSave(ByVal keyConfig As CKeyConfig) As Boolean
        With keyConfig

            With .ModeChange
                .ModeEdit.Text = txtModeEdit.Text
                .ModeSimu.Text = txtModeSimu.Text
                .ModeView.Text = txtModeView.Text
                .ModeNazo.Text = txtModeNazo.Text
            End With

            With .EditPlay
                .MoveFirst.Text = txtEMoveFirst.Text
                .MovePrevious.Text = txtEMovePrevious.Text
                .MoveNext.Text = txtEMoveNext.Text
                .MoveLast.Text = txtEMoveLast.Text
            End With

            With .EditAction
                .ChangeFieldOrder.Text = txtEChangeFO.Text
                .ClearField.Text = txtEClearField.Text
                .ClearOrder.Text = txtEClearOrder.Text
                .ClearOperation.Text = txtEClearOperation.Text
                .ChangeOrderCount.Text = txtEChangeOrderCount.Text
                .RandomOrder.Text = txtERandomOrder.Text
            End With

            ' Same box-to-member pairing as DataView, so for example txtESelectUp goes to DirU and
            ' txtESelectEN goes to EndN.
            With .EditSelect
                .PuyoS.Text = txtESelectS.Text
                .PuyoR.Text = txtESelectR.Text
                .PuyoG.Text = txtESelectG.Text
                .PuyoB.Text = txtESelectB.Text
                .PuyoY.Text = txtESelectY.Text
                .PuyoP.Text = txtESelectP.Text
                .PuyoO.Text = txtESelectO.Text
                .PuyoW.Text = txtESelectW.Text
                .PuyoT.Text = txtESelectT.Text
                .PuyoK.Text = txtESelectK.Text
                .Num0.Text = txtESelect0.Text
                .Num1.Text = txtESelect1.Text
                .Num2.Text = txtESelect2.Text
                .Num3.Text = txtESelect3.Text
                .Num4.Text = txtESelect4.Text
                .Num5.Text = txtESelect5.Text
                .Num6.Text = txtESelect6.Text
                .DirU.Text = txtESelectUp.Text
                .DirR.Text = txtESelectRight.Text
                .DirD.Text = txtESelectDown.Text
                .DirL.Text = txtESelectLeft.Text
                .EndN.Text = txtESelectEN.Text
                .EndW.Text = txtESelectEW.Text
                .EndL.Text = txtESelectEL.Text
                .EndE.Text = txtESelectEE.Text
            End With

            With .EditField
                .MoveLeft.Text = txtEFMoveLeft.Text
                .MoveRight.Text = txtEFMoveRight.Text
                .MoveUp.Text = txtEFMoveUp.Text
                .MoveDown.Text = txtEFMoveDown.Text
                .MovePageUp.Text = txtEFMovePageUp.Text
                .MovePageDown.Text = txtEFMovePageDown.Text
                .MoveFirst.Text = txtEFMoveFirst.Text
                .MoveLast.Text = txtEFMoveLast.Text
                .Insert.Text = txtEFInsert.Text
                .Delete.Text = txtEFDelete.Text
                .Back.Text = txtEFBack.Text
                .PuyoS.Text = txtEFPuyoS.Text
                .PuyoR.Text = txtEFPuyoR.Text
                .PuyoG.Text = txtEFPuyoG.Text
                .PuyoB.Text = txtEFPuyoB.Text
                .PuyoY.Text = txtEFPuyoY.Text
                .PuyoP.Text = txtEFPuyoP.Text
                .PuyoO.Text = txtEFPuyoO.Text
                .PuyoW.Text = txtEFPuyoW.Text
                .PuyoT.Text = txtEFPuyoT.Text
                .PuyoK.Text = txtEFPuyoK.Text
                .PuyoSelect.Text = txtEFPuyoSel.Text
            End With

            ' The Flag boxes are written back into the End members (txtEOFlagN to EndN, and so
            ' on). This matches the reverse mapping in DataView.
            With .EditOrder
                .MoveLeft.Text = txtEOMoveLeft.Text
                .MoveRight.Text = txtEOMoveRight.Text
                .MoveUp.Text = txtEOMoveUp.Text
                .MoveDown.Text = txtEOMoveDown.Text
                .MovePageUp.Text = txtEOMovePageUp.Text
                .MovePageDown.Text = txtEOMovePageDown.Text
                .MoveFirst.Text = txtEOMoveFirst.Text
                .MoveLast.Text = txtEOMoveLast.Text
                .Insert.Text = txtEOInsert.Text
                .Delete.Text = txtEODelete.Text
                .Back.Text = txtEOBack.Text
                .PuyoS.Text = txtEOPuyoS.Text
                .PuyoR.Text = txtEOPuyoR.Text
                .PuyoG.Text = txtEOPuyoG.Text
                .PuyoB.Text = txtEOPuyoB.Text
                .PuyoY.Text = txtEOPuyoY.Text
                .PuyoP.Text = txtEOPuyoP.Text
                .PuyoO.Text = txtEOPuyoO.Text
                .PuyoSelect.Text = txtEOPuyoSel.Text
                .Num0.Text = txtEONum0.Text
                .Num1.Text = txtEONum1.Text
                .Num2.Text = txtEONum2.Text
                .Num3.Text = txtEONum3.Text
                .Num4.Text = txtEONum4.Text
                .Num5.Text = txtEONum5.Text
                .Num6.Text = txtEONum6.Text
                .NumSelect.Text = txtEONumSel.Text
                .DirU.Text = txtEODirU.Text
                .DirR.Text = txtEODirR.Text
                .DirD.Text = txtEODirD.Text
                .DirL.Text = txtEODirL.Text
                .DirSelect.Text = txtEODirSel.Text
                .EndN.Text = txtEOFlagN.Text
                .EndW.Text = txtEOFlagW.Text
                .EndL.Text = txtEOFlagL.Text
                .EndE.Text = txtEOFlagE.Text
                .EndSelect.Text = txtEOFlagSel.Text
            End With

            With .SimuPlay
                .MoveFirst.Text = txtSMoveFirst.Text
                .MovePrevious.Text = txtSMovePrevious.Text
                .MoveNext.Text = txtSMoveNext.Text
                .MoveLast.Text = txtSMoveLast.Text
            End With

            With .SimuAction
                .OperationMoveLeft.Text = txtSOperationMoveLeft.Text
                .OperationMoveRight.Text = txtSOperationMoveRight.Text
                .OperationTurnLeft.Text = txtSOperationTurnLeft.Text
                .OperationTurnRight.Text = txtSOperationTurnRight.Text
                .OperationPut.Text = txtSOperationPut.Text
                .OrderVisible.Text = txtSOrderVisible.Text
                .RandomOrder.Text = txtSRandomOrder.Text
                .ClearOperation.Text = txtSClearOperation.Text
                .OjyamaInsert.Text = txtSOjyamaInsert.Text
                .OjyamaDelete.Text = txtSOjyamaDelete.Text
                .SetFirst.Text = txtSSetFirst.Text
            End With

            With .ViewPlay
                .MoveFirst.Text = txtVMoveFirst.Text
                .MovePrevious.Text = txtVMovePrevious.Text
                .MoveNext.Text = txtVMoveNext.Text
                .MoveLast.Text = txtVMoveLast.Text
            End With

            ' Play1 to Play10 are assigned one by one. Adding an eleventh play key means adding a
            ' box and a line in both DataView and DataSave.
            With .ViewAction
                .Play1.Text = txtVPlay1.Text
                .Play2.Text = txtVPlay2.Text
                .Play3.Text = txtVPlay3.Text
                .Play4.Text = txtVPlay4.Text
                .Play5.Text = txtVPlay5.Text
                .Play6.Text = txtVPlay6.Text
                .Play7.Text = txtVPlay7.Text
                .Play8.Text = txtVPlay8.Text
                .Play9.Text = txtVPlay9.Text
                .Play10.Text = txtVPlay10.Text
                .Stop.Text = txtVPlayStop.Text
                .Pause.Text = txtVPlayPause.Text
                .SpeedDown.Text = txtVSpeedDown.Text
                .SpeedUp.Text = txtVSpeedUp.Text
                .OrderVisible.Text = txtVOrderVisible.Text
            End With

            With .NazoPlay
                .MoveFirst.Text = txtNMoveFirst.Text
                .MovePrevious.Text = txtNMovePrevious.Text
                .MoveNext.Text = txtNMoveNext.Text
                .MoveLast.Text = txtNMoveLast.Text
            End With

            With .NazoAction
                .OperationMoveLeft.Text = txtNOperationMoveLeft.Text
                .OperationMoveRight.Text = txtNOperationMoveRight.Text
                .OperationTurnLeft.Text = txtNOperationTurnLeft.Text
                .OperationTurnRight.Text = txtNOperationTurnRight.Text
                .OperationPut.Text = txtNOperationPut.Text
                .ClearOperation.Text = txtNClearOperation.Text
            End With

        End With

        Return True
    End Function


    ''' <summary>
    ''' Puts an integer into a NumericUpDown without risking the ArgumentOutOfRangeException that
    ''' setting Value outside Minimum..Maximum raises. For example, with Minimum 0 and Maximum 10, a
    ''' value of 15 gives Min(10,15)=10 and then Max(0,10)=10, while -3 gives Min(10,-3)=-3 and then
    ''' Max(0,-3)=0.
    ''' </summary>
    Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' NumericUpDown の Min～Max の範囲に制限する
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, value))
    End Sub


    ''' <summary>
    ''' Applies the saved window placement from mFormSettings, treating non-positive numbers as "not
    ''' stored". Location and size are checked and applied independently, so a valid size can be
    ''' restored even when the location is skipped.
    ''' </summary>
    Private Sub LoadFormSetting()
        With mFormSettings

            ' Location
            If .Left > 0 AndAlso .Top > 0 Then
                ' The location is used only when Left and Top are both greater than zero. A form
                ' saved exactly at the screen edge (0) or at negative coordinates, such as on a
                ' monitor left of or above the primary one, therefore opens at its default
                ' location instead.
                Me.Location = .Location
            End If

            ' Size
            If .Width > 0 AndAlso .Heigt > 0 Then
                ' Both Width and Heigt must be positive. A zero in either, which is the likely
                ' state before anything has been saved, keeps the designer's size.
                Me.Size = .Size
            End If

        End With
    End Sub
    ''' <summary>
    ''' Records the current window bounds into mFormSettings so LoadFormSetting can restore them
    ''' later.
    ''' </summary>
    Private Sub SaveFormSetting()
        With mFormSettings
            ' Only the Normal state is recorded. When the form is minimized or maximized, the
            ' previously stored location and size stay unchanged, so the bounds of a minimized or
            ' maximized window are never saved and later restored as the normal size.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    ' Location and Size are taken together from the same state, so the stored pair
                    ' always describes one consistent normal window.
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

End Class
