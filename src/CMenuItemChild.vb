''' <summary>
''' Builds WinForms menu items for an MDI child form and sends their clicks back to that form. Each
''' public builder reads the form's current mode and state and appends items to a
''' ToolStripItemCollection that the caller supplies. For each item it decides whether the item is
''' enabled or checked. Every item is made by MakeToolStripMenuItem, which stores a CAction pairing
''' the form with an EActionType in the item's Tag and connects enabled items to the single shared
''' handler miC_Click. That handler reads back the CAction, switches on the action type and calls
''' the matching form method, showing any exception in an error dialog. SetContextMenuItems combines
''' the other three builders into one menu.
''' </summary>
Public Class CMenuItemChild
#Region "列挙体"


    ''' <summary>メニューの操作アクション項目</summary>
    Private Enum EActionType
        '〈編集〉
        EditChangeFieldOrder = 1    'ぷよ図・ぷよ譜の切り替え
        ''' <summary>
        ''' A member with no explicit value takes the previous member's value plus one. So the edit,
        ''' simulate, nazo and common items run from 1 (EditChangeFieldOrder) to 20
        ''' (ChangeDrawSize). The code here compares them only by identity, so the numbers matter
        ''' only in keeping the blocks apart.
        ''' </summary>
        EditFieldInsert             'ぷよ図の行挿入
        EditFieldDelete             'ぷよ図の行削除
        EditOrderInsert             'ぷよ譜の行挿入
        EditOrderDelete             'ぷよ譜の行削除
        EditClearField              'ぷよ図をすべてクリア
        EditClearOrder              'ぷよ譜をすべてクリア
        EditChangeOrderCount        'ぷよ譜領域の変更
        EditOrderListAdd            '新しいぷよ譜
        EditOrderListRemove         '現在のぷよ譜の削除
        '〈シミュレート〉
        SimuOrderVisible            'ぷよ譜を隠す
        SimuClearOperation          '操作のクリア
        SimuMakeRandomOrder         'ランダム配色生成
        SimuOjyamaInsert            'おじゃまぷよ降下
        SimuOjyamaDelete            'おじゃまぷよ降下削除
        SimuSetFirst                '初期位置に設定
        '〈なぞぷよ〉
        NazoSettings                'クリア条件設定
        NazoCheckAnswer             'なぞぷよ解答探索
        '〈各モード共通〉
        MetaSettings                '設定
        ChangeDrawSize              '画面表示サイズの変更

        '＜アクション操作＞
        '〈見るモード〉
        ActionMoveFirst = 101       '最初へ移動
        ''' <summary>
        ''' Counting from 101 gives 101 to 104 for the four step moves, well below the pause value
        ''' of 110.
        ''' </summary>
        ActionMovePrevious          '一手戻る
        ActionMoveNext              '一手進める
        ActionMoveLast              '最後へ移動
        ActionViewPause = 110       '一時停止
        ''' <summary>
        ''' Each play member is 110 plus its speed factor (111, 112, 114, 118), which matches the 1,
        ''' 2, 4 and 8 that the click handler passes to ViewAutoPlayStart. The handler passes
        ''' literal speeds and does not derive them from these values.
        ''' </summary>
        ActionViewPlay1 = 111       '再生
        ActionViewPlay2 = 112       '２倍速再生
        ActionViewPlay4 = 114       '４倍速再生
        ActionViewPlay8 = 118       '８倍速再生
        '〈シミュモード〉
        ActionSimuMoveLeft = 121    '移動：左移動
        ''' <summary>
        ''' Counting from 121 gives 121 to 125 for the five piece moves.
        ''' </summary>
        ActionSimuMoveRight         '移動：右移動
        ActionSimuPut               '移動：設置
        ActionSimuTurnLeft          '移動：左回転
        ActionSimuTurnRight         '移動：右回転
        '〈各モード共通〉
        OrderListPrevious = 131     '１つ前のぷよ譜へ
        ''' <summary>
        ''' The order-list actions are 131 to 133.
        ''' </summary>
        OrderListNext               '１つ後のぷよ譜へ
        OrderListMove               'ぷよ譜操作：移動

        '＜モード変更＞
        ModeEdit = 201              '編集モードへ
        ''' <summary>
        ''' Mode changes run from 201 to 204, one for each of the four modes the handler switches
        ''' to.
        ''' </summary>
        ModeSimu                    'シミュレートモードへ
        ModeView                    '再生モードへ
        ModeNazo                    'なぞモードへ
    End Enum

    ''' <summary>メニューの操作アクション項目(付加属性つき)</summary>
    Private Class CAction
        ''' <summary>アクション項目の属するフォーム</summary>
        Private mForm As frmMDIChildBase
        ''' <summary>アクション項目の種類</summary>
        Private mActionType As EActionType

        ''' <summary>アクション項目の属するフォーム</summary>
        ReadOnly Property Form() As frmMDIChildBase
            Get
                Return Me.mForm
            End Get
        End Property
        ''' <summary>アクション項目の種類</summary>
        ReadOnly Property ActionType() As EActionType
            Get
                Return Me.mActionType
            End Get
        End Property

        ''' <summary>付加情報付きアクション項目を作成</summary>
        ''' <param name="frm">アクション項目の属するフォーム</param>
        ''' <param name="actionType">アクション項目の種類</param>
        Public Sub New(ByVal frm As frmMDIChildBase, ByVal actionType As EActionType)
            ' Both values are set only here and exposed read-only. So an item's tag keeps naming
            ' the form it was built for, whichever child form is active when the item is clicked.
            Me.mForm = frm
            Me.mActionType = actionType


        End Sub
    End Class

