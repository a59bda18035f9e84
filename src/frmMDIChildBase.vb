' Hosts one simulation document inside an MDI parent. It keeps a working CSimuData next to a
' snapshot taken when the document was opened or last saved, and binds the data, the skin bitmap
' and the shared CConfig to the child user controls. Keyboard, button, timer and menu input is
' routed to methods that change the working data and then redraw. Mode switching (Edit, Simu,
' View, Nazo) goes through ChangeMode, which swaps the visible panels and rewinds to the first
' move. Nearly every command stops auto-play before acting, so timer ticks do not interleave with
' manual changes. On close, the working data is compared with the snapshot and the user may be
' asked to save through the parent.
Imports System.ComponentModel

Public Class frmMDIChildBase

#Region "メンバ変数"
    'ファイル名（Untitledの場合は""）
    Private mFilePath As String = ""
    '設定
    Private WithEvents mConfig As CConfig
    'スキン（MDIParentからの参照）
    Private mBitmap As Bitmap
    '開いた時やセーブの時点でのデータ
    Private mBaseData As CSimuData
    'シミュレーションデータ
    Private mSimuData As CSimuData
    '自動再生メニュー選択中のNo（0-10）
    Private mAutoPlayNo As Integer = 0
    ''' <summary>
    ''' Interval in milliseconds set by the latest ViewAutoPlayStart. It is 0 after a stop, which is
    ''' how ViewAutoPlayPause tells that there is no playback to resume.
    ''' </summary>
    Private mAutoPlayInterval As Integer = 0
    ''' <summary>
    ''' The user's choice to show the order panels. ChangeOrderVisible stores it in every mode but
    ''' applies it only in Simu and View, and ChangeMode reapplies it after each mode switch.
    ''' </summary>
    Private mOrderVisible As Boolean = True
    'チップ表示サイズ（MDIParentからの参照）
    Private mChipSize As Integer = 16

#End Region

    '汎用
