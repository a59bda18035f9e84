' Runs the application's MDI main window, which creates and tracks simulation child windows and
' routes every way of loading data into them: command-line paths, file dialogs, recent files,
' pasted or dropped URLs, text, images and folders. Each loader turns its input into a
' PuyoSet.CSimuData and hands it to NewChildForm, which picks the 32- or 16-dot child class from
' mConfig.Skin.DrawSize and titles the window. Form_Load must run first: it calls App.Start,
' stores this form in App and connects mConfig, which later handlers read. Drops of images and
' folders are parked in mActionOpenPath and opened on the next timAction tick, which Form_Shown
' enables only after startup loading. Remembered folder, extension and window bounds are read back
' from App.FormSettings.FormMain at load and written there again on close.
Option Strict On

''' <summary>
''' MDIの親フォーム
''' </summary>
''' <remarks></remarks>
Public Class frmMDIParent

    ''' <summary>設定</summary>
    Private WithEvents mConfig As CConfig

    ''' <summary>データファイルフォルダーパス</summary>
    Private mDataFolderPath As String = ""

    ''' <summary>データファイルの拡張子（.を含む）</summary>
    ''' <remarks></remarks>
    Private mDataFileExt As String = ".spf"

    ''' <summary>新しい子フォームの番号</summary>
    Private mNewChildFormNumber As Integer = 0

    ''' <summary>MDIクライアント</summary>
    ''' <remarks></remarks>
    Private WithEvents mMDIClient As MdiClient

#Region "フォームのイベント"

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'MDIクライアント
        mMDIClient = GetMdiClient(Me)

        'アプリケーション開始
        App.Start()
        'MDI親フォーム
        App.MDIParentForm = Me

        'フォームの設定を読込
        LoadFormSetting()

        'ConfigのWithEventsを設定
        mConfig = App.Config

        'ステータスバーへの表示
        Call ChangeStatusBarMessage()

        'メインメニュー項目の設定
        Call MdiChildActive(Nothing)
    End Sub

    ''' <summary>
    ''' フォームが表示された時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'コマンドライン引数の処理
        Dim sgCmdList() As String
        Dim isDataOpen As Boolean = False
        sgCmdList = System.Environment.GetCommandLineArgs()
        ' Command-line files take priority: the startup option below is used only when none of the
        ' passed files could be opened.
        isDataOpen = OpenCommandLines(sgCmdList)

        '起動時の自動ファイルオープンを行わない場合
        If isDataOpen = False Then
            ' With none of the three options configured, no child window opens at startup.
            Select Case mConfig.AppStart.NewChildForm

                Case CConfig.ENewChildFormType.Edit
                    'フォームを一つ開いておく
                    Call NewChildForm()

                Case CConfig.ENewChildFormType.RandomOrder
                    'ランダム配ぷよを開く
                    Dim sData As New PuyoSet.CSimuData()
                    ' MakeOrder is handed the new data's Order, so the random-order settings in
                    ' the configuration fill that order before the window opens in Simu mode.
                    Call mConfig.Simu.RandomOrder.MakeOrder(sData.Order)
                    sData.Mode = PuyoSet.CSimuData.EMode.Simu
                    Call NewChildForm(sData, "", "")

                ' The today option builds its data from the current date, so it changes once per
                ' day.
                Case CConfig.ENewChildFormType.TodayOrder
                    '今日の配ぷよを開く
                    Call OpenTodaySimuData()

            End Select
        End If

        'メニュー項目の編集
        Call miT_SettingMenuItems(GetActiveChildForm())

        'フォルダを開くメニュー
        Me.miFOpenFolder.Visible = mConfig.Etc.ShowMenuItemOpenFolder
        ' The separator follows the same setting as its menu item, so no stray separator remains
        ' when the item is hidden.
        Me.miFOpenFolderSep.Visible = mConfig.Etc.ShowMenuItemOpenFolder

        ' The action timer starts only now, so a drop parked in mActionOpenPath is never acted on
        ' before startup loading has finished.
        Me.timAction.Enabled = True
    End Sub

    ''' <summary>
    ''' フォームが閉じた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'アクションタイマー停止
        Me.timAction.Enabled = False

        'フォームの設定を保存
        Call SaveFormSetting()

        'アプリケーションの保存されていない設定を保存
        If App.LastSaveCompleted = False Then
            ' The timer was stopped and window settings written into App.FormSettings first, so
            ' this save includes them before App.Stop runs.
            App.Save(True)
        End If

        'アプリケーションの終了
        App.Stop()
    End Sub

    ''' <summary>
    ''' コマンドライン引数を開く
    ''' </summary>
    ''' <param name="cmds">コマンドライン引数</param>
    ''' <returns>データが開かれた時true</returns>
    ''' <remarks></remarks>
    Public Function OpenCommandLines(ByVal cmds() As String) As Boolean
        Dim aryCnt As Integer = cmds.Length
        ' Index 0 of GetCommandLineArgs is the program itself, so a length of 1 or less means no
        ' file was passed.
        If aryCnt <= 1 Then
            Return False
        End If

        Dim sgFiles() As String
        ' The copy holds every argument but the program path; for example cmds {exe, a.spf, b.dpf}
        ' has length 3, so sgFiles gets indexes 0 to 1.
        ReDim sgFiles(aryCnt - 2)

        For i As Integer = 1 To aryCnt - 1
            sgFiles(i - 1) = cmds(i)
        Next

        ' Errors are not shown for command-line files; the result only says whether at least one
        ' of them opened.
        Return Me.OpenPuyoSimuFile(sgFiles, False)
    End Function

    ''' <summary>
    ''' MDIの子がアクティブになった
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        ' Children that are not frmMDIChildBase come through as Nothing, so menus and title are
        ' set as if no simulation window were active.
        MdiChildActive(GetActiveChildForm())
    End Sub

    ''' <summary>
    ''' MDIの子がアクティブになった
    ''' </summary>
    ''' <param name="frmChild">アクティブになった子フォーム</param>
    ''' <remarks></remarks>
    Private Sub MdiChildActive(ByVal frmChild As frmMDIChildBase)
        'メインメニュー項目の設定
        ChangeMainMenuItem(frmChild)

        If frmChild IsNot Nothing Then
            ' The title joins the product name and the child's caption, for example "ProductName -
            ' PuyoSimu 2".
            Me.Text = String.Format("{0} - {1}", App.ProductName, frmChild.Text)
        Else
            Me.Text = App.ProductName
        End If
    End Sub

#End Region