#End Region


#Region "SetEditMenuItem(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)"
    ''' <summary>ぷよ譜の編集のメニュー項目を設定する</summary>
    ''' <param name="frm">メニュー項目を設定するフォーム</param>
    Public Shared Sub SetEditMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)
        ' Items are only appended to tsic and nothing is cleared here. A caller that rebuilds a
        ' menu must empty the collection first, or items pile up.
        With tsic

            Dim mode As CSimuData.EMode
            Dim isEditMode As Boolean
            Dim isSimuMode As Boolean
            Dim isViewMode As Boolean
            Dim isNazoMode As Boolean
            ' The mode is read once and turned into four flags. The sections below test these
            ' flags so that one item can appear in several modes, for example random colour
            ' generation in both Edit and Simu.
            mode = frm.Mode
            isEditMode = (mode = CSimuData.EMode.Edit)
            isSimuMode = (mode = CSimuData.EMode.Simu)
            isViewMode = (mode = CSimuData.EMode.View)
            isNazoMode = (mode = CSimuData.EMode.Nazo)

            '編集モード時
            If isEditMode Then
                '＜編集＞
                .Add(MakeToolStripMenuItem("ぷよ図・ぷよ譜の切り替え(&T)", frm, EActionType.EditChangeFieldOrder, frm.UseKey))
                ' Inserting a row is enabled whenever the order control accepts editing keys.
                .Add(MakeToolStripMenuItem("行挿入(&I)...", frm, EActionType.EditOrderInsert, frm.OrderControl.KeyEditOrder))
                ' Deleting a row also needs the selection to be on an existing row. For example,
                ' with OrderCount 5, index 4 enables delete and index 5, past the last row,
                ' disables it.
                .Add(MakeToolStripMenuItem("行削除(&D)...", frm, EActionType.EditOrderDelete, frm.OrderControl.KeyEditOrder AndAlso _
                                                                                                frm.OrderControl.SelectedOrderIndex < frm.OrderControl.OrderCount))
                .Add("-")
                ' Both clear items are always enabled in Edit mode, and the handler passes True to
                ' the form's clear methods.
                .Add(MakeToolStripMenuItem("ぷよ図のクリア(&F)...", frm, EActionType.EditClearField, True))
                .Add(MakeToolStripMenuItem("ぷよ譜のクリア(&O)...", frm, EActionType.EditClearOrder, True))
            End If
            ' The hide item is checked while the order is hidden, so its checked state is the
            ' inverse of OrderVisible. The handler flips that same flag.
            If isSimuMode OrElse isViewMode Then
                '＜編集＞
                .Add(MakeToolStripMenuItem("ぷよ譜を隠す(&H)", frm, EActionType.SimuOrderVisible, True, Not frm.OrderVisible))
            End If

            ' This whole block is skipped in View mode; Edit, Simu and Nazo each get a different
            ' subset chosen by the flags. Clearing operations is offered only when the current
            ' order has at least one entry.
            If Not isViewMode Then
                '＜編集＞

                .Add(MakeToolStripMenuItem("操作のクリア(&C)...", frm, EActionType.SimuClearOperation, frm.SimuData.Order.Count > 0))
                If isEditMode Then
                    .Add(MakeToolStripMenuItem("ぷよ譜領域の変更(&T)...", frm, EActionType.EditChangeOrderCount, True))
                End If
                ' This separator is added in Edit, Simu and Nazo alike. In Nazo mode it sits
                ' directly before the Nazo items.
                .Add("-")
                If isEditMode OrElse isSimuMode Then
                    .Add(MakeToolStripMenuItem("ランダム配色の生成(&M)...", frm, EActionType.SimuMakeRandomOrder, True))
                End If
                If isSimuMode Then
                    .Add(MakeToolStripMenuItem("おじゃまぷよ降下(&O)...", frm, EActionType.SimuOjyamaInsert, True))
                    ' Deleting a garbage drop is enabled only when OrderIndex is inside the order
                    ' and that entry's Puyo1 is EPuyo.Ojyama. For example, with 3 entries an index
                    ' of 3 or -1 disables it, and AndAlso stops before the indexer is reached.
                    Dim index As Integer = frm.SimuData.OrderIndex
                    Dim enable2 As Boolean = (0 <= index AndAlso index < frm.SimuData.Order.Count AndAlso frm.SimuData.Order(index).Puyo1 = EPuyo.Ojyama)
                    .Add(MakeToolStripMenuItem("おじゃまぷよ降下削除(&R)...", frm, EActionType.SimuOjyamaDelete, enable2))
                End If
                If isEditMode OrElse isSimuMode Then
                    ' Setting the start position needs OrderIndex above 0, so the item stays
                    ' disabled while on the first step.
                    .Add(MakeToolStripMenuItem("初期位置に設定(&B)...", frm, EActionType.SimuSetFirst, frm.SimuData.OrderIndex > 0))
                End If
                If isEditMode Then
                    .Add(MakeToolStripMenuItem("新しいぷよ譜の追加(&N)...", frm, EActionType.EditOrderListAdd, True))
                    .Add(MakeToolStripMenuItem("現在のぷよ譜の削除(&R)...", frm, EActionType.EditOrderListRemove, True))
                End If

                ' This check is nested inside the non-View block, so the Nazo items appear only in
                ' Nazo mode, after the operation-clear item and the separator.
                If isNazoMode Then
                    '＜なぞぷよ固有＞
                    .Add(MakeToolStripMenuItem("クリア条件設定(&Q)...", frm, EActionType.NazoSettings, True))
                    .Add(MakeToolStripMenuItem("なぞぷよ解答探索(&A)...", frm, EActionType.NazoCheckAnswer, True))
                End If
            End If

            ' The closing group of draw size and settings is added in every mode, View included.
            .Add("-")
            .Add(MakeToolStripMenuItem("表示サイズ変更(&K)", frm, EActionType.ChangeDrawSize, True))
            .Add(MakeToolStripMenuItem("設定(&S)...", frm, EActionType.MetaSettings, True))

        End With
    End Sub