#Region "New"
    ''' <summary>
    ''' When baseData is omitted, the snapshot becomes a Copy of the working data, so a freshly
    ''' created or opened document compares against its own starting state when the form closes.
    ''' </summary>
    Public Sub New(ByVal config As CConfig, ByVal simuData As CSimuData, Optional ByVal baseData As CSimuData = Nothing)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Call InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Call NewForm(config, simuData, baseData)
    End Sub
    ''' <summary>
    ''' Only stores references and fills in defaults; no control is touched here. Binding to the
    ''' user controls waits for Form_Load. Being Protected lets a derived form's constructor reuse
    ''' the same setup.
    ''' </summary>
    Protected Sub NewForm(ByVal config As CConfig, ByVal simuData As CSimuData, ByVal baseData As CSimuData)
        mConfig = config
        ' The bitmap is kept by reference. mConfig_ConfigChanged compares the skin's current
        ' bitmap with this one by identity to decide whether the controls need it again.
        mBitmap = mConfig.Skin.ImageBitmap16
        ' A Nothing document is replaced by an empty CSimuData, so mSimuData is never Nothing
        ' after construction and the later Copy call has an object to work on.
        If (simuData Is Nothing) Then simuData = New CSimuData()
        If (baseData Is Nothing) Then baseData = simuData.Copy()
        mSimuData = simuData
        mBaseData = baseData
    End Sub
#End Region

#Region "Public Property"
    ''' <summary>
    ''' A plain stored value with no range check; setting it neither redraws nor resizes anything in
    ''' this class.
    ''' </summary>
    Public Property ChipSize() As Integer
        Get
            Return mChipSize
        End Get
        Set(ByVal value As Integer)
            mChipSize = value
        End Set
    End Property

    Public ReadOnly Property OrderControl() As UCOrder
        Get
            Return mucOrder
        End Get
    End Property

    Public Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(ByVal value As String)
            mFilePath = value
        End Set
    End Property
    ''' <summary>
    ''' This snapshot is what FormClosing compares against and what ReturnSimuData restores from.
    ''' Assigning Nothing stores a new empty CSimuData instead, so neither of those paths ever sees
    ''' Nothing.
    ''' </summary>
    Public Property BaseData() As CSimuData
        Get
            Return mBaseData
        End Get
        Set(ByVal value As CSimuData)
            If value Is Nothing Then value = New CSimuData
            mBaseData = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the current working instance. ReturnSimuData replaces that instance, so a caller
    ''' that kept an earlier reference still holds the old object.
    ''' </summary>
    Public ReadOnly Property SimuData() As CSimuData
        Get
            Return mSimuData
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes go through the mode selector control, not through mSimuData.Mode. Before
    ''' the selector exists, the getter reports Edit and the setter does nothing. The setter only
    ''' assigns the selector's Mode; the panel layout is changed by ChangeMode.
    ''' </summary>
    Public Property Mode() As CSimuData.EMode
        Get
            If (mucMode Is Nothing) Then Return CSimuData.EMode.Edit
            Return mucMode.Mode
        End Get
        Set(ByVal value As CSimuData.EMode)
            If (mucMode Is Nothing) Then Exit Property
            mucMode.Mode = value
        End Set
    End Property
    Public ReadOnly Property UseKey() As Boolean
        Get
            ' Read from the live config on every call, so it follows configuration changes without
            ' this form caching anything.
            Return mConfig.Edit.UseKey
        End Get
    End Property
    Public ReadOnly Property OrderVisible() As Boolean
        Get
            Return mOrderVisible
        End Get
    End Property
#End Region

#Region "Form"
    ''' <summary>
    ''' Setup runs only when InitControls returns True. The order matters. The controls receive the
    ''' data first, then the bitmap and config. ChangeMode comes last because it ends in
    ''' ViewMoveFirst, which redraws every control and needs them all bound.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If InitControls() Then
            SetSimuData(mSimuData)
            SetBitmap(mBitmap)
            SetConfig(mConfig, True)
            ChangeMode(mSimuData.Mode)
        End If
    End Sub
    ''' <summary>
    ''' Auto-play is stopped first so the timer cannot move the data while the prompt is open. No
    ''' prompt appears, and the close goes ahead, when the data equals the snapshot, when
    ''' ConfirmSaveMessage is off, or when the form has no frmMDIParent.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ViewAutoPlayStop()
        If (Not mSimuData.Equal(mBaseData)) Then
            If (mConfig.Safety.ConfirmSaveMessage) Then
                '最終的に開いた時点とスナップショットを比較して、
                '変更していた場合は保存するかどうかを確認する。
                Dim mdiP As frmMDIParent = GetMDIParentForm()
                If (mdiP Is Nothing) Then Exit Sub
                Dim message As String = String.Format("{0}への変更を保存しますか？", Me.Text)
                ' Yes saves through the parent and cancels the close if that save returns False,
                ' so a failed or abandoned save keeps the window open. No closes and discards the
                ' changes. Cancel keeps the form open. Yes (Button1) is the default button.
                Select Case MessageBox.Show(message, Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        If (Not mdiP.SaveChildForm(Me)) Then e.Cancel = True
                    Case Windows.Forms.DialogResult.No
                        '特に処理なし
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' A hook for derived forms. The base version returns False, so a frmMDIChildBase used as is
    ''' skips all of Form_Load's binding. An override must return True for the data, skin, config
    ''' and mode to be applied.
    ''' </summary>
    Public Overridable Function InitControls() As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Hands the same CSimuData instance to every display control. This must be repeated whenever
    ''' mSimuData is replaced, as ReturnSimuData does, or the controls keep drawing the old object.
    ''' Keyboard editing starts on the field: field key editing is switched on and order key editing
    ''' off.
    ''' </summary>
    Private Sub SetSimuData(ByVal simuData As CSimuData)
        mucOperation.InitControl(simuData)
        With mucField
            .InitControl(simuData)
            .KeyEditField = True
        End With
        mucNext1P.InitControl(simuData)
        mucNext2P.InitControl(simuData)
        mucScore.InitControl(simuData)
        mucYokoku.InitControl(simuData)
        mucOrderList.InitControl(simuData)
        With mucOrder
            .InitControl(simuData)
            .KeyEditOrder = False
        End With
        mlblNazoTitle.InitControl(simuData)
        mlblNazoInfo.InitControl(simuData)
    End Sub
    ''' <summary>
    ''' initFlag is True only from Form_Load; configuration change events pass False. The
    ''' HiddenOrder setting is therefore read once at load, and later toggles made with the
    ''' OrderVisible key are not overwritten when the config changes.
    ''' </summary>
    Private Sub SetConfig(ByVal config As CConfig, ByVal initFlag As Boolean)
        With mucField
            .KeyFlag = config.Edit.UseKey
            .MouseFlag = config.Edit.UseMouse
        End With
        With mucOrder
            .KeyFlag = config.Edit.UseKey
            .MouseFlag = config.Edit.UseMouse
        End With
        ' Field and order key editing must differ so that exactly one of the two panels owns the
        ' cursor keys in KeyPressEdit. If both flags have the same value, the field wins.
        If (mucField.KeyEditField = mucOrder.KeyEditOrder) Then
            mucField.KeyEditField = True
            mucOrder.KeyEditOrder = False
        End If

        ' Only the next panel for the configured player is shown. Example: PlayerNo 2 hides
        ' mucNext1P and shows mucNext2P. A value other than 1 or 2 hides both, though both still
        ' receive NextCount.
        Dim playerNo As Integer = config.Puyo.PlayerNo
        mucNext1P.Visible = (playerNo = 1)
        mucNext2P.Visible = (playerNo = 2)
        mucNext1P.NextCount = config.Puyo.NextCount
        mucNext2P.NextCount = config.Puyo.NextCount

        If (initFlag) Then
            With config
                mucField.KeyFlag = .Edit.UseKey
                mucField.MouseFlag = .Edit.UseMouse
                mucOrder.KeyFlag = .Edit.UseKey
                mucOrder.MouseFlag = .Edit.UseMouse
                ChangeOrderVisible(Not .Simu.HiddenOrder)
            End With
        End If
    End Sub
    ''' <summary>
    ''' A Nothing bitmap leaves whatever the controls already have. The score, order list and label
    ''' controls are not given the bitmap here.
    ''' </summary>
    Private Sub SetBitmap(ByVal bmp As Bitmap)
        If (bmp Is Nothing) Then Exit Sub
        mucSelect.Bitmap = bmp
        mucOperation.Bitmap = bmp
        mucField.Bitmap = bmp
        mucNext1P.Bitmap = bmp
        mucNext2P.Bitmap = bmp
        mucYokoku.Bitmap = bmp
        mucOrder.Bitmap = bmp
    End Sub
    '関連フォーム取得
    Private Function GetMDIParentForm() As frmMDIParent
        ' Returns Nothing when the form is not hosted or its parent is some other form type. Every
        ' caller in this class checks for that and quietly skips its work.
        If (Me.ParentForm IsNot Nothing) AndAlso TypeOf Me.ParentForm Is frmMDIParent Then Return DirectCast(Me.ParentForm, frmMDIParent)
        Return Nothing
    End Function
#End Region

#Region "モード関連"
    ''' <summary>
    ''' When the selector's mode differs from the requested one, only the selector is updated and
    ''' the method returns without touching the layout. The layout switch happens on a call where
    ''' the two already match, such as the one ucMode_ModeChanged makes with mucMode.Mode.
    ''' </summary>
    Public Sub ChangeMode(ByVal mode As CSimuData.EMode)
        If (mucMode.Mode <> mode) Then
            mucMode.Mode = mode
            Exit Sub
        End If
        ' Each branch sets the icon and which panels show. The select palette appears only in
        ' Edit, the operation panel in every listed mode except Edit, the Simu button bar in both
        ' Simu and Nazo, and the puzzle title, info and panel only in Nazo. An unlisted mode
        ' changes only the icon and leaves visibility as it was.
        Select Case mode
            Case CSimuData.EMode.Edit
                Me.Icon = My.Resources.icon_edit
                mucSelect.Visible = True
                mucOperation.Visible = False
                mucEditButton.Visible = True
                mucSimuButton.Visible = False
                mucViewButton.Visible = False
                mlblNazoTitle.Visible = False
                mlblNazoInfo.Visible = False
                mpnlNazo.Visible = False
            Case CSimuData.EMode.Simu
                Me.Icon = My.Resources.icon_simu
                mucSelect.Visible = False
                mucEditButton.Visible = False
                mucSimuButton.Visible = True
                mucViewButton.Visible = False
                mlblNazoTitle.Visible = False
                mlblNazoInfo.Visible = False
                mpnlNazo.Visible = False
                mucOperation.Visible = True
            Case CSimuData.EMode.View
                Me.Icon = My.Resources.icon_view
                mucSelect.Visible = False
                mucEditButton.Visible = False
                mucSimuButton.Visible = False
                mucViewButton.Visible = True
                mlblNazoTitle.Visible = False
                mlblNazoInfo.Visible = False
                mpnlNazo.Visible = False
                mucOperation.Visible = True
            Case CSimuData.EMode.Nazo
                Me.Icon = My.Resources.icon_nazo
                mucSelect.Visible = False
                mucEditButton.Visible = False
                mucSimuButton.Visible = True
                mucViewButton.Visible = False
                mlblNazoTitle.Visible = True
                mlblNazoInfo.Visible = True
                mpnlNazo.Visible = True
                mucOperation.Visible = True
            Case Else
                Me.Icon = My.Resources.icon_etc
        End Select
        ' Reapplied here because order panel visibility depends on the new mode. The data's Mode
        ' is written after the panels are set, and ViewMoveFirst then stops auto-play, rewinds and
        ' redraws everything, so every mode change starts from the first move.
        ChangeOrderVisible(mOrderVisible)
        mSimuData.Mode = mode
        ViewMoveFirst()
    End Sub