#Region "public関数"

    ''' <summary>
    ''' URL入力
    ''' </summary>
    ''' <param name="url">初期値URL</param>
    ''' <remarks></remarks>
    Public Sub OpenInputURLForm(ByVal url As String)
        ' The Using block disposes the dialog only after its URLList has been read.
        Using frm As New frmInputURL(url)
            Dim ret As DialogResult = frm.ShowDialog(Me)

            If ret = System.Windows.Forms.DialogResult.OK Then
                Dim lst As List(Of String) = frm.URLList
                ' Errors are shown for the dialog's URLs, because the user typed them explicitly.
                OpenPuyoSimuURL(lst, True)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' テキストの貼り付け
    ''' </summary>
    ''' <param name="text">初期値テキスト</param>
    ''' <remarks></remarks>
    Public Sub OpenInputTextForm(ByVal text As String)
        Using frm As New frmInputText(text)
            Dim ret As DialogResult = frm.ShowDialog(Me)

            If ret = System.Windows.Forms.DialogResult.OK Then
                Dim sData As PuyoSet.CSimuData = frm.SimuData
                ' Pasted text opens untitled, so NewChildForm falls back to the nazo title or the
                ' running "PuyoSimu n" counter.
                Call NewChildForm(sData, "", "")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 画像入力
    ''' </summary>
    ''' <param name="img">画像</param>
    ''' <param name="filePath">画像ファイルパス</param>
    ''' <remarks></remarks>
    Public Sub OpenInputImageForm(ByVal img As Image, ByVal filePath As String)
        Using frm As New frmInputImage(img, filePath)
            Dim ret As DialogResult = frm.ShowDialog(Me)

            If ret = System.Windows.Forms.DialogResult.OK Then
                Dim sData As PuyoSet.CSimuData = frm.SimuData
                ' The file path is only passed to the dialog; the new window gets no file path, so
                ' its first save goes through Save As.
                Call NewChildForm(sData, "", "")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' サイトを開く
    ''' </summary>
    ''' <param name="frm">フォーム</param>
    ''' <param name="siteIndex">サイトindex</param>
    ''' <remarks></remarks>
    Public Sub OpenSite(ByVal frm As frmMDIChildBase, ByVal siteIndex As Integer)
        Dim sData As PuyoSet.CSimuData

        ' Without an active window an empty CSimuData is used, so the site still receives a URL
        ' built from default data.
        If frm IsNot Nothing Then
            sData = frm.SimuData
        Else
            sData = New PuyoSet.CSimuData()
        End If

        Dim lst As List(Of CPuyoSimuSite) = mConfig.Site.SiteList
        ' An index outside the configured site list does nothing and opens no browser.
        If siteIndex >= 0 AndAlso siteIndex < lst.Count Then
            Dim site As CPuyoSimuSite = lst(siteIndex)
            Dim url As String = site.GetURL(sData)
            CWeb.StartWeb(url)
        End If
    End Sub

    ''' <summary>
    ''' つぶやく
    ''' </summary>
    ''' <param name="frm">フォーム</param>
    ''' <remarks></remarks>
    Public Sub Tweet(ByVal frm As frmMDIChildBase)
        Dim sData As PuyoSet.CSimuData
        Dim defaultTweet As String

        ' With no window an empty simulation and a fixed default text are used.
        If frm Is Nothing Then
            sData = New PuyoSet.CSimuData()
            defaultTweet = "【ぷよシミュ】"
        Else
            sData = frm.SimuData

            ' Only nazo data with a NazoIndex above 0 gets the nazo wording; any other data uses
            ' the file or window name below.
            If sData.Mode = PuyoSet.CSimuData.EMode.Nazo _
                AndAlso sData.Nazo.NazoIndex > 0 Then
                '牌譜がクリア操作になっていないとき
                If sData.Order.IsClearOperation = False Then
                    Dim ret As DialogResult
                    Dim msg As String
                    msg = String.Format("操作をクリアしたものをツイートしますか？", frm.Text)
                    ' Yes tweets a cleared-operation copy, No tweets the recorded operation as it
                    ' stands, and Cancel aborts the tweet entirely.
                    ret = MessageBox.Show(msg, frm.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Select Case ret
                        Case DialogResult.Yes
                            ' Copy is taken first so clearing the operation changes only the
                            ' tweeted data and leaves the open window's data untouched.
                            sData = sData.Copy()
                            sData.ClearOperation()
                        Case DialogResult.Cancel
                            Return
                    End Select
                End If

                Dim nazoTitle As String = sData.Nazo.GetNazoTitle()
                ' The move count comes from the order length; for example 3 moves with nazo title
                ' "T" gives "(3手)T".
                defaultTweet = String.Format("({0}手){1}", sData.Order.Count, nazoTitle)
                ' After a Yes above, IsClearOperation is true again, so the tag prefix is chosen
                ' from the data actually being tweeted.
                If sData.Order.IsClearOperation Then
                    defaultTweet = "#なぞぷよ " & defaultTweet
                Else
                    defaultTweet = "【ぷよシミュ】なぞぷよ" & defaultTweet
                End If
            Else
                Dim fpath As String = frm.FilePath
                ' A saved file gives its name without extension, for example "C:\a\b.spf" becomes
                ' "b"; an unsaved window uses its caption.
                If fpath.Length > 0 Then
                    defaultTweet = IO.Path.GetFileNameWithoutExtension(fpath)
                Else
                    defaultTweet = frm.Text
                End If
                defaultTweet = "【ぷよシミュ】" & defaultTweet
            End If
        End If

        ' The same CSimuData goes into the tweet URL, so the posted link reflects the copy chosen
        ' above.
        CWeb.StartWeb(CTwitter.CreateTweetURL(sData, defaultTweet))
    End Sub

    ''' <summary>
    ''' 今日の配ぷよを開く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenTodaySimuData()

        '今日の日付のハッシュ値から牌譜を作成
        Dim dNow As Date = Now
        ' The key is the current date formatted with a fixed pattern, so it changes at day
        ' boundaries and not within a day.
        Dim sData As PuyoSet.CSimuData = CHashSimuData.CreateSimuData(dNow.ToString("yyyy/MM/dd"))
        sData.Mode = PuyoSet.CSimuData.EMode.Simu
        ' A text title is passed, so NewChildForm uses it instead of the counter title.
        Call NewChildForm(sData, String.Format("{0}の配ぷよ", dNow.ToString("yyyy年MM月dd日")), "")
    End Sub

    ''' <summary>
    ''' キーワードから配ぷよを開く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenHashSimuData()

        Using frm As New frmHashSimuData()
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If ret = System.Windows.Forms.DialogResult.OK Then
                Dim sData As PuyoSet.CSimuData = frm.SimuData
                ' Mode is set on the dialog's data object, which is then opened with a title
                ' quoting the entered keyword.
                sData.Mode = PuyoSet.CSimuData.EMode.Simu
                Call NewChildForm(frm.SimuData, String.Format("「{0}」の配ぷよ", frm.Keyword), "")
            End If
        End Using

    End Sub

    ''' <summary>
    ''' 配ぷよシミュレータ開始フォームを開く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OpenRandomSimuData()
        Dim sdata As New PuyoSet.CSimuData()
        ' The dialog is handed the Order of the new data, and on OK that same data object is
        ' opened.
        Using frm As New frmSimuRandomOrder(sdata.Order)
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If ret = DialogResult.OK Then
                'ランダム配ぷよを開く
                sdata.Mode = PuyoSet.CSimuData.EMode.Simu
                Call NewChildForm(sdata, "", "")
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 得点計算の設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ChangeScoreBonus()
        Dim ctrlRense As Integer
        Dim frm As frmMDIChildBase

        frm = GetActiveChildForm()
        If frm IsNot Nothing Then
            ' The active window's erase count is passed to the score dialog; with no window, 4 is
            ' used instead.
            ctrlRense = frm.SimuData.EraseCount
        Else
            ctrlRense = 4
        End If

        Using dlg As New frmScoreBonus(App.ScoreBonus, ctrlRense)
            Dim ret As DialogResult = dlg.ShowDialog(Me)

            If ret = System.Windows.Forms.DialogResult.OK Then
                ' The chosen bonus is stored globally in App, so it applies to every window, and
                ' the status bar is refreshed to show its title.
                App.ScoreBonus = dlg.ScoreBonus
                ChangeStatusBarMessage()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplicationConfig()
        ' On OK the configuration is saved first, then ConfigChanged is raised, which among others
        ' refreshes the status bar through mConfig_ConfigChanged.
        Using dlg As New frmConfig(mConfig)

            'ダイアログ表示
            Dim ret As DialogResult = dlg.ShowDialog(Me)

            'OKボタン
            If ret = System.Windows.Forms.DialogResult.OK Then
                '設定を保存
                App.SaveConfig()
                '設定が変わったことを通知
                mConfig.RaiseEventConfigChanged()
            End If
        End Using
    End Sub

#End Region

#Region "public関数"

    ''' <summary>
    ''' データの保存
    ''' </summary>
    ''' <param name="frm">フォーム</param>
    ''' <returns>保存できた時
    ''' <para>はじめから</para>
    ''' <para>キャンセルの時はfalse</para></returns>
    ''' <remarks></remarks>
    Public Function SaveChildForm(ByVal frm As frmMDIChildBase) As Boolean

        'ファイルパスが有る時、上書き
        If frm.FilePath.Length > 0 Then
            ' An overwrite that fails falls straight back to Save As without a message, so the
            ' user can pick another location.
            If SavePuyoSimuFile(frm.FilePath, frm.SimuData) = False Then
                '失敗の時、名前をつけて保存へ
                Return SaveNameChildForm(frm)
            Else
                ' BaseData receives a copy so later edits to SimuData stay distinguishable from
                ' the state just saved.
                frm.BaseData = frm.SimuData.Copy()
                ' True only after an overwrite succeeded; Save As decides the result in every
                ' other path.
                Return True
            End If
        End If

        '名前を付けて保存
        Return SaveNameChildForm(frm)
    End Function

    ''' <summary>
    ''' データの名前を付けて保存
    ''' </summary>
    ''' <param name="frm">フォーム</param>
    ''' <returns>保存した時</returns>
    ''' <remarks>
    ''' <para>キャンセル       false</para>
    ''' <para>失敗した時       false</para></remarks>
    Public Function SaveNameChildForm(ByVal frm As frmMDIChildBase) As Boolean
        ' Stays False on cancel and on a failed save, so callers cannot tell the two apart.
        Dim isSave As Boolean = False

        '初期ディレクトリパス
        Dim initDirPath As String = GetDataFolderPath(mDataFolderPath)

        '初期ファイルパス
        Dim initFilePath As String = frm.FilePath
        If initFilePath.Length = 0 Then
            ' An unsaved window suggests the remembered folder plus a file-safe caption plus the
            ' last extension, for example folder "C:\data", caption "PuyoSimu 3" and ".spf" give
            ' "C:\data\PuyoSimu 3.spf".
            initFilePath = String.Format("{0}\{1}{2}", initDirPath, CCommon.GetSafeFileName(frm.Text), mDataFileExt)
        End If

        Using dlg As New SaveFileDialog()
            ' The filter order must match the FilterIndex cases below: 1 is .spf, 2 is .dpf, 3 is
            ' .txt.
            dlg.Filter = "IPSぷよシミュファイル|*.spf|DDTぷよシミュファイル|*.dpf|テキストファイル|*.txt"
            'フィルタインデックス
            Select Case LCase(IO.Path.GetExtension(initFilePath))
                Case ".dpf"
                    dlg.FilterIndex = 2
                Case ".txt"
                    dlg.FilterIndex = 3
                ' Any extension other than .dpf or .txt, including none, selects the .spf filter.
                Case Else
                    dlg.FilterIndex = 1
            End Select
            dlg.RestoreDirectory = True
            'ファイル名
            dlg.InitialDirectory = IO.Path.GetDirectoryName(initFilePath)
            ' Only the name without extension is offered, so the dialog appends the extension of
            ' the selected filter.
            dlg.FileName = IO.Path.GetFileNameWithoutExtension(initFilePath)

            'ダイアログ表示
            Dim ret As DialogResult = dlg.ShowDialog(Me)

            If ret = System.Windows.Forms.DialogResult.OK Then
                Dim filepath As String = dlg.FileName

                '保存処理
                If SavePuyoSimuFile(filepath, frm.SimuData) Then
                    'タイトルバーに適用
                    mDataFolderPath = IO.Path.GetDirectoryName(filepath)
                    ' The folder and extension of a successful save become the defaults for the
                    ' next open and save dialogs and are persisted on close.
                    mDataFileExt = IO.Path.GetExtension(filepath)
                    frm.Text = IO.Path.GetFileName(filepath)
                    frm.FilePath = filepath
                    ' Marks the current data as saved, the same way an overwrite does.
                    frm.BaseData = frm.SimuData.Copy()
                    isSave = True
                Else
                    'エラー
                    Dim msg As String = String.Format("{1}{0}{0}ファイルが保存できませんでした。", vbCrLf, filepath)
                    MessageBox.Show(msg, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If
        End Using

        Return isSave
    End Function

    ''' <summary>
    ''' ぷよシミュファイルを開く
    ''' </summary>
    ''' <param name="filePaths">ファイルパス</param>
    ''' <param name="errorMessage">エラーメッセージを表示する時true</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OpenPuyoSimuFile(ByVal filePaths() As String, ByVal errorMessage As Boolean) As Boolean
        '開いた件数
        Dim readCnt As Integer = 0

        'エラーファイルパス
        Dim errorFilePaths As New System.Text.StringBuilder()
        ' Counts every failure, while only the first eight names are kept for the message.
        Dim errorCount As Integer = 0

        ' Each path goes through the single-file overload with messages off, so one summary
        ' message replaces per-file errors.
        For Each filePath As String In filePaths
            'ファイルを開く
            If OpenPuyoSimuFile(filePath, False) Then
                'カウント
                readCnt += 1
            Else
                'エラーカウント
                errorCount += 1

                'エラーファイルパス
                Select Case errorCount
                    ' Failures 1 to 8 add their file names; the 9th adds "..." and later ones add
                    ' nothing, so 12 failures list 8 names, "..." and the count 12.
                    Case 1 To 8
                        'エラーファイルパス
                        errorFilePaths.AppendLine(IO.Path.GetFileName(filePath))
                    Case 9
                        '最後の８件以降は省略
                        errorFilePaths.AppendLine("...")
                End Select
            End If

            '上限を超えないようチェック
            If readCnt >= mConfig.Safety.OpenFileCountMax Then
                ' Only successful opens count toward the limit; with OpenFileCountMax 5 the loop
                ' stops after the fifth opened file, however many failed before it.
                Exit For
            End If
        Next

        If errorCount >= 1 Then
            If errorMessage Then
                ' The message lists the collected names, a blank line, and the total failure
                ' count.
                Dim msg As String = String.Format("{1}{0}{0}{2}件のファイルが読み込めませんでした。", vbCrLf, errorFilePaths.ToString, errorCount)
                MessageBox.Show(msg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End If

        ' True when at least one file opened, including files that were already open and only
        ' activated.
        Return (readCnt >= 1)
    End Function

    ''' <summary>
    ''' ぷよシミュファイルを開く
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <param name="errorMessage">エラーメッセージを表示する時true</param>
    ''' <returns>開けた時true  失敗した時false</returns>
    ''' <remarks></remarks>
    Public Function OpenPuyoSimuFile( _
        ByVal filePath As String, _
        ByVal errorMessage As Boolean) As Boolean

        '既に開かれているかチェック
        For Each frm As Form In Me.MdiChildren
            ' Children of other types are skipped in the duplicate check.
            If TypeOf frm Is frmMDIChildBase Then
                Dim fm As frmMDIChildBase = DirectCast(frm, frmMDIChildBase)
                ' The comparison is plain string equality, so the same file written with different
                ' case or a relative path is opened again.
                If fm.FilePath = filePath Then
                    'アクティブにする
                    fm.Activate()
                    ' An already open file counts as opened but is not read again and not added to
                    ' the recent list.
                    Return True
                End If
            End If
        Next

        Dim sData As PuyoSet.CSimuData
        Try
            'データの読込
            Select Case LCase(IO.Path.GetExtension(filePath))
                Case ".spf"
                    sData = CFileSpf.OpenFile(filePath)
                Case ".dpf"
                    sData = CFileDpf.OpenFile(filePath)
                Case ".txt"
                    sData = CFileText.OpenFile(filePath)
                Case Else
                    ' An unknown extension is treated exactly like a read failure.
                    sData = Nothing
            End Select
        Catch ex As Exception
            ' Any reader exception is swallowed and reported only as a false result.
            sData = Nothing
        End Try

        If sData IsNot Nothing Then
            '新しい子フォームを作成
            Call NewChildForm(sData, "", filePath)

            ' Only files that actually loaded enter the recent-file list.
            App.FormSettings.FormMain.RecentFileList.AddRecentFile(filePath)

            Return True
        Else
            If errorMessage Then
                Dim msg As String = String.Format("{1}{0}{0}ファイルが読み込めませんでした。", vbCrLf, filePath)
                MessageBox.Show(msg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            Return False
        End If
    End Function

    ''' <summary>
    ''' ぷよシミュファイルを保存する
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <param name="simuData">牌譜データ</param>
    ''' <returns>保存できた時true</returns>
    ''' <remarks></remarks>
    Private Function SavePuyoSimuFile( _
        ByVal filePath As String, _
        ByVal simuData As PuyoSet.CSimuData) As Boolean

        Dim isSave As Boolean = False

        'データの保存
        Try
            ' The format is chosen from the extension alone; an unknown extension writes nothing
            ' and returns False.
            Select Case LCase(IO.Path.GetExtension(filePath))
                Case ".spf"
                    CFileSpf.SaveFile(filePath, simuData)
                    isSave = True
                Case ".dpf"
                    CFileDpf.SaveFile(filePath, simuData)
                    isSave = True
                Case ".txt"
                    CFileText.SaveFile(filePath, simuData)
                    isSave = True
                Case Else

            End Select
        Catch ex As Exception
        End Try

        If isSave Then
            '最近使用したファイル
            App.FormSettings.FormMain.RecentFileList.AddRecentFile(filePath)
        End If

        Return isSave
    End Function

    ''' <summary>
    ''' データフォルダーパスを取得する
    ''' </summary>
    ''' <param name="dataFolderPath">データフォルダーパス</param>
    ''' <returns>データフォルダーパス</returns>
    ''' <remarks></remarks>
    Private Function GetDataFolderPath(ByVal dataFolderPath As String) As String
        Dim path As String

        '空の文字列が返る時デフォルトを参照する
        For index As Integer = 0 To 2
            ' Candidates are tried in order: the passed folder, the folder stored in form
            ' settings, then the program folder.
            Select Case index
                Case 0
                    path = dataFolderPath
                Case 1
                    path = App.FormSettings.FormMain.DataFolderPath
                Case Else
                    '実行ファイルの場所を参照
                    path = My.Application.Info.DirectoryPath
            End Select

            If Not String.IsNullOrEmpty(path) Then
                ' GetFullPath turns a relative stored path into an absolute one before checking
                ' that it exists.
                path = IO.Path.GetFullPath(path)

                If My.Computer.FileSystem.DirectoryExists(path) Then
                    Return path
                End If
            End If
        Next

        '基本的にはここに来ない
        Return My.Application.Info.DirectoryPath
    End Function

#End Region

#Region "URLを開く"

    ''' <summary>
    ''' URLがぷよシミュURLかどうか
    ''' </summary>
    ''' <param name="url">URL</param>
    ''' <returns>ぷよシミュURLの時true</returns>
    ''' <remarks></remarks>
    Private Function CheckPuyoSimuURL(ByVal url As String) As Boolean
        ' The checks run in the same order as in the single OpenPuyoSimuURL, so a URL accepted
        ' here is decoded by the same class there; both lists must change together.
        Select Case True
            Case CUrlIpsKarouJp.CheckUrl(url)
                Return True
            Case CUrlPuyopCom.CheckUrl(url)
                Return True
            Case CUrlInosendoCom.CheckUrl(url)
                Return True
            Case CUrlMattulwan.CheckUrl(url)
                Return True
            Case CUrlV61aqPuyoNet.CheckUrl(url)
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' ぷよシミュURLを開く
    ''' </summary>
    ''' <param name="urlList">URLリスト</param>
    ''' <param name="errorMessage">エラーメッセージを表示する時true</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function OpenPuyoSimuURL(ByVal urlList As List(Of String), ByVal errorMessage As Boolean) As Boolean
        '開いた件数
        Dim readCnt As Integer = 0

        'エラーファイルパス
        Dim errorURLs As New System.Text.StringBuilder()
        ' Mirrors the file variant: up to 8 failed URLs are listed, then "...", and only
        ' successful opens count toward OpenFileCountMax.
        Dim errorCount As Integer = 0

        For Each filePath As String In urlList
            'ファイルを開く
            If OpenPuyoSimuURL(filePath, False) Then
                'カウント
                readCnt += 1
            Else
                'エラーカウント
                errorCount += 1

                'エラーファイルパス
                Select Case errorCount
                    Case 1 To 8
                        'エラーファイルパス
                        errorURLs.AppendLine(filePath)
                    Case 9
                        '最後の８件以降は省略
                        errorURLs.AppendLine("...")
                End Select
            End If

            '上限を超えないようチェック
            If readCnt >= mConfig.Safety.OpenFileCountMax Then
                Exit For
            End If
        Next

        If errorCount >= 1 Then
            If errorMessage Then
                Dim msg As String = String.Format("{1}{0}{0}{2}件のURLが読み込めませんでした。", vbCrLf, errorURLs.ToString, errorCount)
                MessageBox.Show(msg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End If

        ' True when at least one URL produced a window.
        Return (readCnt >= 1)
    End Function

    ''' <summary>
    ''' ぷよシミュURLを開く
    ''' </summary>
    ''' <param name="url">URL</param>
    ''' <param name="errorMessage">エラーメッセージを表示する時true</param>
    ''' <returns>開けた時true  失敗した時false</returns>
    ''' <remarks></remarks>
    Private Function OpenPuyoSimuURL( _
        ByVal url As String, _
        ByVal errorMessage As Boolean) As Boolean

        Dim sData As PuyoSet.CSimuData
        Try
            'データの読込
            Select Case True
                ' The first matching CheckUrl decides which class decodes the URL, so order
                ' matters when more than one could match.
                Case CUrlIpsKarouJp.CheckUrl(url)
                    sData = CUrlIpsKarouJp.DecodeURL(url)

                Case CUrlPuyopCom.CheckUrl(url)
                    sData = CUrlPuyopCom.DecodeURL(url)

                Case CUrlInosendoCom.CheckUrl(url)
                    sData = CUrlInosendoCom.DecodeURL(url)

                Case CUrlMattulwan.CheckUrl(url)
                    sData = CUrlMattulwan.DecodeURL(url)

                Case CUrlV61aqPuyoNet.CheckUrl(url)
                    sData = CUrlV61aqPuyoNet.DecodeURL(url)

                Case Else
                    sData = Nothing
            End Select
        Catch ex As Exception
            ' Decoder exceptions are swallowed, and the URL counts as unreadable.
            sData = Nothing
        End Try

        If sData IsNot Nothing Then
            '新しい子フォームを作成
            Call NewChildForm(sData, "", "")

            Return True
        Else
            If errorMessage Then
                Dim msg As String = String.Format("{1}{0}{0}URLが読み込めませんでした。", vbCrLf, url)
                MessageBox.Show(msg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            Return False
        End If
    End Function
#End Region

#Region "ドラッグ＆ドロップ"

    ''' <summary>
    ''' フォームにオブジェクトが入った時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_DragEnter( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        ' The same data probing is repeated in DragDrop, so both handlers must accept the same
        ' formats.
        Dim url As String = ""
        Dim files As New List(Of String)
        Dim images As New List(Of String)
        Dim folders As New List(Of String)

        'データの確認
        If e.Data.GetDataPresent("UniformResourceLocator") _
            OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
            'URL
            url = e.Data.GetData(DataFormats.Text).ToString()
        ElseIf e.Data.GetDataPresent(GetType(String)) Then
            'テキスト
            url = CStr(e.Data.GetData(GetType(String)))
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイル、画像、フォルダ
            Dim sgList() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

            'ぷよシミュファイル
            files = GetDDDataFilePathList(sgList)

            '画像データ
            images = GetDDImageFilePathList(sgList)

            'フォルダー
            folders = GetDDDataFolderPathList(sgList)
        End If

        ' A URL or text is accepted only when a known site checker recognizes it, so ordinary
        ' dropped text shows no drop effect.
        If url.Length > 0 Then
            If CheckPuyoSimuURL(url) Then
                'ぷよシミュURL
            Else
                'ドロップエフェクトしない
                e.Effect = DragDropEffects.None
                Exit Sub
            End If
        ElseIf files.Count >= 1 _
            OrElse images.Count >= 1 _
            OrElse folders.Count >= 1 Then
            'ぷよシミュファイル / 画像ファイル / フォルダ
        Else
            'ドロップエフェクトしない
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        'ドロップエフェクトを設定
        If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            e.Effect = DragDropEffects.Copy
        ElseIf (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
            e.Effect = DragDropEffects.Link
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' フォームにドロップした時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        ' Only text and URL drops fill this variable; file drops are handled inside their own
        ' branch.
        Dim url As String = ""

        'データの確認
        If e.Data.GetDataPresent("UniformResourceLocator") _
            OrElse e.Data.GetDataPresent("UniformResourceLocatorW") Then
            'URL
            url = e.Data.GetData(DataFormats.Text).ToString()
        ElseIf e.Data.GetDataPresent(GetType(String)) Then
            'テキスト
            url = CStr(e.Data.GetData(GetType(String)))
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ファイル、画像、フォルダ
            Dim sgList() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

            Dim files As List(Of String)
            Dim images As List(Of String)
            Dim folders As List(Of String)

            'ぷよシミュファイルをフィルタ
            files = GetDDDataFilePathList(sgList)

            '画像データをフィルタ
            images = GetDDImageFilePathList(sgList)

            'フォルダー
            folders = GetDDDataFolderPathList(sgList)

            '開く
            If files.Count > 0 Then
                ' Dropped data files open directly with no error message.
                OpenPuyoSimuFile(files.ToArray(), False)
            ElseIf images.Count > 0 Then
                ' Images and folders are parked for the timer, so this handler returns before a
                ' modal dialog opens.
                mActionOpenPath = images(0)
            ElseIf folders.Count > 0 Then
                mActionOpenPath = folders(0)
            End If
        End If

        If url.Length > 0 Then
            ' Unrecognized text is ignored silently, while a recognized URL that fails to decode
            ' shows a message.
            If CheckPuyoSimuURL(url) Then
                'ぷよシミュURL
                Call OpenPuyoSimuURL(url, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' データファイルリスト取得
    ''' </summary>
    ''' <param name="paths"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDDDataFilePathList(ByVal paths() As String) As List(Of String)
        ' Keeps only paths that exist as files and have a data-file extension, preserving drop
        ' order.
        Dim lstFiles As New List(Of String)()
        For Each f As String In paths
            If My.Computer.FileSystem.FileExists(f) Then
                If CCommon.CheckDataFileExt(f) Then
                    lstFiles.Add(f)
                End If
            End If
        Next

        Return lstFiles
    End Function

    ''' <summary>
    ''' 画像ファイルリスト取得
    ''' </summary>
    ''' <param name="paths"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDDImageFilePathList(ByVal paths() As String) As List(Of String)
        ' Keeps only existing files with an image extension, preserving drop order.
        Dim lstFiles As New List(Of String)()
        For Each f As String In paths
            If My.Computer.FileSystem.FileExists(f) Then
                If CCommon.CheckImageFileExt(f) Then
                    lstFiles.Add(f)
                End If
            End If
        Next

        Return lstFiles
    End Function

    ''' <summary>
    ''' フォルダーパスリスト取得
    ''' </summary>
    ''' <param name="paths"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDDDataFolderPathList(ByVal paths() As String) As List(Of String)
        ' Keeps only paths that exist as directories.
        Dim lstFiles As New List(Of String)()
        For Each f As String In paths
            If My.Computer.FileSystem.DirectoryExists(f) Then
                lstFiles.Add(f)
            End If
        Next

        Return lstFiles
    End Function

#End Region

#Region "子フォーム制御"

    ''' <summary>
    ''' 新しい子フォームを開く
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub NewChildForm()
        ' A blank simulation gets a "PuyoSimu n" title from the counter.
        Call Me.NewChildForm(New PuyoSet.CSimuData(), "", "")
    End Sub

    ''' <summary>
    ''' 新しい子フォームを作成
    ''' </summary>
    ''' <param name="simuData"></param>
    ''' <param name="text"></param>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Public Sub NewChildForm(ByVal simuData As PuyoSet.CSimuData, ByVal text As String, ByVal filePath As String)
        Dim frmChild As frmMDIChildBase

        '画面の基本サイズに応じて変更
        Select Case (mConfig.Skin.DrawSize)
            Case 32
                ' Nothing is passed as base data here, unlike ChangeDrawSize, which carries the
                ' old window's base data over.
                frmChild = New frmMDIChild32(mConfig, simuData, Nothing)
            Case Else
                frmChild = New frmMDIChild16(mConfig, simuData, Nothing)
        End Select

        'MDI親フォームの設定
        frmChild.MdiParent = Me

        'タイトル
        If text.Length > 0 Then
            frmChild.Text = text
        ElseIf filePath.Length > 0 Then
            frmChild.Text = IO.Path.GetFileName(filePath)
        ElseIf simuData.Mode = PuyoSet.CSimuData.EMode.Nazo Then
            frmChild.Text = String.Format("({0}手){1}", simuData.Order.Count, simuData.Nazo.GetNazoTitle())
        Else
            ' The counter rises only for untitled windows and never resets, so two blank windows
            ' become "PuyoSimu 1" and "PuyoSimu 2" even after the first one closes.
            mNewChildFormNumber += 1
            frmChild.Text = "PuyoSimu " & mNewChildFormNumber
        End If

        'データを反映
        frmChild.FilePath = filePath

        'フォームを表示
        frmChild.Show()
    End Sub

    ''' <summary>
    ''' なぞチェック答え合わせを開く
    ''' </summary>
    ''' <param name="simuData">牌譜</param>
    ''' <param name="text">タイトル</param>
    ''' <remarks></remarks>
    Public Sub NewNazoCheckAnswerForm(ByVal simuData As PuyoSet.CSimuData, ByVal text As String)
        'フォームを作成
        Dim frmChild As New frmNazoCheckAnswer(simuData, text)

        'MDI親フォームの設定
        frmChild.MdiParent = Me

        'フォームを表示
        frmChild.Show()
    End Sub

    ''' <summary>
    ''' アクティブな子フォームを取得する
    ''' </summary>
    ''' <returns>アクティブな子フォーム</returns>
    ''' <remarks></remarks>
    Private Function GetActiveChildForm() As frmMDIChildBase
        Dim frm As Form = Me.ActiveMdiChild
        If frm IsNot Nothing Then
            ' Children of other types, such as windows from NewNazoCheckAnswerForm if they do not
            ' derive from frmMDIChildBase, give Nothing.
            If TypeOf frm Is frmMDIChildBase Then
                Return DirectCast(frm, frmMDIChildBase)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 32dotと16dotの切り替え
    ''' </summary>
    ''' <param name="frmBase">切り替えるフォーム</param>
    ''' <remarks></remarks>
    Public Sub ChangeDrawSize(ByVal frmBase As frmMDIChildBase)
        Dim frmChild As frmMDIChildBase

        '反対の画面と開く
        If TypeOf frmBase Is frmMDIChild32 Then
            frmChild = New frmMDIChild16(mConfig, frmBase.SimuData, frmBase.BaseData)
        Else
            frmChild = New frmMDIChild32(mConfig, frmBase.SimuData, frmBase.BaseData)
        End If

        With frmChild
            'MDI親フォームの設定
            .MdiParent = Me

            'データを反映
            .Text = frmBase.Text
            ' The file path is carried over so the new window still overwrites the same file.
            .FilePath = frmBase.FilePath

            'フォームを表示
            .Show()

            '座標
            .Location = frmBase.Location
        End With

        With frmBase
            'フォームを破棄
            .BaseData = .SimuData
            .Close()
        End With
    End Sub

#End Region

#Region "ウィンドウ"

    ''' <summary>
    ''' 設定を読み込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadFormSetting()
        With App.FormSettings.FormMain

            'サイズ
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            ' Both stored dimensions must be positive, so a zero or unset size keeps the designer
            ' size.
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If

            'ディレクトリパス
            mDataFolderPath = .DataFolderPath

            '拡張子
            mDataFileExt = .DataFileExt

        End With
    End Sub

    ''' <summary>
    ''' 設定を保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveFormSetting()
        With App.FormSettings.FormMain

            ' Bounds are stored only in the Normal state, so a maximized or minimized window keeps
            ' the last stored normal bounds.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    'サイズ
                    .Location = Me.Location
                    .Size = Me.Size

            End Select

            'ディレクトリパス
            .DataFolderPath = mDataFolderPath

            '拡張子
            .DataFileExt = mDataFileExt

        End With
    End Sub

#End Region

#Region "ステータスバー"

    ''' <summary>
    ''' 設定を変更した時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mConfig_ConfigChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mConfig.ConfigChanged
        ' Guards against the event arriving while mConfig holds no configuration.
        If mConfig Is Nothing Then
            Exit Sub
        End If

        Call ChangeStatusBarMessage()
    End Sub

    ''' <summary>
    ''' 現在の得点計算方法を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangeStatusBarMessage()
        ' Shows the title of the score bonus currently stored in App.
        slblMessage.Text = String.Format("得点計算：{0}", App.ScoreBonus.Title)
    End Sub

    ''' <summary>
    ''' MDI Client を取得
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetMdiClient(ByVal frm As Form) As MdiClient
        ' Returns Nothing when the form is not an MDI container, and the child-count handlers then
        ' never fire.
        For Each ctrl As Control In frm.Controls
            If TypeOf ctrl Is MdiClient Then
                Return DirectCast(ctrl, MdiClient)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 子フォームが追加された
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mMDIClient_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles mMDIClient.ControlAdded
        ' The count covers every MDI child, of any type.
        slblChildCount.Text = String.Format("{0}", mMDIClient.Controls.Count)
    End Sub

    ''' <summary>
    ''' 子フォームが閉じられた
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mMDIClient_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles mMDIClient.ControlRemoved
        ' Recounts after removal, so the label always shows the remaining number of children.
        slblChildCount.Text = String.Format("{0}", mMDIClient.Controls.Count)
    End Sub

#End Region

#Region "MDI子フォーム"

    ''' <summary>
    ''' メインメニュー項目の設定
    ''' </summary>
    ''' <param name="frm">アクティブな子フォーム</param>
    ''' <remarks></remarks>
    Private Sub ChangeMainMenuItem(ByVal frm As frmMDIChildBase)
        Dim isChild As Boolean = Not (frm Is Nothing)

        ' Close follows ActiveMdiChild, so it stays enabled for any child type, while the items
        ' below need a frmMDIChildBase.
        Me.miFClose.Enabled = Not (Me.ActiveMdiChild Is Nothing)
        Me.miFSave.Enabled = isChild
        Me.miFSaveName.Enabled = isChild
        Me.miFReturn.Enabled = isChild
        Me.miFReplica.Enabled = isChild
        Me.miFOutput.Enabled = isChild
        ' The output sub-items are hidden, not only disabled, when no simulation window is active.
        Me.miFOutputUrl.Visible = isChild
        Me.miFOutputHtml.Visible = isChild
        Me.miFOutputImage.Visible = isChild
        Me.miE.Enabled = isChild
        Me.miA.Enabled = isChild
        Me.miM.Enabled = isChild
    End Sub

    ''' <summary>
    ''' ファイル - 最近使用したファイルの表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miF_DropDownOpening( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miF.DropDownOpening

        Dim cnt As Integer
        Dim lst As List(Of String) = App.FormSettings.FormMain.RecentFileList.GetFilePathList()
        ' At most the configured count is shown; for example 12 stored files with a setting of 5
        ' fill slots 1 to 5 and hide slots 6 to 9.
        cnt = Math.Min(lst.Count, mConfig.File.RecentFileCount)

        ' Exactly nine fixed menu slots exist, so any setting above 9 still shows at most nine
        ' files.
        For index As Integer = 0 To 8
            Dim mi As ToolStripMenuItem
            Select Case index
                Case 0
                    mi = Me.miFRecent1
                Case 1
                    mi = Me.miFRecent2
                Case 2
                    mi = Me.miFRecent3
                Case 3
                    mi = Me.miFRecent4
                Case 4
                    mi = Me.miFRecent5
                Case 5
                    mi = Me.miFRecent6
                Case 6
                    mi = Me.miFRecent7
                Case 7
                    mi = Me.miFRecent8
                Case 8
                    mi = Me.miFRecent9
                Case Else
                    mi = Nothing
            End Select

            If mi IsNot Nothing Then
                If index < cnt Then
                    Dim fp As String = lst(index)
                    mi.Text = String.Format("{0} {1}", index + 1, IO.Path.GetFileName(fp))
                    ' The full path goes into Tag, and miFRecent_Click reads it back from there.
                    mi.Tag = fp
                    mi.Visible = True
                Else
                    mi.Text = (index + 1).ToString()
                    ' Hidden slots lose their Tag, so a stale path cannot be opened from them.
                    mi.Tag = Nothing
                    mi.Visible = False
                End If
            End If
        Next

        ' The separator appears only when at least one recent file is listed.
        Me.miFRecentSep.Visible = cnt > 0
    End Sub

    ''' <summary>
    ''' ファイル - 最近使用したファイルを隠す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miF_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles miF.DropDownClosed
        For index As Integer = 0 To 8
            Dim mi As ToolStripMenuItem
            Select Case index
                Case 0
                    mi = Me.miFRecent1
                Case 1
                    mi = Me.miFRecent2
                Case 2
                    mi = Me.miFRecent3
                Case 3
                    mi = Me.miFRecent4
                Case 4
                    mi = Me.miFRecent5
                Case 5
                    mi = Me.miFRecent6
                Case 6
                    mi = Me.miFRecent7
                Case 7
                    mi = Me.miFRecent8
                Case 8
                    mi = Me.miFRecent9
                Case Else
                    mi = Nothing
            End Select

            If mi IsNot Nothing Then
                ' All nine slots are hidden again after the menu closes; DropDownOpening rebuilds
                ' them each time.
                mi.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' フォルダを開く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFOpenFolder.Click
        ' Opens the program's own folder, not the remembered data folder.
        Process.Start(My.Application.Info.DirectoryPath)
    End Sub

    ''' <summary>
    ''' 新規作成
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFNew.Click
        Call NewChildForm()
    End Sub

    ''' <summary>
    ''' 開く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFOpen.Click
        '初期ディレクトリパス
        Dim initDirPath As String = GetDataFolderPath(mDataFolderPath)

        Using dlg As New OpenFileDialog()
            Dim sgFiles() As String
            With dlg
                ' Filter 1 covers both .spf and .dpf, so only a remembered .txt extension selects
                ' filter 2.
                .Filter = "ぷよシミュファイル|*.spf;*.dpf|テキストファイル(*.txt)|*.txt|全てのファイル(*.*)|*.*"
                'フィルタインデックス
                Select Case LCase(mDataFileExt)
                    Case ".txt"
                        .FilterIndex = 2
                    Case Else
                        .FilterIndex = 1
                End Select
                ' Multi-select lets several files open at once, subject to OpenFileCountMax.
                .Multiselect = True
                .RestoreDirectory = True
                .InitialDirectory = initDirPath
                .FileName = ""

                'ダイアログ表示
                Dim ret As DialogResult = .ShowDialog(Me)

                If ret = System.Windows.Forms.DialogResult.OK Then
                    sgFiles = .FileNames
                    ' Folder and extension are remembered from the first selected file, and only
                    ' if at least one file opened.
                    If OpenPuyoSimuFile(sgFiles, True) Then
                        mDataFolderPath = IO.Path.GetDirectoryName(sgFiles(0))
                        mDataFileExt = IO.Path.GetExtension(sgFiles(0))
                    End If
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' 閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFClose.Click
        Dim frm As Form = Me.ActiveMdiChild
        If frm Is Nothing Then
            Exit Sub
        End If

        ' Closes the active child of any type.
        frm.Close()
    End Sub

    ''' <summary>
    ''' 上書き保存
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFSave.Click
        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        ' The save result is ignored here; failures are handled inside SaveChildForm and
        ' SaveNameChildForm.
        Call SaveChildForm(frm)
    End Sub

    ''' <summary>
    ''' 名前を付けて保存
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFSaveName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFSaveName.Click
        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        Call SaveNameChildForm(frm)
    End Sub

    ''' <summary>
    ''' 復帰
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFReturn.Click
        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        ' The True argument and its effect belong to the child's ReturnSimuData.
        frm.ReturnSimuData(True)
    End Sub

    ''' <summary>
    ''' 複製
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFReplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFReplica.Click
        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        ' The copy gets its own data object and no file path, so its first save goes through Save
        ' As.
        Call NewChildForm(frm.SimuData.Copy(), String.Format("{0} のコピー", frm.Text), "")
    End Sub

    ''' <summary>
    ''' URL入力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFInputURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFInputUrl.Click
        Call OpenInputURLForm("")
    End Sub

    ''' <summary>
    ''' テキスト入力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFInputText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFInputText.Click
        Call OpenInputTextForm("")
    End Sub

    ''' <summary>
    ''' 画像入力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFInputImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFInputImage.Click
        ' No image and no path are given; the image dialog starts empty.
        Call OpenInputImageForm(Nothing, "")
    End Sub

    ''' <summary>
    ''' URL出力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFOutputUrl_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miFOutputUrl.Click

        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        ' The dialog gets the window's data, caption and path; the caption and path may be used
        ' there for naming.
        Using dlg As New frmOutputURL(frm.SimuData, frm.Text, frm.FilePath)
            dlg.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' HTML出力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFOutputHtml_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miFOutputHtml.Click

        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        Using dlg As New frmOutputHtml(frm.SimuData, frm.Text, frm.FilePath)
            dlg.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' 画像出力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFOutputImage_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miFOutputImage.Click

        Dim frm As frmMDIChildBase = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        Using dlg As New frmOutputImage(frm.SimuData, frm.Text, frm.FilePath)
            dlg.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' データファイルリスト
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFDataFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFDataFile.Click
        ' The menu version stores the folder chosen in the dialog as the remembered data folder.
        ShowDataFileListForm(mDataFolderPath, True)
    End Sub

    ''' <summary>
    ''' データファイルリスト
    ''' </summary>
    ''' <param name="dataFolderPath"></param>
    ''' <param name="writeFolderPath"></param>
    ''' <remarks></remarks>
    Private Sub ShowDataFileListForm(ByVal dataFolderPath As String, ByVal writeFolderPath As Boolean)
        'ダイアログを表示
        Using dlg As New frmDataFileList(Me, dataFolderPath)
            ' The dialog receives this form as well as the starting folder.
            Dim ret As DialogResult = dlg.ShowDialog(Me)
            If ret = System.Windows.Forms.DialogResult.OK Then

                'ファイルを開く
                Dim lst As List(Of String) = dlg.OpenFilePathList
                If lst.Count > 0 Then
                    Dim sgFilePaths() As String
                    ' The list is copied into an array because OpenPuyoSimuFile takes String().
                    ReDim sgFilePaths(lst.Count - 1)

                    Dim cnt As Integer = lst.Count
                    For index As Integer = 0 To cnt - 1
                        sgFilePaths(index) = lst(index)
                    Next

                    '開く
                    Call OpenPuyoSimuFile(sgFilePaths, True)
                End If

                'フォルダーパス
                If writeFolderPath Then
                    mDataFolderPath = dlg.DataFolderPath
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 最近使用したファイル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFRecent_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles _
        miFRecent1.Click, _
        miFRecent2.Click, _
        miFRecent3.Click, _
        miFRecent4.Click, _
        miFRecent5.Click, _
        miFRecent6.Click, _
        miFRecent7.Click, _
        miFRecent8.Click, _
        miFRecent9.Click
        ' The exact type is required; a subclass of ToolStripMenuItem would be ignored.
        If sender.GetType Is GetType(ToolStripMenuItem) Then
            Dim mi As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
            ' Only slots filled in DropDownOpening carry a String Tag, so a cleared slot does
            ' nothing.
            If mi.Tag IsNot Nothing AndAlso mi.Tag.GetType() Is GetType(String) Then
                Dim fp As String = CStr(mi.Tag)

                ' A recent file that no longer loads shows an error message.
                OpenPuyoSimuFile( _
                    fp, _
                    True _
                )
            End If
        End If
    End Sub

    ''' <summary>
    ''' 終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miFExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFExit.Click
        ' Closing raises FormClosed, which saves settings and stops the application.
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' 編集
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miE_DropDownOpening( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miE.DropDownOpening

        'メニュー項目のクリア
        Me.miE.DropDownItems.Clear()

        Dim frm As frmMDIChildBase
        frm = GetActiveChildForm()
        ' With no simulation window the menu stays empty.
        If frm Is Nothing Then
            Exit Sub
        End If

        'メニュー項目の編集
        CMenuItemChild.SetEditMenuItems(Me.miE.DropDownItems, frm)
    End Sub

    ''' <summary>
    ''' 編集
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miE_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles miE.DropDownClosed

        'メニュー項目のクリア
        Me.miE.DropDownItems.Clear()

        'セパレーターで埋めておく
        Me.miE.DropDownItems.Add("-")
    End Sub

    ''' <summary>
    ''' 操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miA_DropDownOpening( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miA.DropDownOpening

        'メニュー項目のクリア
        Me.miA.DropDownItems.Clear()

        Dim frm As frmMDIChildBase
        frm = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        'メニュー項目の編集
        CMenuItemChild.SetActionMenuItems(Me.miA.DropDownItems, frm)
    End Sub

    ''' <summary>
    ''' 操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miA_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles miA.DropDownClosed

        'メニュー項目のクリア
        Me.miA.DropDownItems.Clear()

        'セパレーターで埋めておく
        Me.miA.DropDownItems.Add("-")
    End Sub

    ''' <summary>
    ''' モード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miM_DropDownOpening( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miM.DropDownOpening

        'メニュー項目のクリア
        Me.miM.DropDownItems.Clear()

        Dim frm As frmMDIChildBase
        frm = GetActiveChildForm()
        If frm Is Nothing Then
            Exit Sub
        End If

        'メニュー項目の編集
        CMenuItemChild.SetModeMenuItems(Me.miM.DropDownItems, frm)
    End Sub

    ''' <summary>
    ''' モード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miM_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles miM.DropDownClosed

        'メニュー項目のクリア
        Me.miM.DropDownItems.Clear()

        'セパレーターで埋めておく
        Me.miM.DropDownItems.Add("-")
    End Sub

    '重ねて表示(C)
    Private Sub miWCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWCascade.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    '左右に並べて表示(V)
    Private Sub miWTileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWTileVertical.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    '上下に並べて表示(H)
    Private Sub miWTileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWTileHorizontal.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    'アイコンの整列(A)
    Private Sub miWArrangeIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWArrangeIcons.Click
        Me.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' ツール
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miT_DropDownOpening( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miT.DropDownOpening

        'メニュー項目の編集
        miT_SettingMenuItems(GetActiveChildForm())
    End Sub

    ''' <summary>
    ''' ツール
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miT_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles miT.DropDownClosed
    End Sub

    ''' <summary>
    ''' ツール - メニュー項目の編集
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub miT_SettingMenuItems(ByVal frm As frmMDIChildBase)
        'メニュー項目のクリア
        Me.miT.DropDownItems.Clear()

        ' Unlike the child menus, this builder also gets the parent form and configuration and
        ' runs when no window is active.
        CMenuItemParent.SetToolMenuItems(Me.miT.DropDownItems, Me, frm, mConfig)
    End Sub

#End Region

#Region "メインメニュー"

    ''' <summary>
    ''' ヘルプ - IPSサイトを開く(&amp;I)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miHOpenIPS_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miHOpenIPS.Click

        'IPSサイトを開く
        CWeb.StartWeb("http://ips.example/")
    End Sub

    ''' <summary>
    ''' ヘルプ - 掲示板を開く
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub miHOpenBBS_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles miHOpenBBS.Click

        '掲示板を開く
        CWeb.StartWeb("http://chat.example/?r=puyosimu&k=ips")
    End Sub

    ''' <summary>
    ''' ヘルプ - バージョン情報(A)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub miHAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHAbout.Click
        Using frm As New frmAboutBox()
            frm.ShowDialog(Me)
        End Using
    End Sub

#End Region

#Region "アクション"

    ''' <summary>
    ''' アクション時に開くパス
    ''' </summary>
    ''' <remarks></remarks>
    Private mActionOpenPath As String = ""

    ''' <summary>
    ''' キーが押された時（貼り付け）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmMDIParent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+V on the parent checks for an image first, so a clipboard holding both an image and
        ' text opens the image dialog.
        If e.Control AndAlso e.KeyCode = Keys.V Then
            Dim url As String = Clipboard.GetText()
            Dim img As Image = Clipboard.GetImage()
            If img IsNot Nothing Then
                '貼り付け、画像
                Call OpenInputImageForm(img, "")
            ElseIf url IsNot Nothing AndAlso url.Length > 0 Then
                '貼り付け、テキスト
                If CWeb.CheckURL(url) Then
                    Call OpenInputURLForm(url)
                Else
                    Call OpenInputTextForm(url)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' アクション処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub timAction_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timAction.Tick

        '操作がない時
        If mActionOpenPath.Length = 0 Then
            ' Most ticks find nothing parked and return at once.
            Exit Sub
        End If

        Dim actionOpenPath As String = mActionOpenPath
        ' The path is taken and cleared before any dialog opens, because timer ticks still run
        ' during a modal dialog and would otherwise open the same path again.
        mActionOpenPath = ""

        If actionOpenPath.Length > 0 Then
            ' The path is checked again here because the file or folder may have gone since the
            ' drop.
            If My.Computer.FileSystem.FileExists(actionOpenPath) Then
                'ファイル
                If CCommon.CheckDataFileExt(actionOpenPath) Then
                    Call OpenPuyoSimuFile(actionOpenPath, True)
                ElseIf CCommon.CheckImageFileExt(actionOpenPath) Then
                    Dim img As Bitmap
                    Try
                        ' The bitmap is copied and the file-based one disposed, so the image file
                        ' is not kept locked while the dialog is open.
                        Using bmp As New Bitmap(actionOpenPath)
                            img = New Bitmap(bmp)
                        End Using
                    Catch ex As Exception
                        ' An unreadable image still opens the dialog, with no image but with the
                        ' path.
                        img = Nothing
                    End Try
                    Call OpenInputImageForm(img, actionOpenPath)
                End If
            ElseIf My.Computer.FileSystem.DirectoryExists(actionOpenPath) Then
                'フォルダ
                Call ShowDataFileListForm(actionOpenPath, False)
            End If
        End If
    End Sub

#End Region

End Class