#End Region

#Region "SetActionMenuItem(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)"
    ''' <summary>各種操作のメニュー項目を設定する</summary>
    ''' <param name="frm">メニュー項目を設定するフォーム</param>
    Public Shared Sub SetActionMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)
        ' Returns without adding anything when there is no form.
        If frm Is Nothing Then Exit Sub

        With tsic
            Dim simudata As CSimuData
            Dim withViewMode As Boolean
            Dim withSimuMode As Boolean
            simudata = frm.SimuData
            withViewMode = False
            withSimuMode = False

            ' Edit and View share the playback group, and Simu and Nazo share the piece-move
            ' group. A mode outside these four gets neither, which leaves only the step and
            ' order-list items.
            Select Case frm.Mode
                Case CSimuData.EMode.Edit, CSimuData.EMode.View
                    withViewMode = True
                Case CSimuData.EMode.Simu, CSimuData.EMode.Nazo
                    withSimuMode = True
            End Select

            ' The four step items are always enabled here, whatever the current position is.
            .Add(MakeToolStripMenuItem("最初(&F)", frm, EActionType.ActionMoveFirst, True))
            .Add(MakeToolStripMenuItem("戻る(&P)", frm, EActionType.ActionMovePrevious, True))
            .Add(MakeToolStripMenuItem("進む(&N)", frm, EActionType.ActionMoveNext, True))
            .Add(MakeToolStripMenuItem("最後(&E)", frm, EActionType.ActionMoveLast, True))

            If withSimuMode Then
                .Add("-")
                .Add(MakeToolStripMenuItem("左移動(&L)", frm, EActionType.ActionSimuMoveLeft, True))
                .Add(MakeToolStripMenuItem("右移動(&R)", frm, EActionType.ActionSimuMoveRight, True))
                .Add(MakeToolStripMenuItem("設置(&D)", frm, EActionType.ActionSimuPut, True))
                .Add(MakeToolStripMenuItem("左回転(&Z)", frm, EActionType.ActionSimuTurnLeft, True))
                .Add(MakeToolStripMenuItem("右回転(&X)", frm, EActionType.ActionSimuTurnRight, True))
            End If
            If withViewMode Then
                .Add("-")
                .Add(MakeToolStripMenuItem("一時停止(&W)", frm, EActionType.ActionViewPause, True))
                .Add(MakeToolStripMenuItem("再生(&1)", frm, EActionType.ActionViewPlay1, True))
                .Add(MakeToolStripMenuItem("２倍速再生(&2)", frm, EActionType.ActionViewPlay2, True))
                .Add(MakeToolStripMenuItem("４倍速再生(&3)", frm, EActionType.ActionViewPlay4, True))
                .Add(MakeToolStripMenuItem("８倍速再生(&4)", frm, EActionType.ActionViewPlay8, True))
            End If

            .Add("-")
            ' With 3 orders and OrderListIndex 0, previous is disabled, next is enabled (0 < 2)
            ' and switching is enabled (3 > 1). With a single order all three are disabled.
            .Add(MakeToolStripMenuItem("前のぷよ譜", frm, EActionType.OrderListPrevious, simudata.OrderListIndex > 0))
            .Add(MakeToolStripMenuItem("次のぷよ譜", frm, EActionType.OrderListNext, simudata.OrderListIndex < simudata.OrderList.Count - 1))
            .Add(MakeToolStripMenuItem("ぷよ譜の切り替え", frm, EActionType.OrderListMove, simudata.OrderList.Count > 1))

        End With
    End Sub