#End Region

#Region "[編集]"
    Public Sub EditChangeFieldOrder()
        ' Ignored outside Edit mode. Flips field key editing and redraws both panels so the cursor
        ' highlight shows which one now takes the keys.
        If (mSimuData.Mode <> CSimuData.EMode.Edit) Then Exit Sub
        mucField.KeyEditField = Not mucField.KeyEditField
        mucField.Draw()
        mucOrder.Draw()
    End Sub
    Public Sub EditFieldInsert()
        With mucField
            ' Inserts the value 0 at the field's selected column and row; the surrounding With
            ' block is not used by the call.
            mucField.InsertFieldPuyo(mucField.SelectedCol, mucField.SelectedRow, 0)
        End With
    End Sub
    Public Sub EditFieldDelete()
        With mucField
            mucField.DeleteFieldPuyo(mucField.SelectedCol, mucField.SelectedRow)
        End With
    End Sub
    ''' <summary>
    ''' The insert position depends on the mode: the order panel's selected row in Edit, and the
    ''' current move (OrderIndex) in Simu. In any other mode i keeps its default 0, so the new empty
    ''' entry goes first. The row is then scrolled into view.
    ''' </summary>
    Public Sub EditOrderInsert()
        Dim i As Integer
        With mucOrder
            Select Case mSimuData.Mode
                Case CSimuData.EMode.Edit : i = .SelectedOrderIndex
                Case CSimuData.EMode.Simu : i = .OrderIndex
            End Select
            .InsertOrderData(i, New COrderData)
            mucOrder.ShowRow(i)
        End With
    End Sub
    ''' <summary>
    ''' The row is chosen by the same rule as EditOrderInsert: the selected row in Edit, the current
    ''' move in Simu, otherwise 0. ShowRow then scrolls to that same index after the deletion.
    ''' </summary>
    Public Sub EditOrderDelete()
        Dim i As Integer
        With mucOrder
            Select Case mSimuData.Mode
                Case CSimuData.EMode.Edit : i = .SelectedOrderIndex
                Case CSimuData.EMode.Simu : i = .OrderIndex
            End Select
            .DeleteOrderData(i)
            mucOrder.ShowRow(i)
        End With
    End Sub
    ''' <summary>
    ''' The stored wish and the shown state can differ. Example: in View with orderVisible False,
    ''' both order panels hide. Switching to Edit shows them again through ChangeMode while
    ''' mOrderVisible stays False, so returning to View hides them once more.
    ''' </summary>
    Public Sub ChangeOrderVisible(ByVal orderVisible As Boolean)
        mOrderVisible = orderVisible
        Dim isVisible As Boolean
        Select Case mucMode.Mode
            Case CSimuData.EMode.Simu, _
                 CSimuData.EMode.View
                isVisible = mOrderVisible
            Case Else
                isVisible = True
        End Select
        mucOrderList.Visible = isVisible
        mucOrder.Visible = isVisible
    End Sub
    ''' <summary>
    ''' The confirmation defaults to Cancel (Button2), so pressing Enter does not clear by accident.
    ''' Passing False skips the prompt. After clearing, the view rewinds to the first move and
    ''' redraws everything.
    ''' </summary>
    Public Sub EditClearField(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("ぷよ図をクリアしますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        mSimuData.ClearField()
        ViewMoveFirst()
    End Sub
    ''' <summary>
    ''' Same confirm-then-rewind pattern as EditClearField, applied to the current order through the
    ''' data's ClearOrder. Auto-play is stopped even if the user then cancels.
    ''' </summary>
    Public Sub EditClearOrder(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("ぷよ譜をクリアしますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        mSimuData.ClearOrder()
        ViewMoveFirst()
    End Sub
    ''' <summary>
    ''' The index returned by AddOrder becomes the current order list index, so the new order is the
    ''' one shown after the rewind.
    ''' </summary>
    Public Sub EditOrderListAdd(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("新しいぷよ譜を追加しますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        mSimuData.OrderListIndex = mSimuData.AddOrder()
        ViewMoveFirst()
    End Sub
    ''' <summary>
    ''' Rewinds and redraws only when RemoveOrder returns True; otherwise the view is left exactly
    ''' as it was.
    ''' </summary>
    Public Sub EditOrderListRemove(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("現在のぷよ譜を削除しますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        If (mSimuData.RemoveOrder()) Then ViewMoveFirst()
    End Sub
#End Region

#Region "[シミュレート]"
    ''' <summary>
    ''' Each operation move redraws only the operation panel, and only when the data reports that
    ''' the move was made. The moves also stop auto-play first, like every other command.
    ''' </summary>
    Public Sub SimuMoveLeft()
        ViewAutoPlayStop()
        If (mSimuData.OperationMoveLeft()) Then mucOperation.Draw()
    End Sub
    Public Sub SimuMoveRight()
        ViewAutoPlayStop()
        If (mSimuData.OperationMoveRight()) Then mucOperation.Draw()
    End Sub
    ''' <summary>
    ''' A successful put changes the field and the current move, so the whole form is redrawn rather
    ''' than just the operation panel, and the order list scrolls to the new OrderIndex.
    ''' </summary>
    Public Sub SimuPut()
        ViewAutoPlayStop()
        If (mSimuData.OperationPut()) Then
            Me.Draw()
            mucOrder.ShowRow(mSimuData.OrderIndex)
        End If
    End Sub
    Public Sub SimuTurnLeft()
        ViewAutoPlayStop()
        If (mSimuData.OperationTurnLeft()) Then mucOperation.Draw()
    End Sub
    Public Sub SimuTurnRight()
        ViewAutoPlayStop()
        If (mSimuData.OperationTurnRight()) Then mucOperation.Draw()
    End Sub
    ''' <summary>
    ''' Clears the recorded operations after an optional confirmation (default Cancel), then rewinds
    ''' to the first move.
    ''' </summary>
    Public Sub SimuClearOperation(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("操作をクリアしますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        mSimuData.ClearOperation()
        ViewMoveFirst()
    End Sub
    Public Sub EditChangeOrderCount()
        ViewAutoPlayStop()
        ' The dialog is seeded with the current count, and a negative result is clamped to 0.
        ' Example: with 10 entries, entering 12 appends two empty COrderData, and entering 7
        ' removes entries 9, 8 and 7 from the end. An unchanged count makes no change and no
        ' redraw.
        Using dialog As New frmEditOrderCount(mSimuData.Order.Count)
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                Dim order As COrder = mSimuData.Order
                Dim orderCount As Integer = Math.Max(0, dialog.OrderCount)
                Select Case True
                    Case orderCount > order.Count
                        While (orderCount > order.Count)
                            order.Add(New COrderData)
                        End While
                        order.CountFix()
                        ViewMoveFirst()
                    Case orderCount < order.Count
                        While (orderCount < order.Count)
                            order.RemoveAt(order.Count - 1)
                        End While
                        order.CountFix()
                        ViewMoveFirst()
                End Select
            End If
        End Using
    End Sub
    Public Sub SimuMakeRandomOrder()
        ViewAutoPlayStop()
        ' The dialog is given the current COrder itself. On OK this form only rewinds and redraws;
        ' any change to the order is left to the dialog.
        Using dialog As New frmSimuRandomOrder(mSimuData.Order)
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                Me.ViewMoveFirst()
            End If
        End Using
    End Sub
    Public Sub SimuOjyamaInsert()
        ViewAutoPlayStop()
        Using dialog As New frmSimuOjyamaFall
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                Dim orderData As COrderData = dialog.OrderData
                Dim i As Integer
                With mSimuData
                    If Not .OperationLock Then
                        '未操作の場合：現在の位置に差し込む
                        i = .OrderIndex
                    Else
                        '操作済の場合：次の位置に差し込む
                        i = .OrderIndex + 1
                    End If
                    ' Guards a negative OrderIndex. An empty order or an index at or past the end
                    ' appends instead of inserting, so InsertOrderData only ever receives an index
                    ' inside the list.
                    If i < 0 Then i = 0
                    If .Order.Count <= 0 OrElse i >= .Order.Count Then
                        .Order.Add(orderData)
                        i = .Order.Count - 1
                    Else
                        .InsertOrderData(i, orderData)
                    End If
                End With
                Me.Draw()   'Operationの再描画も兼ねる
                mucOrder.ShowRow(i)
            End If
        End Using
    End Sub
    Public Sub SimuOjyamaDelete()
        ViewAutoPlayStop()
        With mSimuData
            ' Acts only on the entry at the current OrderIndex, and only when its Puyo1 is 6. Any
            ' other entry, or an index outside the list, returns silently without a redraw.
            Dim i As Integer = .OrderIndex
            If (i < 0) OrElse (i >= .Order.Count) Then Exit Sub
            Dim orderData As COrderData = .Order(i)
            If (orderData.Puyo1 <> 6) Then Exit Sub
            .DeleteOrderData(i)
            Me.Draw()   'Operationの再描画も兼ねる
            ' The row shown is clamped to the new last index. Example: with 5 entries, deleting
            ' index 4 leaves 4 entries, so row 3 is shown. If the list becomes empty, -1 is
            ' passed.
            mucOrder.ShowRow(Math.Min(i, .Order.Count - 1))
        End With
    End Sub
    Public Sub SimuSetFirst()
        ViewAutoPlayStop()
        ' Always asks for confirmation, defaulting to Cancel, because dropping the earlier moves
        ' cannot be undone here.
        If MessageBox.Show("現在のぷよ譜の位置を初期位置に設定しますか？", Me.Text, System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.OK Then Exit Sub

        With mSimuData
            '現在の手数までのぷよ図、ツモを削除する。
            .Move(.OrderIndex)
            .StartField = .Field.Copy

            Dim i As Integer = .OrderIndex
            ' Deletes index 0 each time because every deletion shifts the rest up. Example:
            ' OrderIndex 3 removes the first three entries, and the former fourth entry becomes
            ' entry 0. OrderIndex 0 removes nothing.
            For j As Integer = 0 To i - 1
                .DeleteOrderData(0)
            Next
        End With
        ViewMoveFirst()
    End Sub
#End Region

#Region "[閲覧]"
    ''' <summary>
    ''' All navigation commands share one pattern: stop auto-play, move the data, redraw, then
    ''' scroll the order list to the data's OrderIndex. Stopping first means any manual navigation
    ''' cancels playback.
    ''' </summary>
    Public Sub ViewMoveFirst()
        ViewAutoPlayStop()
        mSimuData.MoveFirst()
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
    Public Sub ViewMovePrevious()
        ViewAutoPlayStop()
        mSimuData.MovePrevious()
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
    Public Sub ViewMoveNext()
        ViewAutoPlayStop()
        mSimuData.MoveNext()
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
    Public Sub ViewMoveLast()
        ViewAutoPlayStop()
        mSimuData.MoveLast()
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
    Public Sub ViewMove(ByVal orderIndex As Integer)
        ViewAutoPlayStop()
        ' The order list scrolls to the data's OrderIndex after the move, not to the orderIndex
        ' argument.
        mSimuData.Move(orderIndex)
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
    ''' <summary>
    ''' A level of 0 or less stops the timer without going through ViewAutoPlayStop; mAutoPlayNo
    ''' still takes the value given.
    ''' </summary>
    Public Sub ViewAutoPlayStart(ByVal autoPlayNo As Integer)
        mAutoPlayNo = autoPlayNo
        If (autoPlayNo > 0) Then
            ' PlaybackSpeed is clamped to 1 through 5000, so the division below never divides by
            ' zero and stays positive for any level of 1 or more.
            Dim playSpeed As Integer = Math.Min(5000, Math.Max(1, mConfig.View.PlaybackSpeed))
            ' Integer division, floored at 1 ms. Example: speed 100 at level 5 gives 50000 \ 100 =
            ' 500, then 500 \ 5 = 100 ms per step. Speed 5000 at level 10 gives 10 \ 10 = 1 ms,
            ' and speed 1 at level 1 gives 50000 ms.
            mAutoPlayInterval = Math.Max(1, 50000 \ playSpeed \ autoPlayNo)
            Me.timAutoPlay.Interval = mAutoPlayInterval
            Me.timAutoPlay.Enabled = True
        Else
            mAutoPlayInterval = 0
            Me.timAutoPlay.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Also resets the level and the interval, so Pause cannot resume afterwards and SpeedUp starts
    ''' again from level 1.
    ''' </summary>
    Public Sub ViewAutoPlayStop()
        Me.timAutoPlay.Enabled = False
        mAutoPlayNo = 0
        mAutoPlayInterval = 0
    End Sub
    Public Sub ViewAutoPlayPause()
        ' Resumes with the interval of the last start. After a stop the interval is 0, so this
        ' does not restart playback.
        If (Me.timAutoPlay.Enabled) Then
            Me.timAutoPlay.Enabled = False
        ElseIf (mAutoPlayInterval > 0) Then
            Me.timAutoPlay.Enabled = True
        End If
    End Sub
    Public Sub ViewAutoPlaySpeedDown()
        ' When not playing (level 0 or less), this steps back one move instead. At level 1 it
        ' calls ViewAutoPlayStart(0), which turns the timer off and leaves the level at 0.
        If (mAutoPlayNo <= 0) Then
            ViewMovePrevious()
        Else
            ViewAutoPlayStart(mAutoPlayNo - 1)
        End If
    End Sub
    Public Sub ViewAutoPlaySpeedUp()
        ' The level is capped at 10, where the call restarts at 10 with a freshly computed
        ' interval. From level 0 it starts playback at level 1.
        If (mAutoPlayNo >= 10) Then
            ViewAutoPlayStart(10)
        Else
            ViewAutoPlayStart(mAutoPlayNo + 1)
        End If
    End Sub
