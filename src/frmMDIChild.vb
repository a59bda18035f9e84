' Hosts one puyo record (field, move orders, quest) in an MDI child window and routes every edit,
' simulation, playback and answer-check action to a shared working CSimuData that all child
' controls render. The constructor keeps a baseline and a working copy; Form_Load binds the
' controls to the copy, applies settings and skin, then enters the stored mode. Keys arrive
' through ProcessDialogKey, which tries mode-change bindings first and then the handler for the
' current mode, while button and control events call the same public methods. Nearly every action
' first stops auto-play, changes the working data, then redraws from it, usually through
' ViewMoveFirst or Draw. On close, the working copy is compared with the baseline to decide
' whether to ask about saving.
Option Strict On
Option Explicit On

'*************************************************************************************************
'
'　ＭＤＩ　子フォーム
'　　１つの譜面に対する編集、再生、解答入力などを行う
'
'*************************************************************************************************

Public Class frmMDIChild

    'ファイルパス
    Private mFilePath As String = ""

    '設定
    Private WithEvents mConfig As CConfig

    'スキン画像（再設定検出用）
    Private mBitmap As Bitmap

    'ベースとするシミュレーションデータ
    Private mBaseData As PuyoSet.CSimuData

    'シミュレーションデータ
    Private mSimuData As PuyoSet.CSimuData

    'オートプレイ速度（０＝停止中）
    Private mAutoPlayNo As Integer = 0

    ''' <summary>
    ''' Timer interval in milliseconds from the last ViewAutoPlayStart; a value above zero is what
    ''' lets ViewAutoPlayPause resume after a pause, and ViewAutoPlayStop resets it to zero so a
    ''' stopped playback cannot be resumed.
    ''' </summary>
    Private mAutoPlayInterval As Integer = 0

    'ぷよ譜表示状態
    Private mOrderVisible As Boolean = True

    ''' <summary>
    ''' The skin bitmap reference is kept so mConfig_ConfigChanged can detect a new skin by
    ''' reference comparison, and the working data is a Copy of the baseline so edits never touch
    ''' mBaseData until the parent replaces it.
    ''' </summary>
    Public Sub New(ByVal config As CConfig, ByVal baseData As CSimuData)
        '	この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '	InitializeComponent() 呼び出しの後で初期化処理を追加します。

        '設定
        Me.mConfig = config
        ' Stored before Form_Load runs, which later applies it to the child controls through
        ' SetBitmap.
        Me.mBitmap = Me.mConfig.Skin.ImageBitmap

        '通常モードに設定する
        If baseData Is Nothing Then
            ' A null baseline becomes an empty record, so both mBaseData and mSimuData are
            ' non-null from here on and later code never checks them.
            baseData = New CSimuData
        End If
        Me.mBaseData = baseData
        ' FormClosing and ReturnSimuData rely on this split: Equal against mBaseData detects
        ' unsaved changes, and Copy from mBaseData restores the saved state.
        Me.mSimuData = baseData.Copy()
    End Sub

    Public Property FilePath() As String
        Get
            ' Only stored here; the form reads nothing from it in this class.
            Return Me.mFilePath
        End Get
        Set(value As String)
            Me.mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing this changes what FormClosing treats as the saved state and what ReturnSimuData
    ''' restores; the working copy itself is not touched.
    ''' </summary>
    Public Property BaseData() As CSimuData
        Get
            Return Me.mBaseData
        End Get
        Set(ByVal value As CSimuData)
            ' Same null rule as the constructor, so mBaseData.Copy and the Equal comparison on
            ' close never see Nothing.
            If value Is Nothing Then
                value = New CSimuData
            End If
            Me.mBaseData = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live working object, not a copy; after ReturnSimuData this is a different
    ''' instance, so callers should not hold on to an old reference.
    ''' </summary>
    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return Me.mSimuData
        End Get
    End Property

    ''' <summary>
    ''' Delegates to the mode selector control instead of mSimuData.Mode; setting it raises
    ''' ucMode.ModeChanged, which goes through ChangeMode and updates the working data as well.
    ''' </summary>
    Public Property Mode() As CSimuData.EMode
        Get
            Return Me.ucMode.Mode
        End Get
        Set(ByVal value As CSimuData.EMode)
            Me.ucMode.Mode = value
        End Set
    End Property

    '編集時にキー操作を使用するかどうか
    Public ReadOnly Property UseKey() As Boolean
        Get
            ' Read from this form's own CConfig, while Form_Load takes its key and mouse flags
            ' from App.Config.
            Return Me.mConfig.Edit.UseKey
        End Get
    End Property

    ''' <summary>
    ''' Reports the remembered preference, which is only applied to the order controls in Simu and
    ''' View modes (see ChangeOrderVisible).
    ''' </summary>
    Public ReadOnly Property OrderVisible() As Boolean
        Get
            Return Me.mOrderVisible
        End Get
    End Property

    ''' <summary>
    ''' Order matters: SetSimuData must bind the controls and set KeyEditField/KeyEditOrder before
    ''' SetConfig checks those two flags, and ChangeMode comes last because it ends by redrawing
    ''' everything through ViewMoveFirst.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        'シミュレーションデータに設定する
        Me.SetSimuData(Me.mSimuData)

        '環境設定に設定する
        Me.SetConfig(Me.mConfig)

        'スキン画像
        Me.SetBitmap(Me.mBitmap)

        'モード設定
        Me.ChangeMode(Me.mSimuData.Mode)

        ' These flags come from the global App.Config and overwrite the ones SetConfig just copied
        ' from mConfig, so the global settings win at load time.
        With App.Config
            'キー・マウス操作を行うか
            Me.ucField.KeyFlag = .Edit.UseKey
            ' Mouse input for the field follows the same global edit setting as the key flag
            ' above.
            Me.ucField.MouseFlag = .Edit.UseMouse
            ' The move-order list gets the same key and mouse flags as the field, so both editors
            ' react to input in the same way.
            Me.ucOrder.KeyFlag = .Edit.UseKey
            ' Mouse flag for the order list, also taken from the global configuration.
            Me.ucOrder.MouseFlag = .Edit.UseMouse

            '簡易表示（ぷよ譜非表示）かどうか
            Me.ChangeOrderVisible(Not .Simu.HiddenOrder)
        End With
    End Sub
    ''' <summary>
    ''' Stopping playback first keeps the timer from advancing the record while a save prompt is
    ''' open; the close proceeds silently when nothing changed, when confirmation is turned off, or
    ''' when the form is not hosted in a frmMDIParent.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles MyBase.FormClosing
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        '設定値
        With Me.mConfig
            '最後に保存した状態から変更があるか
            Dim modified As Boolean = Not Me.mSimuData.Equal(Me.mBaseData)

            '保存確認するか
            If modified AndAlso .Safety.ConfirmSaveMessage Then
                ' The save itself lives on the parent, which is why the prompt is skipped when
                ' there is no parent form.
                Dim parentForm As frmMDIParent = Me.GetMDIParentForm()

                ' Without a frmMDIParent there is nothing to save through, so the form closes
                ' without asking.
                If parentForm IsNot Nothing Then
                    ' The window title is inserted into the question so the user can tell which
                    ' record is meant when several children are open.
                    Dim message As String = String.Format( _
                                            "{0}への変更を保存しますか？" _
                                            , Me.Text)
                    ' Yes is the default button, so pressing Enter saves.
                    Dim r As DialogResult = MessageBox.Show( _
                                            message _
                                            , Me.Text _
                                            , MessageBoxButtons.YesNoCancel _
                                            , MessageBoxIcon.Question _
                                            , MessageBoxDefaultButton.Button1 _
                                            )
                    ' Only Yes-with-failed-save and Cancel keep the form open; No falls through
                    ' and lets the close finish, discarding the working copy.
                    Select Case r
                        ' SaveChildForm returns False on failure, and that result becomes e.Cancel
                        ' so unsaved work is not lost.
                        Case DialogResult.Yes
                            '保存
                            If Not parentForm.SaveChildForm(Me) Then
                                '保存失敗したら閉じるのをキャンセルする
                                e.Cancel = True
                            End If
                        ' Nothing to do: leaving e.Cancel alone lets the form close without
                        ' saving.
                        Case DialogResult.No
                            '保存しない
                        Case DialogResult.Cancel
                            '閉じるのをキャンセルする
                            e.Cancel = True
                    End Select
                End If
            End If
        End With
    End Sub

    '子フォームへの操作（MDIパラメータや他の子フォームから行う）

    'シミュレーションデータに設定する
    Private Sub SetSimuData(ByVal simuData As CSimuData)
        ' Every display control is pointed at the same CSimuData instance, so a later change to
        ' that object shows up in whichever control is redrawn; this must be called again whenever
        ' mSimuData is replaced.
        Me.ucOperation.InitControl(simuData)
        ' The field starts as the keyboard editing target and the order list does not, which is
        ' the state SetConfig restores when both flags agree.
        With Me.ucField
            ' Binds the field control to the working data.
            .InitControl(simuData)
            ' With KeyEditField True, KeyPressEdit routes arrow and puyo keys to the field first.
            .KeyEditField = True
        End With
        ' Both player next panels are bound; SetConfig decides which one is visible.
        Me.ucNext1P.InitControl(simuData)
        ' Second player's next panel is bound to the same data.
        Me.ucNext2P.InitControl(simuData)
        ' Score display reads the same data.
        Me.ucScore.InitControl(simuData)
        ' Notice display bound to the same data.
        Me.ucYokoku.InitControl(simuData)
        ' The list selector used by OrderListPrev/OrderListNext events.
        Me.ucOrderList.InitControl(simuData)
        ' The move-order editor is bound last among the editors and starts as not the keyboard
        ' target.
        With Me.ucOrder
            ' Binds the order editor to the working data.
            .InitControl(simuData)
            ' Order editing by key is off until KeyPressEdit or SetConfig changes it.
            .KeyEditOrder = False
        End With
        ' Quest title and info labels also draw from the working data; ChangeMode shows them only
        ' in Nazo mode.
        Me.lblNazoTitle.InitControl(simuData)
        ' Quest info label bound to the same data.
        Me.lblNazoInfo.InitControl(simuData)
    End Sub

    'キー・マウス操作の設定
    Private Sub SetConfig(ByVal config As CConfig)
        'キー・マウスを操作するか
        With Me.ucField
            ' Key and mouse flags for the field come from this form's CConfig here, and are
            ' reapplied each time the configuration raises ConfigChanged.
            .KeyFlag = config.Edit.UseKey
            ' Mouse flag for the field from the form's own configuration.
            .MouseFlag = config.Edit.UseMouse
        End With

        ' The order editor gets the same flags as the field.
        With Me.ucOrder
            ' Key flag for the order editor.
            .KeyFlag = config.Edit.UseKey
            ' Mouse flag for the order editor.
            .MouseFlag = config.Edit.UseMouse
        End With

        'キー操作、マウス操作の対象が異なる場合の考慮
        If Me.ucField.KeyEditField = Me.ucOrder.KeyEditOrder Then
            ' If both targets are on or both are off, the field is made the key target and the
            ' order is turned off, so exactly one of them receives edit keys.
            Me.ucField.KeyEditField = True
            ' Completes the reset so only the field reacts to edit keys.
            Me.ucOrder.KeyEditOrder = False
        End If

        '表示
        Dim playerNo As Integer = config.Puyo.PlayerNo
        ' PlayerNo selects which next panel is shown: 1 shows the first, 2 the second, and any
        ' other value hides both.
        Me.ucNext1P.Visible = (playerNo = 1)
        ' Second player's panel is visible only when PlayerNo is 2.
        Me.ucNext2P.Visible = (playerNo = 2)
        ' Both panels receive the count even when hidden, so switching PlayerNo later needs no
        ' extra setup.
        Me.ucNext1P.NextCount = config.Puyo.NextCount
        ' Same next count for the second panel.
        Me.ucNext2P.NextCount = config.Puyo.NextCount
    End Sub

    'スキン設定
    Private Sub SetBitmap(ByVal bmp As Bitmap)
        ' A missing skin image leaves the controls with whatever bitmap they already had.
        If bmp Is Nothing Then
            ' Nothing to apply.
            Exit Sub
        End If

        ' The selector, operation, field, next, notice and order controls share one skin bitmap;
        ' the score control and the quest labels are not given one here.
        Me.ucSelect.Bitmap = bmp
        ' Operation control gets the same skin.
        Me.ucOperation.Bitmap = bmp
        ' Field control gets the same skin.
        Me.ucField.Bitmap = bmp
        ' First next panel gets the same skin.
        Me.ucNext1P.Bitmap = bmp
        ' Second next panel gets the same skin.
        Me.ucNext2P.Bitmap = bmp
        ' Notice control gets the same skin.
        Me.ucYokoku.Bitmap = bmp
        ' Order editor gets the same skin.
        Me.ucOrder.Bitmap = bmp
    End Sub

    'ＭＤＩ親フォームを取得する
    Private Function GetMDIParentForm() As frmMDIParent
        ' Both the null check and the type check are needed: a child shown outside a frmMDIParent,
        ' or not yet attached, yields Nothing, and FormClosing and NazoCheckAnswer then skip their
        ' parent calls.
        If Me.ParentForm IsNot Nothing AndAlso TypeOf Me.ParentForm Is frmMDIParent Then
            ' Safe cast after the TypeOf test.
            Return CType(Me.ParentForm, frmMDIParent)
        End If
        ' Callers treat Nothing as no parent to work with.
        Return Nothing
    End Function

    '編集モードの変更
    Public Sub ChangeMode(ByVal mode As CSimuData.EMode)
        ' When the selector shows a different mode, only the selector is changed here; its
        ' ModeChanged event calls ucMode_ModeChanged, which re-enters this method with matching
        ' modes and runs the layout below, so the layout runs once per real change.
        If Me.ucMode.Mode <> mode Then
            'UCMode のイベント拾いにより、すぐ次のこのメソッドの呼び出しが発生
            Me.ucMode.Mode = mode
            ' The re-entrant call has already applied the mode, so the rest must not run twice.
            Exit Sub
        End If

        '表示の設定
        'NOTE: 実際には画面更新などが繰り返し走る
        Select Case mode
            ' Edit shows the palette and edit buttons and hides the live operation piece and all
            ' quest widgets.
            Case CSimuData.EMode.Edit
                ' Window icon for edit mode.
                Me.Icon = My.Resources.icon_edit
                ' Palette used by the EditSelect keys.
                Me.ucSelect.Visible = True
                ' No falling piece while editing.
                Me.ucOperation.Visible = False
                ' Edit playback buttons.
                Me.ucEditButton.Visible = True
                ' Simulation buttons hidden.
                Me.ucSimuButton.Visible = False
                ' View buttons hidden.
                Me.ucViewButton.Visible = False
                ' Quest title hidden outside Nazo.
                Me.lblNazoTitle.Visible = False
                ' Quest info hidden outside Nazo.
                Me.lblNazoInfo.Visible = False
                ' Quest panel with btnQuest hidden outside Nazo.
                Me.pnlNazo.Visible = False
            ' Simu shows the operation piece and the simulation buttons.
            Case CSimuData.EMode.Simu
                ' Window icon for simulation mode.
                Me.Icon = My.Resources.icon_simu
                ' Palette hidden.
                Me.ucSelect.Visible = False
                ' Edit buttons hidden.
                Me.ucEditButton.Visible = False
                ' Move/turn/put buttons.
                Me.ucSimuButton.Visible = True
                ' View buttons hidden.
                Me.ucViewButton.Visible = False
                ' Quest title hidden.
                Me.lblNazoTitle.Visible = False
                ' Quest info hidden.
                Me.lblNazoInfo.Visible = False
                ' Quest panel hidden.
                Me.pnlNazo.Visible = False
                ' Operation piece shown for placing pairs.
                Me.ucOperation.Visible = True
            ' View shows the operation piece with the playback buttons, which also carry the
            ' auto-play controls.
            Case CSimuData.EMode.View
                ' Window icon for view mode.
                Me.Icon = My.Resources.icon_view
                ' Palette hidden.
                Me.ucSelect.Visible = False
                ' Edit buttons hidden.
                Me.ucEditButton.Visible = False
                ' Simulation buttons hidden.
                Me.ucSimuButton.Visible = False
                ' Playback buttons shown.
                Me.ucViewButton.Visible = True
                ' Quest title hidden.
                Me.lblNazoTitle.Visible = False
                ' Quest info hidden.
                Me.lblNazoInfo.Visible = False
                ' Quest panel hidden.
                Me.pnlNazo.Visible = False
                ' Operation piece shown during playback.
                Me.ucOperation.Visible = True
            ' Nazo reuses the simulation buttons and adds the quest title, info and panel.
            Case CSimuData.EMode.Nazo
                ' Window icon for quest mode.
                Me.Icon = My.Resources.icon_nazo
                ' Palette hidden.
                Me.ucSelect.Visible = False
                ' Edit buttons hidden.
                Me.ucEditButton.Visible = False
                ' Same move/turn/put buttons as Simu.
                Me.ucSimuButton.Visible = True
                ' View buttons hidden.
                Me.ucViewButton.Visible = False
                ' Quest title shown.
                Me.lblNazoTitle.Visible = True
                ' Quest info shown.
                Me.lblNazoInfo.Visible = True
                ' Quest panel, including btnQuest, shown.
                Me.pnlNazo.Visible = True
                ' Operation piece shown for answering.
                Me.ucOperation.Visible = True
            Case Else
                ' Any other mode value only changes the icon and keeps the previous layout.
                Me.Icon = My.Resources.icon_etc
        End Select

        'ぷよ譜表示、非表示の再設定
        Me.ChangeOrderVisible(Me.mOrderVisible)

        'シミュレーションデータ
        Me.mSimuData.Mode = mode

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    '編集・フィールドとぷよ譜を切り替える
    Public Sub EditChangeFieldOrder()
        ' Toggling is only meaningful in Edit mode; in other modes the call does nothing.
        Select Case Me.mSimuData.Mode
            ' Only edit mode has a keyboard edit target to switch.
            Case PuyoSet.CSimuData.EMode.Edit
                '編集モード
                Me.ucField.KeyEditField = Not Me.ucField.KeyEditField

                ' Only ucField.KeyEditField is flipped here; both controls are redrawn so each
                ' shows its current edit state.
                Me.ucField.Draw()
                ' Redraw of the order editor after the toggle.
                Me.ucOrder.Draw()
            ' Other modes ignore the request.
            Case Else
                ' Nothing to switch outside edit mode.
                Exit Sub
        End Select
    End Sub

    '編集・フィールドぷよを挿入する
    Public Sub EditFieldInsert()
        With Me.ucField
            ' Inserts the value 0 at the field's selected cell; the key path in KeyPressEdit uses
            ' a different InsertFieldPuyo overload with EPuyo.Hole.
            .InsertFieldPuyo(.SelectedCol, .SelectedRow, 0)
        End With
    End Sub

    '編集・フィールドぷよを消去する
    Public Sub EditFieldDelete()
        With Me.ucField
            ' Removes the puyo at the selected cell through the field control, which owns the
            ' edit.
            .DeleteFieldPuyo(.SelectedCol, .SelectedRow)
        End With
    End Sub

    '編集・ぷよ譜データを挿入する
    Public Sub EditOrderInsert()
        ' Stays 0 in modes other than Edit and Simu, so in those modes the new entry goes to the
        ' top.
        Dim orderIndex As Integer
        ' The order control performs the insert and scrolling.
        With Me.ucOrder
            ' Edit uses the user's row selection, Simu the current play position.
            Select Case Me.mSimuData.Mode
                ' Edit mode uses the highlighted row.
                Case PuyoSet.CSimuData.EMode.Edit
                    '編集モード
                    orderIndex = .SelectedOrderIndex

                ' Simu mode uses the current play position.
                Case PuyoSet.CSimuData.EMode.Simu
                    'シミュレーションモード
                    orderIndex = .OrderIndex
            End Select

            ' A blank COrderData is inserted before the chosen index, and that row is then
            ' scrolled into view.
            .InsertOrderData(orderIndex, New COrderData)
            ' Scrolls the inserted row into view.
            Me.ucOrder.ShowRow(orderIndex)
        End With
    End Sub

    '編集・ぷよ譜データを削除する
    Public Sub EditOrderDelete()
        ' Same index rule as EditOrderInsert, including the default 0 outside Edit and Simu.
        Dim orderIndex As Integer
        ' The order control performs the delete and scrolling.
        With Me.ucOrder
            ' Edit uses the selected row, Simu the play position.
            Select Case Me.mSimuData.Mode
                ' Edit mode uses the highlighted row.
                Case PuyoSet.CSimuData.EMode.Edit
                    '編集モード
                    orderIndex = .SelectedOrderIndex

                ' Simu mode uses the current play position.
                Case PuyoSet.CSimuData.EMode.Simu
                    'シミュレーションモード
                    orderIndex = .OrderIndex
            End Select

            ' After deleting, the same index is shown, which now holds the entry that followed the
            ' removed one.
            .DeleteOrderData(orderIndex)
            ' Scrolls to the index of the removed entry.
            Me.ucOrder.ShowRow(orderIndex)
        End With
    End Sub

    'ぷよ譜非表示状態を指定する
    Public Sub ChangeOrderVisible(ByVal orderVisible As Boolean)
        ' The preference is stored even in modes where it is not applied, so it takes effect on
        ' the next switch to Simu or View through ChangeMode.
        Me.mOrderVisible = orderVisible

        ' The effective visibility for this mode.
        Dim visible As Boolean
        ' Uses the selector's mode, which ChangeMode has already updated before calling here.
        Select Case Me.ucMode.Mode
            ' Only Simu and View honour the hidden setting; Edit and Nazo always show the order
            ' list.
            Case CSimuData.EMode.Simu, CSimuData.EMode.View
                ' Follows the stored preference in these modes.
                visible = Me.mOrderVisible
            ' Other modes force the list visible.
            Case Else
                ' Forced visible in the remaining modes.
                visible = True
        End Select

        ' Both the list selector and the order editor hide and show together.
        Me.ucOrderList.Visible = visible
        ' Order editor follows the same visibility.
        Me.ucOrder.Visible = visible
    End Sub

    '編集・ぷよ図のクリア
    Public Sub EditClearField(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Callers pass False to skip the question, for example when the action was already
        ' confirmed elsewhere.
        If showMessage Then
            ' Confirmation text for clearing the field.
            Dim message As String = "ぷよ図をクリアしますか？"
            ' Cancel is the default button, so pressing Enter does not clear by accident.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK, including closing the box, abandons the clear.
            If r <> DialogResult.OK Then
                ' Nothing has been changed yet at this point.
                Exit Sub
            End If
        End If

        'フィールドデータのクリア
        Me.mSimuData.ClearField()

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    '編集・ぷよ譜のクリア
    Public Sub EditClearOrder(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Same confirm-then-act pattern as EditClearField, but ClearOrder empties the move list
        ' instead of the field.
        If showMessage Then
            ' Confirmation text for clearing the order.
            Dim message As String = "ぷよ譜をクリアしますか？"
            ' Cancel is the default button.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK abandons the clear.
            If r <> DialogResult.OK Then
                ' Nothing changed yet.
                Exit Sub
            End If
        End If

        'ぷよ譜データのクリア
        Me.mSimuData.ClearOrder()

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    '編集・ぷよ譜の追加
    Public Sub EditOrderListAdd(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Confirmation is optional, as in the other clear and add actions.
        If showMessage Then
            ' Confirmation text for adding a new order list.
            Dim message As String = "新しいぷよ譜を追加しますか？"
            ' Cancel is the default button.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK abandons the add.
            If r <> DialogResult.OK Then
                ' Nothing changed yet.
                Exit Sub
            End If
        End If

        'ぷよ譜の追加
        Me.mSimuData.OrderListIndex = Me.mSimuData.AddOrder()

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    '編集・ぷよ譜の削除
    Public Sub EditOrderListRemove(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Confirmation before removing the current order list.
        If showMessage Then
            ' Confirmation text for removing the current order list.
            Dim message As String = "現在のぷよ譜を削除しますか？"
            ' Cancel is the default button.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK abandons the removal.
            If r <> DialogResult.OK Then
                ' Nothing changed yet.
                Exit Sub
            End If
        End If

        'ぷよ譜の削除
        If Me.mSimuData.RemoveOrder() Then
            ' Redraws only when RemoveOrder returns True; otherwise the record is left unchanged
            ' and so is the display.
            Me.ViewMoveFirst()
        End If
    End Sub

    'シミュレーション・操作・左
    Public Sub SimuMoveLeft()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        ' Each Operation* call returns False when the piece could not move, and then nothing is
        ' redrawn.
        If Not Me.mSimuData.OperationMoveLeft() Then
            '変化がなかったら終了
            Exit Sub
        End If

        'この時点では再描画しない

        With Me.ucOperation
            ' Only the falling piece changes on a shift, so the field and lists are left alone
            ' until SimuPut.
            .Draw()
        End With
    End Sub

    'シミュレーション・操作・右
    Public Sub SimuMoveRight()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        ' Same rule as SimuMoveLeft: no change, no redraw.
        If Not Me.mSimuData.OperationMoveRight() Then
            '変化がなかったら終了
            Exit Sub
        End If

        'この時点では再描画しない

        With Me.ucOperation
            ' Only the operation piece is redrawn.
            .Draw()
        End With
    End Sub

    'シミュレーション・操作・下
    Public Sub SimuPut()
        '再生中なら自動停止する
        Me.ViewAutoPlayStop()

        ' A put that changes nothing leaves the screen as it is.
        If Not Me.mSimuData.OperationPut() Then
            '変化がなかったら終了
            Exit Sub
        End If

        '画面の再描画（ucField.UpdateRensa を含む）
        Me.Draw()
        ' Scrolls the order list to the new position, which OperationPut may have advanced.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    'シミュレーション・操作・左回転
    Public Sub SimuTurnLeft()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        ' Turning uses the same rule as moving: redraw only on change.
        If Not Me.mSimuData.OperationTurnLeft() Then
            '変化がなかったら終了
            Exit Sub
        End If

        'この時点では再描画しない

        With Me.ucOperation
            ' Only the piece is redrawn.
            .Draw()
        End With
    End Sub

    'シミュレーション・操作・右回転
    Public Sub SimuTurnRight()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        ' Same rule for the right turn.
        If Not Me.mSimuData.OperationTurnRight() Then
            '変化がなかったら終了
            Exit Sub
        End If

        'この時点では再描画しない

        With Me.ucOperation
            ' Only the piece is redrawn.
            .Draw()
        End With
    End Sub

    '操作のクリア
    Public Sub SimuClearOperation(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Confirmation is optional, as for the clear actions.
        If showMessage Then
            ' Confirmation text for clearing the operation.
            Dim message As String = "操作をクリアしますか？"
            ' Cancel is the default button.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK abandons the clear.
            If r <> DialogResult.OK Then
                ' Nothing changed yet.
                Exit Sub
            End If
        End If

        '操作データのクリア
        Me.mSimuData.ClearOperation()

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    '組数の変更
    Public Sub EditChangeOrderCount()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '組数指定
        Using frmOrderCount As New frmEditOrderCount(Me.mSimuData.Order.Count)
            ' The dialog is seeded with the current count; a Cancel leaves the order untouched.
            Dim r As DialogResult = frmOrderCount.ShowDialog(Me)
            ' Only OK changes the count.
            If r = DialogResult.OK Then
                ' Works on the live order object, so additions and removals apply directly to the
                ' working data.
                Dim order As COrder = Me.mSimuData.Order
                '組数の更新
                Dim newCount As Integer = Math.Max(0, frmOrderCount.OrderCount)
                ' The branch depends on whether the order grows or shrinks.
                Select Case newCount
                    ' Growing case.
                    Case Is > order.Count
                        '─増やす
                        While newCount > order.Count
                            ' New entries are blank COrderData appended at the end.
                            order.Add(New COrderData())
                        End While

                        ' Called after the size change in both branches.
                        order.CountFix()

                        '編集データに従った再描画
                        'NOTE: これにより order.OrderIndex>=Count となることがある
                        Me.ViewMoveFirst()
                    ' Shrinking case.
                    Case Is < order.Count
                        '─減らす
                        While newCount < order.Count
                            ' Entries are removed from the end, so the earlier moves are kept.
                            order.RemoveAt(order.Count - 1)
                        End While

                        ' Same follow-up as in the growing branch.
                        order.CountFix()

                        '編集データに従った再描画
                        Me.ViewMoveFirst()
                End Select
            End If
        End Using
    End Sub

    'ランダムなぷよ譜を作る
    Public Sub SimuMakeRandomOrder()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        'ぷよパターン指定
        Using frmRandomOrder As New frmSimuRandomOrder(Me.mSimuData.Order)
            ' The dialog receives the live Order object; on OK the display is rebuilt from the
            ' first move, on Cancel nothing is redrawn.
            Dim r As DialogResult = frmRandomOrder.ShowDialog(Me)
            ' Only OK leads to a redraw.
            If r = DialogResult.OK Then
                '編集データに従った再描画
                Me.ViewMoveFirst()
            End If
        End Using
    End Sub

    'おじゃまぷよを降らす
    Public Sub SimuOjyamaInsert()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' The dialog supplies a ready-made COrderData for the garbage drop.
        Using frmOjyamaFall As New frmSimuOjyamaFall()
            ' Only OK inserts anything.
            Dim r As DialogResult = frmOjyamaFall.ShowDialog(Me)
            ' Cancel leaves the order as it was.
            If r = DialogResult.OK Then
                ' The entry to insert, taken from the dialog.
                Dim orderData As COrderData = frmOjyamaFall.OrderData
                ' Where the new entry goes.
                Dim orderIndex As Integer
                ' Index rules are applied against the working data.
                With Me.mSimuData
                    '─添え字設定
                    If Not .OperationLock Then
                        ' Unlocked: insert at the current position, ahead of the move about to be
                        ' played.
                        orderIndex = .OrderIndex
                    Else
                        ' Locked: insert after the current move; for example, with OrderIndex 2
                        ' the drop goes to index 3.
                        orderIndex = .OrderIndex + 1
                    End If

                    ' OrderIndex can be negative, and inserting there would be out of range.
                    If orderIndex < 0 Then
                        ' Clamp to the first slot.
                        orderIndex = 0
                    End If

                    '─追加
                    If (.Order.Count > 0) AndAlso (orderIndex < .Order.Count) Then
                        ' Inserting inside the list shifts later moves down by one.
                        .InsertOrderData(orderIndex, orderData)
                    Else
                        ' An empty list or an index at or past the end appends instead; for
                        ' example, with 3 entries and index 3 the drop becomes entry 3 of 4.
                        .Order.Add(orderData)
                        ' Index of the appended entry, used for scrolling.
                        orderIndex = .Order.Count - 1
                    End If
                End With

                '─再描画
                Me.Draw()
                ' Scrolls to the inserted drop.
                Me.ucOrder.ShowRow(orderIndex)
            End If
        End Using
    End Sub

    'おじゃまぷよを削除
    Public Sub SimuOjyamaDelete()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Works on the entry at the current play position.
        With Me.mSimuData
            ' Current play position.
            Dim orderIndex As Integer = .OrderIndex
            '有効なおじゃまぷよの設置なら
            If (0 <= orderIndex) AndAlso (orderIndex < .Order.Count) Then
                ' The entry at the current position.
                Dim orderData As COrderData = .Order(orderIndex)
                ' Only an entry whose first puyo is a garbage marker is deleted; a normal move at
                ' this index is left alone.
                If orderData.Puyo1 = ENext.Ojyama Then
                    '─削除
                    .DeleteOrderData(orderIndex)
                    '─再描画
                    Me.Draw()
                    ' Keeps the shown row in range after the list shrank: deleting index 3 of 4
                    ' shows row 2; if the list becomes empty, -1 is passed.
                    Me.ucOrder.ShowRow(Math.Min(orderIndex, .Order.Count - 1))
                End If
            End If
        End With
    End Sub

    '初期位置の設定
    Public Sub SimuSetFirst()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Always confirms, unlike the methods that take a showMessage flag.
        If MessageBox.Show("現在のぷよ譜の位置を初期位置に設定しますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) <> DialogResult.OK Then
            ' Cancelled: nothing is changed.
            Exit Sub
        End If

        ' All steps operate on the working data.
        With Me.mSimuData
            ' Position captured before the deletions.
            Dim currentIndex As Integer
            ' Loop counter.
            Dim i As Integer

            '指定場所の設定
            'NOTE: 内部で型チェック、Draw() などを行う（イベント発生）
            .Move(.OrderIndex)

            '現在の局面を初期局面に設定
            .StartField = .Field.Copy()

            'OrderIndex未満の手を削除する
            currentIndex = .OrderIndex
            ' currentIndex is fixed before the loop so it runs exactly that many times; always
            ' deleting index 0 drops the moves already played, so with OrderIndex 3 three
            ' deletions make the old entry 3 the new first move.
            For i = 0 To currentIndex - 1
                ' Each call removes the current first entry.
                .DeleteOrderData(0)
            Next i
        End With '.mSimuData

        '再描画
        Me.ViewMoveFirst()
    End Sub

    '再生・←←
    Public Sub ViewMoveFirst()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '移動
        Me.mSimuData.MoveFirst()

        '再描画
        Me.Draw()
        ' After rewinding, the order list scrolls to the start position.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    '再生・←
    Public Sub ViewMovePrevious()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '移動
        Me.mSimuData.MovePrevious()

        '再描画
        Me.Draw()
        ' Keeps the order list scrolled to the position that MovePrevious set.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    '再生・→
    Public Sub ViewMoveNext()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '移動
        Me.mSimuData.MoveNext()

        '再描画
        Me.Draw()
        ' Keeps the order list scrolled to the position that MoveNext set.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    '再生・→→
    Public Sub ViewMoveLast()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '移動
        Me.mSimuData.MoveLast()

        '再描画
        Me.Draw()
        ' Keeps the order list scrolled to the position that MoveLast set.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    '再生・指定位置へ
    Public Overloads Sub ViewMove(ByVal orderIndex As Integer)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        '移動
        Me.mSimuData.Move(orderIndex)

        '再描画
        Me.Draw()
        ' Shows the row that Move actually settled on, which is read back from OrderIndex rather
        ' than the requested index.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    '再生・オートプレイ開始処理
    Public Sub ViewAutoPlayStart(ByVal autoPlayNo As Integer)
        ' Stored before the check so a value of 0 or less is recorded as stopped.
        Me.mAutoPlayNo = autoPlayNo
        ' Values of 1 and above start or restart the timer; 0 or less stops it.
        If autoPlayNo > 0 Then
            ' The configured speed is clamped to 1..5000 so the division below can neither divide
            ' by zero nor go extreme.
            Dim playbackSpeed As Integer = Math.Min(5000, Math.Max(1, Me.mConfig.View.PlaybackSpeed))
            ' Interval in milliseconds = 50000 \ speed \ multiplier, at least 1; for example,
            ' speed 100 at multiplier 2 gives 50000\100 = 500, then 500\2 = 250 ms, and speed 5000
            ' at multiplier 10 gives 10\10 = 1 ms.
            Me.mAutoPlayInterval = Math.Max(1, 50000 \ playbackSpeed \ autoPlayNo)
            ' Applies the new interval.
            Me.timAutoPlay.Interval = Me.mAutoPlayInterval
            ' Starts the timer; each tick advances one move.
            Me.timAutoPlay.Enabled = True
        Else
            ' Clearing the interval stops ViewAutoPlayPause from resuming.
            Me.mAutoPlayInterval = 0
            ' Stops the timer.
            Me.timAutoPlay.Enabled = False
        End If
    End Sub

    '再生・オートプレイ停止処理
    Public Sub ViewAutoPlayStop()
        ' Every move, edit and dialog action calls this first, so any manual action ends
        ' auto-play; the timer tick itself calls MoveNext directly so that playback does not stop
        ' itself.
        Me.timAutoPlay.Enabled = False
        ' Marks playback as stopped for the speed up/down logic.
        Me.mAutoPlayNo = 0
        ' A zero interval means ViewAutoPlayPause will not resume.
        Me.mAutoPlayInterval = 0
    End Sub

    '再生・オートプレイ一時停止
    Public Sub ViewAutoPlayPause()
        ' Pausing only disables the timer and keeps the multiplier and interval, so the next call
        ' resumes at the same speed; after a stop, the interval is 0 and the call does nothing.
        If Me.timAutoPlay.Enabled Then
            '一時停止
            Me.timAutoPlay.Enabled = False
        ElseIf Me.mAutoPlayInterval > 0 Then
            '一時停止解除
            Me.timAutoPlay.Enabled = True
        End If
    End Sub

    '再生・オートプレイ速度（を下げる←）
    Public Sub ViewAutoPlaySpeedDown()
        ' While stopped, speed-down steps back one move; while playing, it lowers the multiplier
        ' by one, and from 1 it passes 0 to ViewAutoPlayStart, which stops playback.
        If Me.mAutoPlayNo <= 0 Then
            ' Stopped: acts as a single step back.
            Me.ViewMovePrevious()
        Else
            ' Playing: restart one step slower.
            Me.ViewAutoPlayStart(Me.mAutoPlayNo - 1)
        End If
    End Sub

    '再生・オートプレイ速度（を上げる→）
    Public Sub ViewAutoPlaySpeedUp()
        ' The multiplier is capped at 10; from a stopped state, speed-up starts playback at 1.
        If Me.mAutoPlayNo >= 10 Then
            ' Already at the cap: restart at 10.
            Me.ViewAutoPlayStart(10)
        Else
            ' Restart one step faster.
            Me.ViewAutoPlayStart(Me.mAutoPlayNo + 1)
        End If
    End Sub

    'なぞぷよ・クリア条件設定
    Public Sub NazoSettings()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' The dialog is seeded with the current quest; its result replaces Quest only on OK.
        Using frmQuest As New frmNazoSettings(Me.mSimuData.Quest)
            ' Only OK applies the new conditions.
            Dim r As DialogResult = frmQuest.ShowDialog(Me)
            ' Cancel leaves the quest unchanged.
            If r = DialogResult.OK Then
                '直接書き換えても構わない
                Me.mSimuData.Quest = frmQuest.Quest

                '編集データに従った再描画
                Me.ViewMoveFirst()
            End If
        End Using
    End Sub

    'なぞぷよ・答え合わせ
    Public Sub NazoCheckAnswer()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' The check form is created by the parent, so without a frmMDIParent nothing happens.
        Dim parentForm As frmMDIParent = Me.GetMDIParentForm()
        ' No parent: no check form.
        If parentForm Is Nothing Then Exit Sub

        ' Passes the live working data and the window title to the parent's check form.
        parentForm.NewNazoCheckAnswerForm(Me.mSimuData, Me.Text)
    End Sub

    '連鎖座標を求める
    Public Sub MetaSettings()
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' The dialog receives the working data itself, not a copy.
        Using frmQuest As New frmMetaSettings(Me.mSimuData, Me.Text)
            ' Only OK triggers a redraw.
            Dim r As DialogResult = frmQuest.ShowDialog(Me)
            ' Cancel redraws nothing.
            If r = DialogResult.OK Then
                ' Only the score display is refreshed after OK.
                Me.ucScore.Draw()
            End If
        End Using
    End Sub

    '前回保存した状態に戻す
    Public Sub ReturnSimuData(ByVal showMessage As Boolean)
        '再生中なら停止する
        Me.ViewAutoPlayStop()


        ' Confirmation is optional, as for the clear actions.
        If showMessage Then
            ' Confirmation text for reverting.
            Dim message As String = "最後に保存した状態に復帰しますか？"
            ' Cancel is the default button.
            Dim r As DialogResult = MessageBox.Show( _
                                    message _
                                    , Me.Text _
                                    , MessageBoxButtons.OKCancel _
                                    , MessageBoxIcon.Question _
                                    , MessageBoxDefaultButton.Button2 _
                                    )
            ' Anything but OK abandons the revert.
            If r <> DialogResult.OK Then
                ' Nothing changed yet.
                Exit Sub
            End If
        End If

        '保存状態を復元
        Me.mSimuData = Me.mBaseData.Copy()

        '表示設定
        Me.SetSimuData(Me.mSimuData)
        ' The controls still point at the discarded object until SetSimuData rebinds them, so it
        ' must run before ChangeMode and the redraw; ChangeMode then applies the mode stored in
        ' the restored data.
        Me.ChangeMode(Me.mSimuData.Mode)

        '編集データに従った再描画
        Me.ViewMoveFirst()
    End Sub

    'ぷよ譜の移動・前▽
    Public Sub OrderListPrev()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        '移動
        Me.mSimuData.OrderListPrev()

        '再描画
        Me.Draw()
    End Sub

    'ぷよ譜の移動・次△
    Public Sub OrderListNext()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        '移動
        Me.mSimuData.OrderListNext()

        '再描画
        Me.Draw()
    End Sub

    'ぷよ譜の移動・指定
    Public Sub OrderListMove()
        '再生中なら停止する
        Me.ViewAutoPlayStop()

        '指定
        Using frmListNo As New frmOrderListNo(Me.mSimuData.OrderListIndex + 1, Me.mSimuData.OrderList.Count)
            ' The dialog works with a one-based number: index 0 is shown as 1, together with the
            ' total count.
            Dim r As DialogResult = frmListNo.ShowDialog(Me)
            ' Only OK changes the list.
            If r = DialogResult.OK Then
                '移動
                Me.mSimuData.OrderListIndex = frmListNo.OrderListNo - 1

                '先頭に移動
                Me.ViewMoveFirst()
            End If
        End Using
    End Sub

    '***** 主題に関するイベント *****
    '再描画
    Private Sub Draw()
        ' All child controls are redrawn from the shared working data under a lock on the form, so
        ' callers that also lock on the form cannot run during a full redraw.
        SyncLock Me
            ' Palette.
            Me.ucSelect.Draw()
            ' Operation piece.
            Me.ucOperation.Draw()
            ' Field, fully redrawn.
            Me.ucField.DrawAll(True)
            ' First next panel.
            Me.ucNext1P.Draw()
            ' Second next panel.
            Me.ucNext2P.Draw()
            ' Score.
            Me.ucScore.Draw()
            ' Notice display.
            Me.ucYokoku.Draw()
            ' List selector.
            Me.ucOrderList.Draw()
            ' Order editor, fully redrawn.
            Me.ucOrder.DrawAll(True)
            ' Quest title.
            Me.lblNazoTitle.Draw()
            ' Quest info.
            Me.lblNazoInfo.Draw()
        End SyncLock
    End Sub

    'キー操作
    'NOTE: Windowsの規定は送金のコントロールにキーを送るので、発生は一度きりになる
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) _
    As Boolean
        ' Mode-switch bindings are checked before any mode handler, so they win over a mode action
        ' bound to the same key; returning True marks the key handled so the base class does not
        ' act on it as well.
        If KeyPressMode(keyData) Then Return True

        ' The handler is chosen from the data's mode, which ChangeMode sets.
        Select Case Me.mSimuData.Mode
            ' Edit mode keys.
            Case CSimuData.EMode.Edit
                ' Handled in edit mode.
                If KeyPressEdit(keyData) Then Return True
            ' Simulation mode keys.
            Case CSimuData.EMode.Simu
                ' Handled in simulation mode.
                If KeyPressSimu(keyData) Then Return True
            ' Quest mode keys.
            Case CSimuData.EMode.Nazo
                ' Handled in quest mode.
                If KeyPressNazo(keyData) Then Return True
            ' View mode keys.
            Case CSimuData.EMode.View
                ' Handled in view mode.
                If keyPressView(keyData) Then Return True
        End Select

        ' Unhandled keys go on to standard dialog-key processing.
        Return MyBase.ProcessDialogKey(keyData)
    End Function
    ''' <summary>
    ''' Each If/ElseIf chain compares keyCodeExists with the constant True, so the first binding
    ''' that contains the key wins and later bindings in that chain are not checked.
    ''' </summary>
    Private Function KeyPressMode(ByVal keyData As Keys) As Boolean
        ' Becomes True once any binding matches.
        Dim processed As Boolean = False

        'モードの変更
        If Not processed Then
            ' Mode-change bindings from the global configuration.
            With App.Config.KeyConfig.ModeChange
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Edit mode key.
                If flag = .ModeEdit.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Switch to edit mode.
                    Me.ChangeMode(CSimuData.EMode.Edit)
                ElseIf flag = .ModeSimu.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Switch to simulation mode.
                    Me.ChangeMode(CSimuData.EMode.Simu)
                ElseIf flag = .ModeView.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Switch to view mode.
                    Me.ChangeMode(CSimuData.EMode.View)
                ElseIf flag = .ModeNazo.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Switch to quest mode.
                    Me.ChangeMode(CSimuData.EMode.Nazo)
                End If
            End With
        End If

        ' True only when a mode binding matched.
        Return processed
    End Function
    ''' <summary>
    ''' Groups are tried in order: general actions, playback, palette selection, then either field
    ''' or order editing depending on which is the key target; once a group sets processed, later
    ''' groups are skipped.
    ''' </summary>
    Private Function KeyPressEdit(ByVal keyData As Keys) As Boolean
        ' Becomes True once a handled binding matches.
        Dim processed As Boolean = False

        '編集・その他
        If Not processed Then
            ' General edit actions.
            With App.Config.KeyConfig.EditAction
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Target switch key.
                If flag = .ChangeFieldOrder.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' If the field was not the target it becomes one; otherwise the order editor
                    ' is set as a target and KeyEditField is left unchanged.
                    If Not Me.ucField.KeyEditField Then
                        ' Field becomes the key target.
                        Me.ucField.KeyEditField = True
                    Else
                        ' Order editor is also flagged as a key target.
                        Me.ucOrder.KeyEditOrder = True
                    End If
                ElseIf flag = .ClearField.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Clear the field with confirmation.
                    Me.EditClearField(True)
                ElseIf flag = .ClearOrder.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Clear the order with confirmation.
                    Me.EditClearOrder(True)
                ElseIf flag = .ChangeOrderCount.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Open the order-count dialog.
                    Me.EditChangeOrderCount()
                ElseIf flag = .ClearOperation.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Clear the operation with confirmation.
                    Me.SimuClearOperation(True)
                ElseIf flag = .RandomOrder.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Open the random-order dialog.
                    Me.SimuMakeRandomOrder()
                End If
            End With
        End If

        '編集・再生動作
        If Not processed Then
            ' Playback keys while editing.
            With App.Config.KeyConfig.EditPlay
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Rewind key.
                If flag = .MoveFirst.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the first move.
                    Me.ViewMoveFirst()
                ElseIf flag = .MovePrevious.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step back one move.
                    Me.ViewMovePrevious()
                ElseIf flag = .MoveNext.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step forward one move.
                    Me.ViewMoveNext()
                ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the last move.
                    Me.ViewMoveLast()
                End If
            End With
        End If

        '編集・選択ぷよなど
        If Not processed Then
            ' None of the palette keys set processed, so the same key can still reach the field or
            ' order input below; if a key is bound in both places, both the palette and the edit
            ' change.
            With App.Config.KeyConfig.EditSelect
                'NOTE: Windows仕様で処理済みにしないと、２度処理になる

                'ぷよ
                Const flagPuyo As Boolean = True
                ' Palette puyo indices run 0..9 in the binding order S, R, G, B, Y, P, O, W, T, K;
                ' the PuyoSelect keys below read this value back.
                If flagPuyo = .PuyoS.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 0
                ElseIf flagPuyo = .PuyoR.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 1
                ElseIf flagPuyo = .PuyoG.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 2
                ElseIf flagPuyo = .PuyoB.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 3
                ElseIf flagPuyo = .PuyoY.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 4
                ElseIf flagPuyo = .PuyoP.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 5
                ElseIf flagPuyo = .PuyoO.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 6
                ElseIf flagPuyo = .PuyoW.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 7
                ElseIf flagPuyo = .PuyoT.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 8
                ElseIf flagPuyo = .PuyoK.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectPuyo = 9
                End If

                '組数
                Const flagNum As Boolean = True
                ' Palette number 0..6, read back by the NumSelect key in order editing.
                If flagNum = .Num0.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 0
                ElseIf flagNum = .Num1.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 1
                ElseIf flagNum = .Num2.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 2
                ElseIf flagNum = .Num3.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 3
                ElseIf flagNum = .Num4.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 4
                ElseIf flagNum = .Num5.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 5
                ElseIf flagNum = .Num6.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectNumber = 6
                End If

                '回転方向
                Const flagDir As Boolean = True
                ' Palette direction 0..3 for U, R, D, L, read back by DirSelect.
                If flagDir = .DirU.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectDirection = 0
                ElseIf flagDir = .DirR.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectDirection = 1
                ElseIf flagDir = .DirD.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectDirection = 2
                ElseIf flagDir = .DirL.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectDirection = 3
                End If

                '終了
                Const flagEnd As Boolean = True
                ' Palette end flag 0..3 for N, W, L, E, read back by EndSelect.
                If flagEnd = .EndN.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectEndFlag = 0
                ElseIf flagEnd = .EndW.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectEndFlag = 1
                ElseIf flagEnd = .EndL.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectEndFlag = 2
                ElseIf flagEnd = .EndE.keyCodeExists(keyData) Then
                    Me.ucSelect.SelectEndFlag = 3
                End If
            End With
        End If

        ' Field editing takes priority; the order branch only runs when the field is not the key
        ' target.
        If Me.ucField.KeyEditField Then
            'フィールド
            '操作
            If Not processed Then
                ' Cursor and structure keys for the field.
                With App.Config.KeyConfig.EditField
                    ' Constant compared against each lookup.
                    Const flag As Boolean = True
                    ' Cursor left.
                    If flag = .MoveLeft.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor left.
                        Me.ucField.KeyMoveLeft()
                    ElseIf flag = .MoveRight.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor right.
                        Me.ucField.KeyMoveRight()
                    ElseIf flag = .MoveUp.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor up.
                        Me.ucField.KeyMoveUp()
                    ElseIf flag = .MoveDown.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor down.
                        Me.ucField.KeyMoveDown()
                    ElseIf flag = .MoveFirst.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor to the first position.
                        Me.ucField.KeyMoveFirst()
                    ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor to the last position.
                        Me.ucField.KeyMoveLast()
                    ElseIf flag = .MovePageUp.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor a page up.
                        Me.ucField.KeyMovePageUp()
                    ElseIf flag = .MovePageDown.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the field cursor a page down.
                        Me.ucField.KeyMovePageDown()
                    ElseIf flag = .Insert.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Inserts an empty cell at the cursor.
                        Me.ucField.InsertFieldPuyo(EPuyo.Hole)
                    ElseIf flag = .Delete.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Deletes the puyo at the cursor.
                        Me.ucField.DeleteFieldPuyo()
                    ElseIf flag = .Back.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Removes the puyo behind the cursor.
                        Me.ucField.BackFieldPuyo()
                    End If
                End With
            End If

            'ぷよの入力
            If Not processed Then
                ' Puyo keys write a value into the cell at the cursor.
                With App.Config.KeyConfig.EditField
                    ' -1 means no puyo key matched.
                    Dim puyo As Integer = -1

                    ' Constant compared against each lookup.
                    Const flagPuyo As Boolean = True
                    ' Empty cell.
                    If flagPuyo = .PuyoS.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Empty value.
                        puyo = EPuyo.Hole
                    ElseIf flagPuyo = .PuyoR.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Red.
                        puyo = EPuyo.Red
                    ElseIf flagPuyo = .PuyoG.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Green.
                        puyo = EPuyo.Green
                    ElseIf flagPuyo = .PuyoB.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Blue.
                        puyo = EPuyo.Blue
                    ElseIf flagPuyo = .PuyoY.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Yellow.
                        puyo = EPuyo.Yellow
                    ElseIf flagPuyo = .PuyoP.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Purple.
                        puyo = EPuyo.Purple
                    ElseIf flagPuyo = .PuyoO.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Garbage puyo.
                        puyo = EPuyo.Ojyama
                    ElseIf flagPuyo = .PuyoW.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Wall.
                        puyo = EPuyo.Wall
                    ElseIf flagPuyo = .PuyoT.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Target.
                        puyo = EPuyo.Target
                    ElseIf flagPuyo = .PuyoK.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Same color.
                        puyo = EPuyo.SameColor
                    ElseIf flagPuyo = .PuyoSelect.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Uses the palette's current index as the puyo value.
                        puyo = Me.ucSelect.SelectPuyo
                    End If

                    ' Writes only when a puyo key matched.
                    If puyo >= 0 Then
                        ' Changes the puyo at the cursor.
                        Me.ucField.ChangeFieldPuyo(puyo)
                    End If
                End With 'App.Config.KeyConfig.EditField
            End If 'processed = False
        ElseIf Me.ucOrder.KeyEditOrder Then
            'ぷよ譜
            '操作
            If Not processed Then
                ' Cursor and structure keys for the order editor, mirroring the field bindings.
                With App.Config.KeyConfig.EditOrder
                    ' Constant compared against each lookup.
                    Const flag As Boolean = True
                    ' Cursor left.
                    If flag = .MoveLeft.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor left.
                        Me.ucOrder.KeyMoveLeft()
                    ElseIf flag = .MoveRight.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor right.
                        Me.ucOrder.KeyMoveRight()
                    ElseIf flag = .MoveUp.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor up.
                        Me.ucOrder.KeyMoveUp()
                    ElseIf flag = .MoveDown.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor down.
                        Me.ucOrder.KeyMoveDown()
                    ElseIf flag = .MoveFirst.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor to the first entry.
                        Me.ucOrder.KeyMoveFirst()
                    ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor to the last entry.
                        Me.ucOrder.KeyMoveLast()
                    ElseIf flag = .MovePageUp.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor a page up.
                        Me.ucOrder.KeyMovePageUp()
                    ElseIf flag = .MovePageDown.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Moves the order cursor a page down.
                        Me.ucOrder.KeyMovePageDown()
                    ElseIf flag = .Insert.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Inserts a blank entry at the cursor.
                        Me.ucOrder.InsertOrderData(New COrderData)
                    ElseIf flag = .Delete.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Deletes the entry at the cursor.
                        Me.ucOrder.DeleteOrderData()
                    ElseIf flag = .Back.keyCodeExists(keyData) Then
                        ' Marks the key handled.
                        processed = True
                        ' Removes the entry behind the cursor.
                        Me.ucOrder.BackOrderData()
                    End If
                End With
            End If

            'ぷよ譜データの入力
            If Not processed Then
                ' An entry has four parts, each set by its own key group; -1 marks a part that no
                ' key matched in this press.
                With App.Config.KeyConfig.EditOrder
                    ' First puyo, unset.
                    Dim puyo1 As Integer = -1
                    ' Second puyo, unset.
                    Dim puyo2 As Integer = -1
                    ' Direction, unset.
                    Dim direction As Integer = -1
                    ' End flag, unset.
                    Dim endFlag As Integer = -1

                    'ぷよ１
                    Const flagPuyo1 As Boolean = True
                    ' First-puyo keys; unlike the field input, wall, target and same-color have no
                    ' binding here.
                    If flagPuyo1 = .PuyoS.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Hole
                    ElseIf flagPuyo1 = .PuyoR.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Red
                    ElseIf flagPuyo1 = .PuyoG.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Green
                    ElseIf flagPuyo1 = .PuyoB.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Blue
                    ElseIf flagPuyo1 = .PuyoY.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Yellow
                    ElseIf flagPuyo1 = .PuyoP.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Purple
                    ElseIf flagPuyo1 = .PuyoO.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = EPuyo.Ojyama
                    ElseIf flagPuyo1 = .PuyoSelect.keyCodeExists(keyData) Then
                        processed = True
                        puyo1 = Me.ucSelect.SelectPuyo
                    End If
                    'PuyoTとPuyoKは不正、これらが入っていたらタイマープレイではなくなり
                    'データ不正となる

                    'ぷよ２
                    Const flagPuyo2 As Boolean = True
                    ' Number keys 0..6 choose the second puyo.
                    If flagPuyo2 = .Num0.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Hole
                    ElseIf flagPuyo2 = .Num1.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Red
                    ElseIf flagPuyo2 = .Num2.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Green
                    ElseIf flagPuyo2 = .Num3.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Blue
                    ElseIf flagPuyo2 = .Num4.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Yellow
                    ElseIf flagPuyo2 = .Num5.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Purple
                    ElseIf flagPuyo2 = .Num6.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = EPuyo.Ojyama
                    ElseIf flagPuyo2 = .NumSelect.keyCodeExists(keyData) Then
                        processed = True
                        puyo2 = Me.ucSelect.SelectNumber
                    End If

                    '回転方向
                    Const flagDir As Boolean = True
                    ' Direction keys.
                    If flagDir = .DirU.keyCodeExists(keyData) Then
                        processed = True
                        direction = COrder.EDirection.Up
                    ElseIf flagDir = .DirR.keyCodeExists(keyData) Then
                        processed = True
                        direction = COrder.EDirection.Right
                    ElseIf flagDir = .DirD.keyCodeExists(keyData) Then
                        processed = True
                        direction = COrder.EDirection.Down
                    ElseIf flagDir = .DirL.keyCodeExists(keyData) Then
                        processed = True
                        direction = COrder.EDirection.Left
                    ElseIf flagDir = .DirSelect.keyCodeExists(keyData) Then
                        processed = True
                        direction = Me.ucSelect.SelectDirection
                    End If

                    '終了情報
                    Const flagEnd As Boolean = True
                    ' End-flag keys.
                    If flagEnd = .EndN.keyCodeExists(keyData) Then
                        processed = True
                        endFlag = COrder.EEndFlag.Normal
                    ElseIf flagEnd = .EndW.keyCodeExists(keyData) Then
                        processed = True
                        endFlag = COrder.EEndFlag.Winner
                    ElseIf flagEnd = .EndL.keyCodeExists(keyData) Then
                        processed = True
                        endFlag = COrder.EEndFlag.Loser
                    ElseIf flagEnd = .EndE.keyCodeExists(keyData) Then
                        processed = True
                        endFlag = COrder.EEndFlag.End
                    ElseIf flagEnd = .EndSelect.keyCodeExists(keyData) Then
                        processed = True
                        endFlag = Me.ucSelect.SelectEndFlag
                    End If

                    ' The four groups are checked independently, so a key bound in several groups
                    ' sets several parts at once; the change is sent only when at least one part
                    ' was set.
                    If puyo1 >= 0 OrElse puyo2 >= 0 OrElse direction >= 0 OrElse endFlag >= 0 Then
                        ' Applies the set parts to the entry at the cursor.
                        Me.ucOrder.ChangeOrderData(puyo1, puyo2, direction, endFlag)
                    End If
                End With
            End If
        End If

        Return processed
    End Function
    ''' <summary>
    ''' Groups are tried in order: playback, piece control and other actions, then garbage insert
    ''' and delete.
    ''' </summary>
    Private Function KeyPressSimu(ByVal keyData As Keys) As Boolean
        ' Becomes True once a handled binding matches.
        Dim processed As Boolean = False

        'シミュ・動作
        If Not processed Then
            ' Playback keys in simulation mode.
            With App.Config.KeyConfig.SimuPlay
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Rewind key.
                If flag = .MoveFirst.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the first move.
                    Me.ViewMoveFirst()
                ElseIf flag = .MovePrevious.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step back one move.
                    Me.ViewMovePrevious()
                ElseIf flag = .MoveNext.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step forward one move.
                    Me.ViewMoveNext()
                ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the last move.
                    Me.ViewMoveLast()
                End If
            End With
        End If

        'シミュ・その他
        If Not processed Then
            ' Piece control and other simulation actions.
            With App.Config.KeyConfig.SimuAction
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Shift left.
                If flag = .OperationMoveLeft.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Moves the piece left.
                    Me.SimuMoveLeft()
                ElseIf flag = .OperationMoveRight.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Moves the piece right.
                    Me.SimuMoveRight()
                ElseIf flag = .OperationTurnLeft.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Turns the piece left.
                    Me.SimuTurnLeft()
                ElseIf flag = .OperationTurnRight.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Turns the piece right.
                    Me.SimuTurnRight()
                ElseIf flag = .OperationPut.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Places the piece.
                    Me.SimuPut()
                ElseIf flag = .ClearOperation.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Clear the operation with confirmation.
                    Me.SimuClearOperation(True)
                ElseIf flag = .RandomOrder.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Open the random-order dialog.
                    Me.SimuMakeRandomOrder()
                ElseIf flag = .OrderVisible.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Toggles the stored preference; in Simu it takes effect at once.
                    Me.ChangeOrderVisible(Not Me.mOrderVisible)
                End If
            End With
        End If

        'シミュ・おじゃまぷよ
        If Not processed Then
            ' Garbage bindings come from the same SimuAction group but are checked in a separate
            ' pass.
            With App.Config.KeyConfig.SimuAction
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Garbage insert key.
                If flag = .OjyamaInsert.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Opens the garbage-drop dialog.
                    Me.SimuOjyamaInsert()
                ElseIf flag = .OjyamaDelete.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Deletes the garbage entry at the current position.
                    Me.SimuOjyamaDelete()
                End If
            End With
        End If

        ' True when any simulation binding matched.
        Return processed
    End Function
    ''' <summary>
    ''' Playback keys are tried first, then the auto-play controls.
    ''' </summary>
    Private Function keyPressView(ByVal keyData As Keys) As Boolean
        ' Becomes True once a handled binding matches.
        Dim processed As Boolean = False

        '再生動作
        If Not processed Then
            ' Step keys in view mode.
            With App.Config.KeyConfig.ViewPlay
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Rewind key.
                If flag = .MoveFirst.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the first move.
                    Me.ViewMoveFirst()
                ElseIf flag = .MovePrevious.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step back one move.
                    Me.ViewMovePrevious()
                ElseIf flag = .MoveNext.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step forward one move.
                    Me.ViewMoveNext()
                ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the last move.
                    Me.ViewMoveLast()
                End If
            End With
        End If

        '再生
        If Not processed Then
            ' Play1..Play10 start auto-play with the multiplier in their name, which shortens the
            ' interval computed in ViewAutoPlayStart.
            With App.Config.KeyConfig.ViewAction
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Multiplier 1.
                If flag = .Play1.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 1.
                    Me.ViewAutoPlayStart(1)
                ElseIf flag = .Play2.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 2.
                    Me.ViewAutoPlayStart(2)
                ElseIf flag = .Play3.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 3.
                    Me.ViewAutoPlayStart(3)
                ElseIf flag = .Play4.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 4.
                    Me.ViewAutoPlayStart(4)
                ElseIf flag = .Play5.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 5.
                    Me.ViewAutoPlayStart(5)
                ElseIf flag = .Play6.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 6.
                    Me.ViewAutoPlayStart(6)
                ElseIf flag = .Play7.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 7.
                    Me.ViewAutoPlayStart(7)
                ElseIf flag = .Play8.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 8.
                    Me.ViewAutoPlayStart(8)
                ElseIf flag = .Play9.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 9.
                    Me.ViewAutoPlayStart(9)
                ElseIf flag = .Play10.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Starts at multiplier 10.
                    Me.ViewAutoPlayStart(10)
                ElseIf flag = .Stop.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Stops and clears the resume state.
                    Me.ViewAutoPlayStop()
                ElseIf flag = .Pause.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Pauses or resumes.
                    Me.ViewAutoPlayPause()
                ElseIf flag = .SpeedDown.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Lowers the multiplier, or steps back when stopped.
                    Me.ViewAutoPlaySpeedDown()
                ElseIf flag = .SpeedUp.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Raises the multiplier, starting at 1 when stopped.
                    Me.ViewAutoPlaySpeedUp()
                ElseIf flag = .OrderVisible.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Toggles order visibility, which applies directly in View mode.
                    Me.ChangeOrderVisible(Not Me.mOrderVisible)
                End If
            End With
        End If

        ' True when any view binding matched.
        Return processed
    End Function
    ''' <summary>
    ''' A reduced simulation set: stepping and piece control only, with no random order, visibility
    ''' toggle or garbage keys.
    ''' </summary>
    Private Function KeyPressNazo(ByVal keyData As Keys) As Boolean
        ' Becomes True once a handled binding matches.
        Dim processed As Boolean = False

        'なぞぷよ・動作
        If Not processed Then
            ' Step keys in quest mode.
            With App.Config.KeyConfig.NazoPlay
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Rewind key.
                If flag = .MoveFirst.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the first move.
                    Me.ViewMoveFirst()
                ElseIf flag = .MovePrevious.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step back one move.
                    Me.ViewMovePrevious()
                ElseIf flag = .MoveNext.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Step forward one move.
                    Me.ViewMoveNext()
                ElseIf flag = .MoveLast.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Go to the last move.
                    Me.ViewMoveLast()
                End If
            End With
        End If

        'なぞぷよ・操作
        If Not processed Then
            ' Piece control in quest mode reuses the simulation methods.
            With App.Config.KeyConfig.NazoAction
                ' Constant compared against each lookup.
                Const flag As Boolean = True
                ' Shift left.
                If flag = .OperationMoveLeft.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Moves the piece left.
                    Me.SimuMoveLeft()
                ElseIf flag = .OperationMoveRight.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Moves the piece right.
                    Me.SimuMoveRight()
                ElseIf flag = .OperationTurnLeft.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Turns the piece left.
                    Me.SimuTurnLeft()
                ElseIf flag = .OperationTurnRight.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Turns the piece right.
                    Me.SimuTurnRight()
                ElseIf flag = .OperationPut.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Places the piece.
                    Me.SimuPut()
                ElseIf flag = .ClearOperation.keyCodeExists(keyData) Then
                    ' Marks the key handled.
                    processed = True
                    ' Clear the operation with confirmation.
                    Me.SimuClearOperation(True)
                End If
            End With
        End If

        ' True when any quest binding matched.
        Return processed
    End Function

    '自動再生
    Private Sub timAutoPlay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles timAutoPlay.Tick
        ' Calls MoveNext on the data directly, not ViewMoveNext, because ViewMoveNext would stop
        ' the timer; a False result ends playback at the last move, and the final state is still
        ' drawn below.
        If Not Me.mSimuData.MoveNext() Then
            '終了したので、停止
            Me.ViewAutoPlayStop()
        End If

        '再描画
        Me.Draw()
        ' Keeps the order list following the playback position.
        Me.ucOrder.ShowRow(Me.mSimuData.OrderIndex)
    End Sub

    'ボタンコントロールでの操作
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.MoveFirstClick, ucEditButton.MoveFirstClick
        '始め
        Me.ViewMoveFirst()
    End Sub

    ''' <summary>
    ''' Shared by the view and edit button bars, like the other handlers here.
    ''' </summary>
    Private Sub btnMovePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.MovePrevClick, ucEditButton.MovePrevClick
        '前へ
        Me.ViewMovePrevious()
    End Sub

    ''' <summary>
    ''' Step forward from either button bar.
    ''' </summary>
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.MoveNextClick, ucEditButton.MoveNextClick
        '次へ
        Me.ViewMoveNext()
    End Sub

    ''' <summary>
    ''' The pause button toggles between pause and resume.
    ''' </summary>
    Private Sub btnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.PlayWaitClick, ucEditButton.PlayWaitClick
        '一時停止
        Me.ViewAutoPlayPause()
    End Sub

    ''' <summary>
    ''' Normal-speed playback.
    ''' </summary>
    Private Sub btnPlay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.Play1Click, ucEditButton.Play1Click
        '再生
        Me.ViewAutoPlayStart(1)
    End Sub

    ''' <summary>
    ''' Multiplier 2.
    ''' </summary>
    Private Sub btnPlay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.Play2Click, ucEditButton.Play2Click
        '再生2倍速
        Me.ViewAutoPlayStart(2)
    End Sub

    ''' <summary>
    ''' Multiplier 3.
    ''' </summary>
    Private Sub btnPlay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucViewButton.Play3Click, ucEditButton.Play3Click
        '再生3倍速
        Me.ViewAutoPlayStart(3)
    End Sub

    ''' <summary>
    ''' The simulation button bar reuses the playback methods for stepping.
    ''' </summary>
    Private Sub ucSimuButton_MoveFirstClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.MoveFirstClick
        'シミュレーション用
        '初期に戻る
        Me.ViewMoveFirst()
    End Sub

    ''' <summary>
    ''' Step back from the simulation buttons.
    ''' </summary>
    Private Sub ucSimuButton_MovePrevClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.MovePrevClick
        'シミュレーション用
        '戻す
        Me.ViewMovePrevious()
    End Sub

    ''' <summary>
    ''' Step forward from the simulation buttons.
    ''' </summary>
    Private Sub ucSimuButton_MoveNextClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.MoveNextClick
        'シミュレーション用
        '進める
        Me.ViewMoveNext()
    End Sub

    ''' <summary>
    ''' Piece shift from the simulation buttons.
    ''' </summary>
    Private Sub ucSimuButton_LeftClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.LeftClick
        'シミュレーション用
        '左へ
        Me.SimuMoveLeft()
    End Sub

    ''' <summary>
    ''' Piece shift right.
    ''' </summary>
    Private Sub ucSimuButton_RightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.RightClick
        'シミュレーション用
        '右へ
        Me.SimuMoveRight()
    End Sub

    ''' <summary>
    ''' Piece turn left.
    ''' </summary>
    Private Sub ucSimuButton_TurnLeftClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.TurnLeftClick
        'シミュレーション用
        '左へ回転
        Me.SimuTurnLeft()
    End Sub

    ''' <summary>
    ''' Piece turn right.
    ''' </summary>
    Private Sub ucSimuButton_TurnRightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.TurnRightClick
        'シミュレーション用
        '右へ回転
        Me.SimuTurnRight()
    End Sub

    ''' <summary>
    ''' Places the piece.
    ''' </summary>
    Private Sub ucSimuButton_PutClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucSimuButton.PutClick
        'シミュレーション用
        '置く
        Me.SimuPut()
    End Sub

    ''' <summary>
    ''' The quest button sits in pnlNazo, which is visible only in Nazo mode.
    ''' </summary>
    Private Sub btnQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnQuest.Click
        '条件設定
        Me.NazoSettings()
    End Sub

    '***** 環境設定に関する事項 *****
    Private Sub mConfig_ConfigChanged(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles mConfig.ConfigChanged
        ' Guards the handler against a missing configuration object.
        If Me.mConfig Is Nothing Then
            ' Nothing to apply.
            Exit Sub
        End If

        'スキン再設定
        If Me.mBitmap IsNot Me.mConfig.Skin.ImageBitmap Then
            ' The skin is compared by reference, so only a new bitmap object leads to re-skinning
            ' and a full redraw.
            Me.mBitmap = Me.mConfig.Skin.ImageBitmap
            ' Applies the new skin to the controls.
            Me.SetBitmap(Me.mBitmap)

            ' Full redraw with the new skin.
            Me.Draw()
        End If

        ' Key and mouse flags, player number and next count are reapplied on every change, and the
        ' next panels are redrawn because their count or visibility may have changed.
        Me.SetConfig(Me.mConfig)
        ' Redraws the first next panel.
        Me.ucNext1P.Draw()
        ' Redraws the second next panel.
        Me.ucNext2P.Draw()
    End Sub

    '***** ０．モード選択に関する事項 *****
    Private Sub ucMode_ModeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ucMode.ModeChanged
        ' Second half of the ChangeMode round trip: the selector now holds the new mode, so
        ' ChangeMode runs the full layout.
        Me.ChangeMode(Me.ucMode.Mode)
    End Sub

    '***** ７．ぷよ譜の移動に関する事項 *****
    Private Sub ucOrderList_OrderListPrev(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucOrderList.OrderListPrev
        ' Steps to the previous order list.
        Me.OrderListPrev()
    End Sub

    Private Sub ucOrderList_OrderListNext(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucOrderList.OrderListNext
        ' Steps to the next order list.
        Me.OrderListNext()
    End Sub

    '***** ９．”ぷよ譜”に関する事項 *****
    '行クリック
    Private Sub ucOrder_OrderMouseClick(ByVal sender As System.Object, _
                                        ByVal e As UCOrder.OrderMouseEventArgs) _
    Handles ucOrder.OrderMouseClick
        ' Only clicks on a valid, enabled row move the position; the right-button check below runs
        ' for any click.
        If 0 <= e.OrderIndex AndAlso e.OrderIndex < Me.mSimuData.Order.Count _
           AndAlso e.DataIndex = UCOrder.EMouseDataIndex.EnabledRow Then
            '行クリック
            Select Case Me.mSimuData.Mode
                ' In Edit mode a row click does not change the play position.
                Case CSimuData.EMode.Edit
                    '編集モード
                    '何もしない
                Case Else
                    ' Other modes jump playback to the clicked move and redraw; the order list is
                    ' not scrolled, since the clicked row is already on screen.
                    Me.mSimuData.Move(e.OrderIndex)
                    ' Redraws all controls from the new position.
                    Me.Draw()
            End Select
        End If

        ' A right click opens the context menu whether or not it hit a valid row.
        Select Case e.Button
            ' Right button.
            Case Windows.Forms.MouseButtons.Right
                ' Shows the context menu.
                Me.cmenu.Show()
        End Select
    End Sub

    '***** 変更に関する事項 *****
    'ぷよが変更された
    Private Sub ucOrder_OrderPuyoChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ucOrder.OrderPuyoChanged
        '再描画
        Me.ucOperation.Draw()
        ' The operation piece and next panels are derived from the order entries, so they are
        ' redrawn whenever an entry changes.
        Me.ucNext1P.Draw()
        ' Second next panel.
        Me.ucNext2P.Draw()
    End Sub

    Private Sub cmenu_Opening(ByVal sender As System.Object _
                              , ByVal e As System.ComponentModel.CancelEventArgs _
                              ) Handles cmenu.Opening
        ' The menu is rebuilt on each opening from the current form, so its items reflect the
        ' present state.
        Me.cmenu.Items.Clear()

        ' CMenuItemChild fills the menu for this form.
        CMenuItemChild.SetContextMenuItems(Me.cmenu.Items, Me)
    End Sub
    Private Sub cmenu_Closed(ByVal sender As System.Object _
                             , ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs _
                             ) Handles cmenu.Closed
        ' Items are dropped after closing so the next opening starts fresh.
        Me.cmenu.Items.Clear()
        ' A single separator is left in place so the menu is not empty before its next opening.
        Me.cmenu.Items.Add("-")
    End Sub
End Class