#End Region

#Region "SetModeMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)"
    ''' <summary>モード変更のメニュー項目を設定する</summary>
    ''' <param name="tsic">追加する項目一覧</param>
    ''' <param name="frm">追加するフォーム</param>
    Public Shared Sub SetModeMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)
        Dim mode As CSimuData.EMode
        With tsic
            ' Each mode item is always enabled and is checked only when it matches the form's
            ' mode, so at most one of the four is checked.
            mode = frm.Mode
            '＜モード変更＞
            .Add(MakeToolStripMenuItem("EDIT(&E)", frm, EActionType.ModeEdit, True, mode = CSimuData.EMode.Edit))
            .Add(MakeToolStripMenuItem("SIMU(&S)", frm, EActionType.ModeSimu, True, mode = CSimuData.EMode.Simu))
            .Add(MakeToolStripMenuItem("VIEW(&V)", frm, EActionType.ModeView, True, mode = CSimuData.EMode.View))
            .Add(MakeToolStripMenuItem("NAZO(&N)", frm, EActionType.ModeNazo, True, mode = CSimuData.EMode.Nazo))
        End With
    End Sub

#End Region

#Region "SetContextMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)"
    ''' <summary>コンテクストメニュー項目を設定する</summary>
    ''' <param name="tsic">設定項目コレクション</param>
    ''' <param name="frm">コンテクストメニュー元であるフォーム</param>
    Public Shared Sub SetContextMenuItems(ByVal tsic As ToolStripItemCollection, ByVal frm As frmMDIChildBase)
        ' Builds two submenus (mode and action) and a separator. Then SetEditMenuItems appends the
        ' edit items flat at the top level of the same collection.
        With tsic
            '＜モード変更＞
            Dim tsm1 As New ToolStripMenuItem("モード")
            ' The submenu's DropDownItems is passed as the target, so the mode builder fills the
            ' nested list instead of tsic.
            SetModeMenuItems(tsm1.DropDownItems, frm)
            .Add(tsm1)
            Dim tsm2 As New ToolStripMenuItem("操作")
            SetActionMenuItems(tsm2.DropDownItems, frm)
            .Add(tsm2)
            .Add("-")
        End With

        ' This call comes after the With block, so the edit items land after the separator. Their
        ' content varies by mode as SetEditMenuItems decides.
        SetEditMenuItems(tsic, frm)
    End Sub