#End Region

#Region "[なぞぷよ]"
    Public Sub NazoSettings()
        ViewAutoPlayStop()
        ' The dialog starts from the current settings. On OK its result replaces mSimuData.Nazo,
        ' and the view rewinds so the puzzle labels and panels redraw from the start.
        Using dialog As New frmNazoSettings(mSimuData.Nazo)
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                mSimuData.Nazo = dialog.Nazo
                Me.ViewMoveFirst()
            End If
        End Using
    End Sub
    Public Sub NazoCheckAnswer()
        ViewAutoPlayStop()
        ' The answer check is opened by the parent with this document's data and title. Without a
        ' frmMDIParent nothing happens.
        Dim mdip As frmMDIParent = GetMDIParentForm()
        If (mdip Is Nothing) Then Exit Sub
        mdip.NewNazoCheckAnswerForm(mSimuData, Me.Text)
    End Sub
    Public Sub MetaSettings()
        ViewAutoPlayStop()
        Using dialog As New frmMetaSettings(mSimuData, Me.Text)
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                ' Only the score panel is redrawn after OK; the dialog receives the data itself,
                ' and this form applies no other change.
                mucScore.Draw()
            End If
        End Using
    End Sub
#End Region

#Region "その他"
    Public Sub ChangeDrawSize()
        ViewAutoPlayStop()
        ' Resizing is delegated to the parent, which receives this form. Without a frmMDIParent
        ' nothing happens.
        Dim mdip As frmMDIParent = Me.GetMDIParentForm()
        If (mdip Is Nothing) Then Exit Sub
        mdip.ChangeDrawSize(Me)
    End Sub
#End Region

#Region "[操作関連制御]"
    ''' <summary>
    ''' Restores from a Copy of mBaseData rather than the snapshot itself, so the snapshot stays a
    ''' separate object from the data being edited. The controls are rebound because they still hold
    ''' the old instance. ChangeMode then reapplies the saved mode, and the view rewinds.
    ''' </summary>
    Public Sub ReturnSimuData(ByVal showMessage As Boolean)
        ViewAutoPlayStop()
        If showMessage Then
            Dim ret As DialogResult = MessageBox.Show("最後に保存した状態に復帰しますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If (ret <> Windows.Forms.DialogResult.OK) Then Exit Sub
        End If
        mSimuData = mBaseData.Copy()
        SetSimuData(mSimuData)
        ChangeMode(mSimuData.Mode)
        ViewMoveFirst()
    End Sub

    Public Sub OrderListPrev()
        ViewAutoPlayStop()
        ' Switches to the previous order list and redraws. Unlike move navigation, it does not
        ' call ShowRow afterwards; the order list is only redrawn by Draw.
        mSimuData.OrderListPrev()
        Draw()
    End Sub
    Public Sub OrderListNext()
        ViewAutoPlayStop()
        mSimuData.OrderListNext()
        Draw()
    End Sub
    Public Sub OrderListMove()
        ViewAutoPlayStop()
        ' The dialog works with 1-based numbers. Example: current index 0 is shown as 1, and
        ' choosing 3 sets index 2. The chosen number is used without a range check here, and the
        ' view then rewinds.
        Dim orderCount As Integer = mSimuData.OrderList.Count
        Dim orderIndex As Integer = mSimuData.OrderListIndex
        Using dialog As New frmOrderListNo(orderIndex + 1, orderCount)
            Dim ret As DialogResult = dialog.ShowDialog(Me)
            If (ret = Windows.Forms.DialogResult.OK) Then
                Dim index As Integer = dialog.OrderListNo - 1
                mSimuData.OrderListIndex = index
                ViewMoveFirst()
            End If
        End Using
    End Sub
#End Region

#Region "Draw"
    '再描画
    Private Sub Draw()
        ' The lock on the form serializes overlapping Draw calls so the controls are never redrawn
        ' by two callers at once. The field and order panels use DrawAll(True) for a full redraw;
        ' the others use Draw.
        SyncLock (Me)
            mucSelect.Draw()
            mucOperation.Draw()
            mucField.DrawAll(True)
            mucNext1P.Draw()
            mucNext2P.Draw()
            mucScore.Draw()
            mucYokoku.Draw()
            mucOrderList.Draw()
            mucOrder.DrawAll(True)
            mlblNazoTitle.Draw()
            mlblNazoInfo.Draw()
        End SyncLock
    End Sub
#End Region

#Region "操作"
    ''' <summary>
    ''' Mode keys are checked first, so a key bound to a mode change wins over any binding in the
    ''' current mode's handler. Returning True marks the key as handled. Otherwise normal dialog key
    ''' processing, such as focus navigation, runs.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        '共通キーの処理
        '  モード変更
        If (KeyPressMode(keyData)) Then Return True
        '各モード毎のキーの処理
        Select Case Me.mSimuData.Mode
            Case CSimuData.EMode.Edit
                If (KeyPressEdit(keyData)) Then Return True
            Case CSimuData.EMode.Simu
                If (KeyPressSimu(keyData)) Then Return True
            Case CSimuData.EMode.Nazo
                If (KeyPressNazo(keyData)) Then Return True
            Case CSimuData.EMode.View
                If (keyPressView(keyData)) Then Return True
        End Select
        Return MyBase.ProcessDialogKey(keyData)
    End Function
    ''' <summary>
    ''' The key bindings come from App.Config.KeyConfig, not from the mConfig passed to the
    ''' constructor. The first matching binding picks the mode, and ChangeMode then rewinds to the
    ''' first move.
    ''' </summary>
    Private Function KeyPressMode(ByVal keyData As Keys) As Boolean
        Dim isDone As Boolean = False
        If (Not isDone) Then
            With App.Config.KeyConfig.ModeChange
                Select Case True
                    Case .ModeEdit.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeMode(CSimuData.EMode.Edit)
                    Case .ModeSimu.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeMode(CSimuData.EMode.Simu)
                    Case .ModeView.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeMode(CSimuData.EMode.View)
                    Case .ModeNazo.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeMode(CSimuData.EMode.Nazo)
                End Select
            End With
        End If
        Return isDone
    End Function
    '編集モード
    Private Function KeyPressEdit(ByVal keyData As Keys) As Boolean
        ' Checks groups in order: actions, navigation, palette, then field or order editing. Each
        ' group runs only if nothing earlier set isDone. Field and order editing are mutually
        ' exclusive, with order editing also requiring KeyEditOrder.
        Dim isDone As Boolean = False

        '１マス入替／ツモ位置の相互移動
        If (Not isDone) Then
            With App.Config.KeyConfig.EditAction
                Select Case True
                    Case .ChangeFieldOrder.keyCodeExists(keyData)
                        isDone = True
                        If (Not mucField.KeyEditField) Then
                            mucField.KeyEditField = True
                        Else
                            mucOrder.KeyEditOrder = True
                        End If
                    Case .ClearField.keyCodeExists(keyData)
                        isDone = True
                        Me.EditClearField(True)
                    Case .ClearOrder.keyCodeExists(keyData)
                        isDone = True
                        Me.EditClearOrder(True)
                    Case .ChangeOrderCount.keyCodeExists(keyData)
                        isDone = True
                        Me.EditChangeOrderCount()
                    Case .ClearOperation.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuClearOperation(True)
                    Case .RandomOrder.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMakeRandomOrder()
                End Select
            End With
        End If
        '初期表示に戻す／前に戻す／進める／最終に進める
        If (Not isDone) Then
            With App.Config.KeyConfig.EditPlay
                Select Case True
                    Case .MoveFirst.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveFirst()
                    Case .MovePrevious.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMovePrevious()
                    Case .MoveNext.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveNext()
                    Case .MoveLast.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveLast()
                End Select
            End With
        End If
        'セレクトコントロールパネル
        If (Not isDone) Then
            ' The palette group never sets isDone. A palette key still falls through to the field
            ' or order editing below and may be used there as well; if nothing claims it, the
            ' method returns False and base key processing also sees it.
            With App.Config.KeyConfig.EditSelect
                '色：フィールド／おじゃま／終端
                Select Case True
                    Case .PuyoS.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 0
                    Case .PuyoR.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 1
                    Case .PuyoG.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 2
                    Case .PuyoB.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 3
                    Case .PuyoY.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 4
                    Case .PuyoP.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 5
                    Case .PuyoO.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 6
                    Case .PuyoW.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 7
                    Case .PuyoT.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 8
                    Case .PuyoK.keyCodeExists(keyData)
                        mucSelect.SelectPuyo = 9
                End Select
                '数字
                Select Case True
                    Case .Num0.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 0
                    Case .Num1.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 1
                    Case .Num2.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 2
                    Case .Num3.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 3
                    Case .Num4.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 4
                    Case .Num5.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 5
                    Case .Num6.keyCodeExists(keyData)
                        mucSelect.SelectNumber = 6
                End Select
                '方向
                Select Case True
                    Case .DirU.keyCodeExists(keyData)
                        mucSelect.SelectDirection = 0
                    Case .DirR.keyCodeExists(keyData)
                        mucSelect.SelectDirection = 1
                    Case .DirD.keyCodeExists(keyData)
                        mucSelect.SelectDirection = 2
                    Case .DirL.keyCodeExists(keyData)
                        mucSelect.SelectDirection = 3
                End Select
                '終端
                Select Case True
                    Case .EndN.keyCodeExists(keyData)
                        mucSelect.SelectEndFlag = 0
                    Case .EndW.keyCodeExists(keyData)
                        mucSelect.SelectEndFlag = 1
                    Case .EndL.keyCodeExists(keyData)
                        mucSelect.SelectEndFlag = 2
                    Case .EndE.keyCodeExists(keyData)
                        mucSelect.SelectEndFlag = 3
                End Select
            End With
        End If

        'フィールドぷよの編集
        If (mucField.KeyEditField) Then
            '各方向へ移動（上下左右／最上下左右）
            If (Not isDone) Then
                ' Cursor movement, insert, delete and back in the field are handled by the field
                ' control and use its selected cell. The Insert key inserts the value 0.
                With App.Config.KeyConfig.EditField
                    Select Case True
                        Case .MoveLeft.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveLeft()
                        Case .MoveRight.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveRight()
                        Case .MoveUp.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveUp()
                        Case .MoveDown.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveDown()
                        Case .MoveFirst.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveFirst()
                        Case .MoveLast.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMoveLast()
                        Case .MovePageUp.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMovePageUp()
                        Case .MovePageDown.keyCodeExists(keyData)
                            isDone = True
                            mucField.KeyMovePageDown()
                        Case .Insert.keyCodeExists(keyData)
                            isDone = True
                            mucField.InsertFieldPuyo(0)
                        Case .Delete.keyCodeExists(keyData)
                            isDone = True
                            mucField.DeleteFieldPuyo()
                        Case .Back.keyCodeExists(keyData)
                            isDone = True
                            mucField.BackFieldPuyo()
                    End Select
                End With
            End If
            '変更（ぷよ種類）
            If (Not isDone) Then
                ' -1 means no key matched. PuyoSelect uses the palette's current choice, so a key
                ' bound to several kinds resolves to the first matching case.
                Dim puyoNo As Integer = -1
                With App.Config.KeyConfig.EditField
                    Select Case True
                        Case .PuyoS.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 0
                        Case .PuyoR.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 1
                        Case .PuyoG.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 2
                        Case .PuyoB.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 3
                        Case .PuyoY.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 4
                        Case .PuyoP.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 5
                        Case .PuyoO.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 6
                        Case .PuyoW.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 7
                        Case .PuyoT.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 8
                        Case .PuyoK.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = 9
                        Case .PuyoSelect.keyCodeExists(keyData)
                            isDone = True
                            puyoNo = Me.mucSelect.SelectPuyo
                    End Select
                    If (puyoNo >= 0) Then
                        Me.mucField.ChangeFieldPuyo(puyoNo)
                    End If
                End With
            End If

        Else
            'ツモぷよの編集
            If (mucOrder.KeyEditOrder) Then
                '各方向へ移動（上下左右／最上下左右）
                If (Not isDone) Then
                    ' Same navigation set as the field, applied to the order panel. The Insert key
                    ' adds a new empty COrderData at the panel's current position.
                    With App.Config.KeyConfig.EditOrder
                        Select Case True
                            Case .MoveLeft.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveLeft()
                            Case .MoveRight.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveRight()
                            Case .MoveUp.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveUp()
                            Case .MoveDown.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveDown()
                            Case .MoveFirst.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveFirst()
                            Case .MoveLast.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMoveLast()
                            Case .MovePageUp.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMovePageUp()
                            Case .MovePageDown.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.KeyMovePageDown()
                            Case .Insert.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.InsertOrderData(New COrderData)
                            Case .Delete.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.DeleteOrderData()
                            Case .Back.keyCodeExists(keyData)
                                isDone = True
                                mucOrder.BackOrderData()
                        End Select
                    End With
                End If
                '変更（ぷよ種類、個数、方向、終端）
                If (Not isDone) Then
                    ' The four values are resolved independently, so one key bound in several
                    ' groups can set more than one at once. Each stays -1 when its group did not
                    ' match, and the Select keys copy the palette's current value.
                    Dim puyoNo As Integer
                    Dim numNo As Integer
                    Dim dirNo As Integer
                    Dim endNo As Integer
                    With App.Config.KeyConfig.EditOrder
                        '種類ぷよ種類（ぷよ１）
                        puyoNo = -1
                        Select Case True
                            Case .PuyoS.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 0
                            Case .PuyoR.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 1
                            Case .PuyoG.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 2
                            Case .PuyoB.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 3
                            Case .PuyoY.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 4
                            Case .PuyoP.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 5
                            Case .PuyoO.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = 6
                            Case .PuyoSelect.keyCodeExists(keyData)
                                isDone = True
                                puyoNo = Me.mucSelect.SelectPuyo
                        End Select
                        '数量
                        numNo = -1
                        Select Case True
                            Case .Num0.keyCodeExists(keyData)
                                isDone = True
                                numNo = 0
                            Case .Num1.keyCodeExists(keyData)
                                isDone = True
                                numNo = 1
                            Case .Num2.keyCodeExists(keyData)
                                isDone = True
                                numNo = 2
                            Case .Num3.keyCodeExists(keyData)
                                isDone = True
                                numNo = 3
                            Case .Num4.keyCodeExists(keyData)
                                isDone = True
                                numNo = 4
                            Case .Num5.keyCodeExists(keyData)
                                isDone = True
                                numNo = 5
                            Case .Num6.keyCodeExists(keyData)
                                isDone = True
                                numNo = 6
                            Case .NumSelect.keyCodeExists(keyData)
                                isDone = True
                                numNo = Me.mucSelect.SelectNumber
                        End Select
                        '方向
                        dirNo = -1
                        Select Case True
                            Case .DirU.keyCodeExists(keyData)
                                isDone = True
                                dirNo = 0
                            Case .DirR.keyCodeExists(keyData)
                                isDone = True
                                dirNo = 1
                            Case .DirD.keyCodeExists(keyData)
                                isDone = True
                                dirNo = 2
                            Case .DirL.keyCodeExists(keyData)
                                isDone = True
                                dirNo = 3
                            Case .DirSelect.keyCodeExists(keyData)
                                isDone = True
                                dirNo = Me.mucSelect.SelectDirection
                        End Select
                        '終端
                        endNo = -1
                        Select Case True
                            Case .EndN.keyCodeExists(keyData)
                                isDone = True
                                endNo = 0
                            Case .EndW.keyCodeExists(keyData)
                                isDone = True
                                endNo = 1
                            Case .EndL.keyCodeExists(keyData)
                                isDone = True
                                endNo = 2
                            Case .EndE.keyCodeExists(keyData)
                                isDone = True
                                endNo = 3
                            Case .EndSelect.keyCodeExists(keyData)
                                isDone = True
                                endNo = Me.mucSelect.SelectEndFlag
                        End Select
                    End With
                    ' ChangeOrderData is called once, with every unmatched part passed as -1, and
                    ' only when at least one part is 0 or more.
                    If (puyoNo >= 0 OrElse numNo >= 0 OrElse dirNo >= 0 OrElse endNo >= 0) Then
                        Me.mucOrder.ChangeOrderData(puyoNo, numNo, dirNo, endNo)
                    End If
                End If

            End If
        End If

        Return isDone
    End Function

    'シミュレートモード
    Private Function KeyPressSimu(ByVal keyData As Keys) As Boolean
        ' Simulation keys: navigation first, then the operation panel actions, then order entry
        ' insert and delete at the current move. Each action method stops auto-play itself.
        Dim isDone As Boolean = False
        '初期表示に戻す／前に戻す／進める／最終に進める
        If (Not isDone) Then
            With App.Config.KeyConfig.SimuPlay
                Select Case True
                    Case .MoveFirst.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveFirst()
                    Case .MovePrevious.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMovePrevious()
                    Case .MoveNext.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveNext()
                    Case .MoveLast.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveLast()
                End Select
            End With
        End If
        '操作パネル
        If (Not isDone) Then
            With App.Config.KeyConfig.SimuAction
                Select Case True
                    '左・右・右まわし・左まわし・置く操作
                    Case .OperationMoveLeft.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMoveLeft()
                    Case .OperationMoveRight.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMoveRight()
                    Case .OperationTurnLeft.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuTurnLeft()
                    Case .OperationTurnRight.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuTurnRight()
                    Case .OperationPut.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuPut()
                    Case .ClearOperation.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuClearOperation(True)
                    Case .RandomOrder.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMakeRandomOrder()
                    ' Toggles the stored preference. In Simu the order panels hide or show at
                    ' once, because ChangeOrderVisible applies the preference in this mode.
                    Case .OrderVisible.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeOrderVisible(Not Me.mOrderVisible)
                    Case .SetFirst.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuSetFirst()
                End Select
            End With
        End If
        'ツモパネル
        If (Not isDone) Then
            '挿入
            With App.Config.KeyConfig.SimuAction
                Select Case True
                    ' Insert and delete act on the current move, as described in SimuOjyamaInsert
                    ' and SimuOjyamaDelete.
                    Case .OjyamaInsert.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuOjyamaInsert()
                    Case .OjyamaDelete.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuOjyamaDelete()
                End Select
            End With
        End If

        Return isDone
    End Function
    '閲覧モード
    Private Function keyPressView(ByVal keyData As Keys) As Boolean
        ' View keys: navigation, then auto-play control. Play1 to Play10 map directly to levels 1
        ' to 10; Stop, Pause and the speed keys go through the shared auto-play methods.
        Dim isDone As Boolean = False
        '初期表示に戻す／前に戻す／進める／最終に進める
        If (Not isDone) Then
            With App.Config.KeyConfig.ViewPlay
                Select Case True
                    Case .MoveFirst.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveFirst()
                    Case .MovePrevious.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMovePrevious()
                    Case .MoveNext.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveNext()
                    Case .MoveLast.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveLast()
                End Select
            End With
        End If
        '自動再生制御コントロールパネル
        If (Not isDone) Then
            With App.Config.KeyConfig.ViewAction
                Select Case True
                    Case .Play1.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(1)
                    Case .Play2.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(2)
                    Case .Play3.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(3)
                    Case .Play4.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(4)
                    Case .Play5.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(5)
                    Case .Play6.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(6)
                    Case .Play7.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(7)
                    Case .Play8.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(8)
                    Case .Play9.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(9)
                    Case .Play10.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStart(10)
                    Case .Stop.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayStop()
                    Case .Pause.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlayPause()
                    Case .SpeedDown.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlaySpeedDown()
                    Case .SpeedUp.keyCodeExists(keyData)
                        isDone = True
                        ViewAutoPlaySpeedUp()
                    Case .OrderVisible.keyCodeExists(keyData)
                        isDone = True
                        Me.ChangeOrderVisible(Not Me.mOrderVisible)
                End Select
            End With
        End If

        Return isDone
    End Function

    Private Function KeyPressNazo(ByVal keyData As Keys) As Boolean
        ' The puzzle mode key set covers navigation and the operation panel only. Random order,
        ' set-first, order visibility and order entry insert and delete have no bindings here.
        Dim isDone As Boolean = False
        '初期表示に戻す／前に戻す／進める／最終に進める
        If (Not isDone) Then
            With App.Config.KeyConfig.NazoPlay
                Select Case True
                    Case .MoveFirst.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveFirst()
                    Case .MovePrevious.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMovePrevious()
                    Case .MoveNext.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveNext()
                    Case .MoveLast.keyCodeExists(keyData)
                        isDone = True
                        Me.ViewMoveLast()
                End Select
            End With
        End If
        '操作パネル
        If (Not isDone) Then
            With App.Config.KeyConfig.NazoAction
                Select Case True
                    '左・右・右まわし・左まわし・置く操作
                    Case .OperationMoveLeft.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMoveLeft()
                    Case .OperationMoveRight.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuMoveRight()
                    Case .OperationTurnLeft.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuTurnLeft()
                    Case .OperationTurnRight.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuTurnRight()
                    Case .OperationPut.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuPut()
                    Case .ClearOperation.keyCodeExists(keyData)
                        isDone = True
                        Me.SimuClearOperation(True)
                End Select
            End With
        End If
        Return isDone
    End Function