#End Region


    ''' <summary>機能の属するフォームとともにToolStripMenuItemを作成する</summary>
    ''' <param name="text">メニュー上に表示するメニュー名</param>
    ''' <param name="frm">属するフォーム</param>
    ''' <param name="actionType">メニューが行う機能の種類</param>
    ''' <param name="enabled">アクティブフラグ</param>
    ''' <param name="checked">チェック済みフラグ</param>
    ''' <returns>作成したToolStripMenuItem</returns>
    Private Shared Function MakeToolStripMenuItem(ByVal text As String, ByVal frm As frmMDIChildBase, _
                                         ByVal actionType As EActionType, ByVal enabled As Boolean, ByVal [checked] As Boolean) As ToolStripMenuItem
        Dim tsmi As New ToolStripMenuItem(text)
        ' The tag carries both the form and the action, so the one shared handler can find its
        ' target without any field on this class. miC_Click ignores items whose tag is not a
        ' CAction.
        tsmi.Tag = New CAction(frm, actionType)
        tsmi.Enabled = enabled
        tsmi.Checked = [checked]
        ' An item built disabled never gets a handler, even if Enabled is set to True later. To
        ' change enablement, rebuild the menu through the builders.
        If enabled Then
            'ActiveでないのにClickをつないでもメモリが増加するだけ
            AddHandler tsmi.Click, AddressOf miC_Click
        End If
        Return tsmi
    End Function
    ''' <summary>機能の属するフォームとともにToolStripMenuItemを作成する</summary>
    ''' <param name="text">メニュー上に表示するメニュー名</param>
    ''' <param name="frm">属するフォーム</param>
    ''' <param name="actionType">メニューが行う機能の種類</param>
    ''' <param name="enabled">アクティブフラグ</param>
    ''' <returns>作成したToolStripMenuItem</returns>
    Private Shared Function MakeToolStripMenuItem(ByVal text As String, ByVal frm As frmMDIChildBase, _
                                             ByVal actionType As EActionType, ByVal enabled As Boolean) As ToolStripMenuItem
        ' Same as the overload above, but Checked keeps its default of False; used for items that
        ' never show a check mark.
        Dim tsmi As New ToolStripMenuItem(text)
        tsmi.Tag = New CAction(frm, actionType)
        tsmi.Enabled = enabled
        If enabled Then
            'ActiveでないのにClickをつないでもメモリが増加するだけ
            AddHandler tsmi.Click, AddressOf miC_Click
        End If
        Return tsmi
    End Function

    ''' <summary>アクション区分ごとにメニュー項目に対して固有の処理を行う</summary>
    ''' <param name="sender">選択されたToolStripItem(要ToolStripMenuItem)</param>
    ''' <param name="e">イベント変数</param>
    Private Shared Sub miC_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The check compares exact runtime types, so a subclass of ToolStripMenuItem is also
        ' ignored.
        If sender.GetType IsNot GetType(ToolStripMenuItem) Then Exit Sub
        Dim tsmi As ToolStripMenuItem
        Dim act As CAction
        tsmi = DirectCast(sender, ToolStripMenuItem)
        ' Items not made by MakeToolStripMenuItem carry no CAction tag and are ignored silently.
        If tsmi.Tag Is Nothing Then Exit Sub
        If tsmi.Tag.GetType IsNot GetType(CAction) Then Exit Sub
        act = DirectCast(tsmi.Tag, CAction)
        Dim frm As frmMDIChildBase
        ' The target form comes from the tag, not from whatever form owns the menu, so the action
        ' goes to the form the item was built for.
        frm = act.Form


        ' Any exception thrown by the form's action is caught here and shown as a dialog, so it
        ' does not leave the Click event.
        Try


            '操作の種類ごとに処理を分ける
            Select Case act.ActionType
                ' Every EActionType member has a case below. A newly added member needs its own
                ' case, or clicking its item does nothing.
                Case EActionType.EditChangeFieldOrder 'ぷよ図・ぷよ譜の切り替え
                    frm.EditChangeFieldOrder()

                Case EActionType.EditFieldInsert '行挿入
                    frm.EditFieldInsert()

                Case EActionType.EditFieldDelete '行削除
                    frm.EditFieldDelete()

                Case EActionType.EditOrderInsert '行挿入
                    frm.EditOrderInsert()

                Case EActionType.EditOrderDelete '行削除
                    frm.EditOrderDelete()

                Case EActionType.EditClearField 'ぷよ図のクリア
                    frm.EditClearField(True)

                Case EActionType.EditClearOrder 'ぷよ譜のクリア
                    frm.EditClearOrder(True)

                Case EActionType.SimuOrderVisible 'ぷよ譜を隠す
                    ' Toggles by passing the inverse of the current flag, the same value the menu
                    ' used for its check mark.
                    frm.ChangeOrderVisible(Not frm.OrderVisible)

                Case EActionType.SimuClearOperation '操作のクリア
                    frm.SimuClearOperation(True)

                Case EActionType.EditChangeOrderCount 'ぷよ譜領域の変更
                    frm.EditChangeOrderCount()

                Case EActionType.SimuMakeRandomOrder 'ランダム配色生成
                    frm.SimuMakeRandomOrder()


                Case EActionType.SimuOjyamaInsert 'おじゃまぷよ降下
                    frm.SimuOjyamaInsert()

                Case EActionType.SimuOjyamaDelete 'おじゃまぷよ降下削除
                    frm.SimuOjyamaDelete()


                Case EActionType.SimuSetFirst '初期位置に設定
                    frm.SimuSetFirst()

                Case EActionType.EditOrderListAdd '新しいぷよ譜
                    frm.EditOrderListAdd(True)

                Case EActionType.EditOrderListRemove '現在のぷよ譜の削除
                    frm.EditOrderListRemove(True)


                    '＜なぞぷよ固有＞
                Case EActionType.NazoSettings 'クリア条件設定
                    frm.NazoSettings()

                Case EActionType.NazoCheckAnswer 'なぞぷよ解答探索
                    frm.NazoCheckAnswer()


                Case EActionType.MetaSettings '設定
                    frm.MetaSettings()


                Case EActionType.ChangeDrawSize '描画サイズの変更
                    frm.ChangeDrawSize()

                    '＜各モード共通＞
                Case EActionType.ActionMoveFirst '最初へ移動
                    frm.ViewMoveFirst()

                Case EActionType.ActionMovePrevious '一手戻る
                    frm.ViewMovePrevious()

                Case EActionType.ActionMoveNext '一手進める
                    frm.ViewMoveNext()

                Case EActionType.ActionMoveLast '最後へ移動
                    frm.ViewMoveLast()

                Case EActionType.ActionViewPause '一時停止
                    frm.ViewAutoPlayPause()

                Case EActionType.ActionViewPlay1 '再生
                    ' The speed is passed as a literal multiplier of 1, 2, 4 or 8.
                    frm.ViewAutoPlayStart(1)

                Case EActionType.ActionViewPlay2 '２倍速再生
                    frm.ViewAutoPlayStart(2)

                Case EActionType.ActionViewPlay4 '４倍速再生
                    frm.ViewAutoPlayStart(4)

                Case EActionType.ActionViewPlay8 '８倍速再生
                    frm.ViewAutoPlayStart(8)

                Case EActionType.ActionSimuMoveLeft '移動：左移動
                    frm.SimuMoveLeft()

                Case EActionType.ActionSimuMoveRight '移動：右移動
                    frm.SimuMoveRight()

                Case EActionType.ActionSimuPut '移動：設置
                    frm.SimuPut()

                Case EActionType.ActionSimuTurnLeft '移動：左回転
                    frm.SimuTurnLeft()

                Case EActionType.ActionSimuTurnRight '移動：右回転
                    frm.SimuTurnRight()

                Case EActionType.OrderListPrevious '１つ前のぷよ譜へ
                    ' Enablement for these three was fixed when the menu was built and is not
                    ' checked again at click time.
                    frm.OrderListPrev()

                Case EActionType.OrderListNext '１つ後のぷよ譜へ
                    frm.OrderListNext()

                Case EActionType.OrderListMove 'ぷよ譜操作：移動
                    frm.OrderListMove()

                Case EActionType.ModeEdit '編集モードへ
                    ' Each mode item passes its matching CSimuData.EMode value; the menus are not
                    ' rebuilt here.
                    frm.ChangeMode(CSimuData.EMode.Edit)

                Case EActionType.ModeSimu 'シミュレートモードへ
                    frm.ChangeMode(CSimuData.EMode.Simu)

                Case EActionType.ModeView '再生モードへ
                    frm.ChangeMode(CSimuData.EMode.View)

                Case EActionType.ModeNazo 'なぞモードへ
                    frm.ChangeMode(CSimuData.EMode.Nazo)

            End Select
        Catch ex As Exception
            ' Only ex.Message is shown, under the caption エラー, with a single OK button.
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