#End Region

#Region "Tick関連"
    Private Sub timAutoPlay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timAutoPlay.Tick
        ' Calls the data's MoveNext directly rather than ViewMoveNext, because ViewMoveNext would
        ' stop the timer. When MoveNext returns False, playback stops, but the form still redraws
        ' and scrolls for that tick.
        If (Not mSimuData.MoveNext()) Then ViewAutoPlayStop()
        Draw()
        mucOrder.ShowRow(mSimuData.OrderIndex)
    End Sub
#End Region

#Region "Button関連"
    ''' <summary>
    ''' Shared by the Edit and View button bars, so both give the same navigation and auto-play
    ''' behaviour. The play buttons start levels 1 to 3.
    ''' </summary>
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.MoveFirstClick, mucViewButton.MoveFirstClick
        ViewMoveFirst()
    End Sub
    Private Sub btnMovePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.MovePrevClick, mucViewButton.MovePrevClick
        ViewMovePrevious()
    End Sub
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.MoveNextClick, mucViewButton.MoveNextClick
        ViewMoveNext()
    End Sub
    Private Sub btnPlayPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.PlayWaitClick, mucViewButton.PlayWaitClick
        ViewAutoPlayPause()
    End Sub
    Private Sub btnPlay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.Play1Click, mucViewButton.Play1Click
        ViewAutoPlayStart(1)
    End Sub
    Private Sub btnPlay2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.Play2Click, mucViewButton.Play2Click
        ViewAutoPlayStart(2)
    End Sub
    Private Sub btnPlay3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucEditButton.Play3Click, mucViewButton.Play3Click
        ViewAutoPlayStart(3)
    End Sub
    ''' <summary>
    ''' The Simu button bar has its own handlers. It offers no auto-play, only navigation and the
    ''' piece operations.
    ''' </summary>
    Private Sub ucSimuButton_MoveFirstClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.MoveFirstClick
        ViewMoveFirst()
    End Sub
    Private Sub ucSimuButton_MovePrevClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.MovePrevClick
        ViewMovePrevious()
    End Sub
    Private Sub ucSimuButton_MoveNextClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.MoveNextClick
        ViewMoveNext()
    End Sub

    Private Sub ucSimuButton_LeftClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.LeftClick
        SimuMoveLeft()
    End Sub
    Private Sub ucSimuButton_RightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.RightClick
        SimuMoveRight()
    End Sub
    Private Sub ucSimuButton_TurnLeftClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.TurnLeftClick
        SimuTurnLeft()
    End Sub
    Private Sub ucSimuButton_TurnRightClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.TurnRightClick
        SimuTurnRight()
    End Sub
    Private Sub ucSimuButton_PutClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucSimuButton.PutClick
        SimuPut()
    End Sub
    ''' <summary>
    ''' Opens the puzzle settings dialog, the same path as NazoSettings.
    ''' </summary>
    Private Sub btnNazo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbtnNazo.Click
        NazoSettings()
    End Sub
#End Region

#Region "Config変更"
    Private Sub mConfig_ConfigChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mConfig.ConfigChanged
        ' Rebinds the skin only when the config now returns a different bitmap object, and then
        ' redraws everything. SetConfig runs with initFlag False, so the order visibility
        ' preference is kept. The next panels are redrawn because their count or visibility may
        ' have changed.
        If (mConfig Is Nothing) Then Exit Sub
        Dim bmpNew As Bitmap = mConfig.Skin.ImageBitmap16
        If (mBitmap IsNot bmpNew) Then
            mBitmap = bmpNew
            SetBitmap(mBitmap)
            Me.Draw()
        End If
        SetConfig(mConfig, False)
        mucNext1P.Draw()
        mucNext2P.Draw()
    End Sub
#End Region

#Region "Menu Event"
    Private Sub ucMode_ModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mucMode.ModeChanged
        ' Reached when the selector's mode changes. Passing the selector's own Mode makes
        ' ChangeMode see a match and perform the full layout switch.
        ChangeMode(mucMode.Mode)
    End Sub
    Private Sub ucOrderList_OrderListPrev(ByVal sender As Object, ByVal e As System.EventArgs) Handles mucOrderList.OrderListPrev
        OrderListPrev()
    End Sub
    Private Sub ucOrderList_OrderListNext(ByVal sender As Object, ByVal e As System.EventArgs) Handles mucOrderList.OrderListNext
        OrderListNext()
    End Sub
    Private Sub ucOrder_OrderMouseClick(ByVal sender As System.Object, ByVal e As UCOrder.OrderMouseEventArgs) Handles mucOrder.OrderMouseClick
        ' A jump to a move happens only for a valid OrderIndex with DataIndex -2, and only outside
        ' Edit mode. In Edit the click is left to the order control. The jump moves the data and
        ' redraws but does not stop auto-play.
        If (0 <= e.OrderIndex AndAlso e.OrderIndex < mSimuData.Order.Count AndAlso e.DataIndex = -2) Then
            Select Case mSimuData.Mode
                Case CSimuData.EMode.Edit
                    '特に処理なし
                Case Else
                    mSimuData.Move(e.OrderIndex)
                    Draw()
            End Select
        End If
        ' A right click opens the context menu whether or not the jump above happened.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                cmenu.Show()
        End Select
    End Sub
    Private Sub ucOrder_OrderPuyoChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mucOrder.OrderPuyoChanged
        '再描画領域（ツモのみ選択時）
        '  オペレーション／ネクスト１／ネクスト２
        mucOperation.Draw()
        ' After an order entry is edited, only the panels that show upcoming pieces are redrawn,
        ' not the field.
        mucNext1P.Draw()
        mucNext2P.Draw()
    End Sub
#End Region

#Region "ContextMenu"
    Private Sub cmenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmenu.Opening
        ' The menu is rebuilt on every opening from CMenuItemChild, so its items reflect this
        ' form's current state.
        cmenu.Items.Clear()
        CMenuItemChild.SetContextMenuItems(cmenu.Items, Me)
    End Sub
    Private Sub cmenu_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmenu.Closed
        ' After closing, the items are cleared and a single "-" placeholder is left, so the strip
        ' is not empty until the next opening rebuilds it.
        cmenu.Items.Clear()
        cmenu.Items.Add("-")
    End Sub
#End Region

End Class
