''' <summary>
''' 設定フォーム
''' </summary>
''' <remarks></remarks>
Public Class frmConfig

#Region "#Property"

#Region "Config"
    ''' <summary>
    ''' Holds the settings object passed to the constructor; ConfigToForm reads from it when the
    ''' form loads, ConfigFromForm writes back into it on OK, and the key-setting dialog replaces
    ''' its KeyConfig directly.
    ''' </summary>
    Private mConfig As CConfig

    ''' <summary>
    ''' 設定値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Config() As CConfig
        Get
            Return mConfig
        End Get
        Set(ByVal value As CConfig)
            mConfig = value
        End Set
    End Property
#End Region

#End Region

#Region "#Method"

#Region "New"
    ''' <summary>
    ''' フォーム生成メソッド
    ''' </summary>
    ''' <param name="config">設定オブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal config As CConfig)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mConfig = config
    End Sub
#End Region

#End Region

#Region "#Event"

    ''' <summary>
    ''' フォームがロードされる時に発生します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the saved window position and size before the controls are filled, so the form
        ' appears in its previous place.
        Call LoadFormSetting()

        ' AllowDrop must be on for the group boxes, or their DragEnter and DragDrop handlers below
        ' never receive file drops.
        Me.grpWeb.AllowDrop = True
        Me.grpImage.AllowDrop = True

        ' Copies every setting into the controls; the checkbox changes made here also update the
        ' path text boxes' background colours through their CheckedChanged handlers.
        Call ConfigToForm(Me.mConfig) '設定をフォームに設定
        ' The title is also used as the caption of this form's message boxes.
        Me.Text = App.ProductName & "の設定"
    End Sub

    ''' <summary>
    ''' フォームが最初に表示される前に発生します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Runs the tab-change handler once for the tab first shown, so the grid and list
        ' selections are cleared on first display as they are on every later tab switch.
        Call tabStrip_SelectedIndexChanged(Me.tabStrip, New EventArgs)
    End Sub

    ''' <summary>
    ''' フォームが閉じられた後に発生します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Window position and size are saved on every close, whether the user pressed OK, Cancel
        ' or closed the window.
        Call SaveFormSetting()
    End Sub

#Region "    OK,Cancelボタンクリックイベント"
    ''' <summary>
    ''' OKボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' CheckInputData may itself change the form, turning the default checkboxes on or moving
        ' focus to a bad path, and returns an empty string when there is nothing to report.
        Dim errorMessage As String = Me.CheckInputData() '入力チェック

        ' Only a fully valid form is written back; on an error nothing in mConfig changes and the
        ' form stays open.
        If errorMessage.Length = 0 Then
            ' Settings are copied into mConfig only after validation, so a Cancel leaves the
            ' object as it was apart from any key settings already stored by btnKeyConfig_Click.
            Me.ConfigFromForm(Me.mConfig) '設定を更新

            ' Setting DialogResult before Close lets the caller's ShowDialog return OK and know
            ' the settings were updated.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' Shows the single error returned by CheckInputData; the user corrects it and presses
            ' OK again.
            System.Windows.Forms.MessageBox.Show(errorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' キャンセルボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub
#End Region

#End Region

#Region "#Method"

#Region "入力チェック"
    ''' <summary>
    ''' 入力チェックを行う
    ''' </summary>
    ''' <returns>エラーがある場合、エラー文字列。エラーがない場合、空文字列。</returns>
    ''' <remarks></remarks>
    Private Function CheckInputData() As String
        '画像ファイル
        If Me.chkImageDefault.Checked = False Then
            ' An empty path with the default box unchecked is not an error: the default box is
            ' ticked instead, so ConfigFromForm later stores DefaultImage as True.
            If Me.txtImageFilePath.Text.Length = 0 Then
                '指定がなかったので、デフォルト画像を使用する
                Me.chkImageDefault.Checked = True
            Else
                ' Existence is checked only when a path was entered and the default image is not
                ' in use.
                If My.Computer.FileSystem.FileExists(Me.txtImageFilePath.Text) = False Then
                    '指定があったが、ファイルが存在しないのでエラー
                    Me.tabSkin.Select() '画像のタブを有効にする
                    Me.txtImageFilePath.Focus()
                    Me.txtImageFilePath.SelectAll()
                    ' The path comes first, then a line break, then the message, because
                    ' placeholder {1} is the path and {0} is vbCrLf; for example "C:\a.png" on one
                    ' line and the message on the next.
                    Return String.Format("{1}{0}画像に指定した画像ファイルが見つかりません。", vbCrLf, Me.txtImageFilePath.Text)
                End If
            End If
        End If

        'Webブラウザ
        If Me.chkWebDefault.Checked = False Then
            ' Same rule as for the image: an empty browser path switches to the default browser
            ' instead of failing. The image check runs first, so its error is reported before any
            ' browser error.
            If Me.txtWebFilePath.Text.Length = 0 Then
                '指定がなかったので、既定のブラウザを使用する
                Me.chkWebDefault.Checked = True
            Else
                ' Only the file's existence is tested here; GetAppFilePath's extension rule is
                ' applied only to dropped files.
                If My.Computer.FileSystem.FileExists(Me.txtWebFilePath.Text) = False Then
                    '指定があったが、ファイルが存在しないのでエラー
                    Me.tabNetwork.Select()
                    Me.txtWebFilePath.Focus()
                    Me.txtWebFilePath.SelectAll()
                    ' Same layout as the image message: the path, then a line break, then the
                    ' message text.
                    Return String.Format("{1}{0}Webブラウザに指定した実行ファイルが見つかりません。", vbCrLf, Me.txtWebFilePath.Text)
                End If
            End If
        End If

        ' An empty string is the success signal that btnOK_Click tests with Length = 0.
        Return ""
    End Function
#End Region

#Region "設定をフォームに設定／フォームから設定"
    ''' <summary>
    ''' 設定をフォームに設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigToForm(ByVal config As CConfig)
        With config
            '起動時
            With .AppStart
                ' Assigning a SelectedIndex outside the combo's item range throws, so an unknown
                ' stored NewChildForm value falls back to the first item.
                Try
                    Me.cboStartOpenForm.SelectedIndex = .NewChildForm
                Catch ex As Exception
                    Me.cboStartOpenForm.SelectedIndex = 0
                End Try
            End With

            '終了時
            With .AppEnd
            End With

            '編集
            With .Edit
            End With

            'シミュレーション
            With .Simu
                ' Each With block maps one settings section to its controls; ConfigFromForm
                ' reverses the same mapping.
                Me.chkSimuHiddenOrder.Checked = .HiddenOrder
            End With

            'VIEW
            With .View
                ' SetNumericValue clamps the stored number into the control's range instead of
                ' letting the assignment throw.
                Me.SetNumericValue(Me.numViewPlaybackSpeed, .PlaybackSpeed)
            End With

            'ぷよ
            With .Puyo
                ' Only 2 selects the 2P button; any other stored value, such as 0 or 3, shows as
                ' 1P and is saved back as 1 by ConfigFromForm.
                Select Case .PlayerNo
                    Case 2 : Me.rdoPuyo2P.Checked = True
                    Case Else : Me.rdoPuyo1P.Checked = True
                End Select

                ' A stored count outside the control's range is clamped.
                Me.SetNumericValue(Me.numPuyoNextCount, .NextCount)
            End With

            '得点計算
            With .Score
                'スクリプト一覧
                Me.ucScoreBonusList.SetScoreBonusList(.ScoreBonusList, App.FormSettings.FormScore.SelectedIndex)
            End With

            'メタ情報
            With .Meta
                ' Rebuilds the meta-name grid from the stored list, one row per name.
                Call SetMetaNameList(Me.dgMeta, .DefaultMetaNameList)
            End With

            '入出力
            With .Output
                'HTML出力リスト
                Me.ucOutputHtmlList.SetOutputHtmlList(.OutputHtmlList, App.FormSettings.FormOutputHtml.SelectedIndex)
            End With

            'ぷよシミュサイト
            With .Site
                ' The site list always starts with its first entry selected, unlike the score and
                ' HTML lists, which restore the index saved in App.FormSettings.
                Me.ucPuyoSimuSiteList.SetPuyoSimuSiteList(.SiteList, 0)
            End With

            'Webブラウザ
            With .Web
                ' The browser path and command are loaded even when the default browser is in use,
                ' so they are kept if the user unticks the box later.
                Me.chkWebDefault.Checked = .DefaultBrowser
                Me.txtWebFilePath.Text = .FilePath
                Me.txtWebCommand.Text = .Command
            End With

            'スキン
            With .Skin
                Me.chkImageDefault.Checked = .DefaultImage
                ' The path is loaded even when the default image is used, and the preview below is
                ' drawn from it either way.
                Me.txtImageFilePath.Text = .ImageFilePath '画像ファイルパス
                ' SetImage shows a blank preview when the path is empty, missing or not a readable
                ' image.
                Call SetImage(Me.picImage, Me.txtImageFilePath.Text) '画像を設定
                ' Only 32 selects the 32 button; every other stored size, including 0, shows as
                ' 16.
                Select Case .DrawSize
                    Case 32 : Me.rdoDrawSize32.Checked = True
                    Case Else : Me.rdoDrawSize16.Checked = True
                End Select
            End With

            '安全対策
            With .Safety
                ' Safety limits are clamped into each control's range like the other numbers.
                Me.chkConfirmSaveMessage.Checked = .ConfirmSaveMessage
                Me.SetNumericValue(Me.numSafetyOpenFileMax, .OpenFileCountMax)
                Me.SetNumericValue(Me.numSafetySiteOrderMax, .WebOrderCountMax)
            End With

            'ファイル
            With .File
                ' Backup and recent-file counts are clamped in the same way.
                Me.chkBackupMake.Checked = .MakeBackup
                Me.SetNumericValue(Me.numBackupCount, .BackupCount)
                Me.chkLogSave.Checked = .SaveLogFile
                Me.SetNumericValue(Me.numRecentFileCount, .RecentFileCount)
            End With

        End With
    End Sub

    ''' <summary>
    ''' NumericUpDownに値を設定する
    ''' </summary>
    ''' <param name="num"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Private Sub SetNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' NumericUpDown.Value throws when given a value outside Minimum to Maximum, so the value
        ' is clamped first; for example, with Maximum 10, a stored 25 is shown as 10 and with
        ' Minimum 1, a stored 0 is shown as 1.
        If value > num.Maximum Then
            num.Value = num.Maximum
        ElseIf value < num.Minimum Then
            num.Value = num.Minimum
        Else
            num.Value = value
        End If
    End Sub

    ''' <summary>
    ''' 設定をフォームから取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConfigFromForm(ByVal config As CConfig)
        ' Writes the controls back into the given settings object, one section at a time, in the
        ' reverse of ConfigToForm.
        With config
            '起動時
            With .AppStart
                Try
                    ' The combo's item index is taken as the ENewChildFormType value, the same
                    ' mapping ConfigToForm uses in reverse.
                    .NewChildForm = CType(Me.cboStartOpenForm.SelectedIndex, CConfig.ENewChildFormType)
                Catch ex As Exception
                    ' If the conversion throws, the Edit value is stored.
                    .NewChildForm = CConfig.ENewChildFormType.Edit
                End Try
            End With

            '終了時
            With .AppEnd
            End With

            '編集
            With .Edit
            End With

            'シミュレーション
            With .Simu
                .HiddenOrder = Me.chkSimuHiddenOrder.Checked
            End With

            'VIEW
            With .View
                ' NumericUpDown holds a Decimal, so it is converted to Integer; its range keeps
                ' the number within what was shown.
                .PlaybackSpeed = Convert.ToInt32(Me.numViewPlaybackSpeed.Value)
            End With

            'メタ情報
            With .Meta
                ' The grid's rows are read in display order, so the Up and Down buttons decide the
                ' order of the saved names.
                .DefaultMetaNameList = Me.GetMetaNameList(Me.dgMeta)
            End With

            'ぷよ
            With .Puyo
                ' Select Case True runs the first Case whose expression is True, so a checked 2P
                ' button stores 2 and anything else stores 1.
                Select Case True
                    Case Me.rdoPuyo2P.Checked : .PlayerNo = 2
                    Case Else : .PlayerNo = 1
                End Select

                .NextCount = Convert.ToInt32(Me.numPuyoNextCount.Value)
            End With

            '得点計算
            With .Score
                'スクリプト一覧
                .ScoreBonusList = Me.ucScoreBonusList.GetScoreBonusList()
                ' The list's current selection is remembered in the app-wide form settings so
                ' ConfigToForm can restore it next time.
                App.FormSettings.FormScore.SelectedIndex = Me.ucScoreBonusList.SelectedIndex

                ' An empty score list is never saved: three built-in entries are added and the
                ' third one is selected.
                If .ScoreBonusList.Count = 0 Then
                    'データがなければ初期値を設定
                    .ScoreBonusList.Add(CScoreBonus.DefaultACPuyo1)
                    ' The order of these Add calls fixes the indexes 0, 1 and 2 that the selection
                    ' below refers to.
                    .ScoreBonusList.Add(CScoreBonus.DefaultACPuyo2CPU)
                    .ScoreBonusList.Add(CScoreBonus.DefaultACPuyo2VS)
                    ' Index 2 is DefaultACPuyo2VS, the last of the three entries just added.
                    App.FormSettings.FormScore.SelectedIndex = 2
                End If

                ' A selection of -1, meaning nothing selected, becomes 0 so the lookup below has a
                ' valid index.
                If App.FormSettings.FormScore.SelectedIndex < 0 Then
                    App.FormSettings.FormScore.SelectedIndex = 0
                End If
                ' The chosen entry becomes the app's active score setting immediately, taken from
                ' the list just saved.
                App.ScoreBonus = .ScoreBonusList(App.FormSettings.FormScore.SelectedIndex)
            End With

            '入出力
            With .Output
                'HTML出力設定を取得
                .OutputHtmlList = Me.ucOutputHtmlList.GetOutputHtmlList()
                ' Same handling as the score list: the selected index is saved and -1 is turned
                ' into 0, but no default entries are added here.
                App.FormSettings.FormOutputHtml.SelectedIndex = Me.ucOutputHtmlList.SelectedIndex
                If App.FormSettings.FormOutputHtml.SelectedIndex < 0 Then
                    App.FormSettings.FormOutputHtml.SelectedIndex = 0
                End If
            End With

            'ぷよシミュサイト
            With .Site
                ' The site list is saved as returned by the list control; no selection index is
                ' kept for it.
                .SiteList = Me.ucPuyoSimuSiteList.GetPuyoSimuSiteList()
            End With

            'Webブラウザ
            With .Web
                .DefaultBrowser = Me.chkWebDefault.Checked
                ' The path and command are stored even when DefaultBrowser is True, matching how
                ' ConfigToForm loads them.
                .FilePath = Me.txtWebFilePath.Text
                .Command = Me.txtWebCommand.Text
            End With

            'スキン
            With .Skin
                .DefaultImage = Me.chkImageDefault.Checked
                .ImageFilePath = Me.txtImageFilePath.Text
                ' The stored 16-pixel bitmap is reset to Nothing on every OK, even when the image
                ' path did not change.
                .ImageBitmap16 = Nothing
                ' A checked 32 button stores 32; anything else stores 16, matching the two cases
                ' ConfigToForm recognises.
                Select Case True
                    Case Me.rdoDrawSize32.Checked : .DrawSize = 32
                    Case Else : .DrawSize = 16
                End Select
            End With

            '安全対策
            With .Safety
                .ConfirmSaveMessage = Me.chkConfirmSaveMessage.Checked
                ' Safety limits are stored from the clamped NumericUpDown values as Integers.
                .OpenFileCountMax = Convert.ToInt32(Me.numSafetyOpenFileMax.Value)
                .WebOrderCountMax = Convert.ToInt32(Me.numSafetySiteOrderMax.Value)
            End With

            'ファイル
            With .File
                .MakeBackup = Me.chkBackupMake.Checked
                ' The count is stored even when MakeBackup is False.
                .BackupCount = Convert.ToInt32(Me.numBackupCount.Value)
                .SaveLogFile = Me.chkLogSave.Checked
                .RecentFileCount = Convert.ToInt32(Me.numRecentFileCount.Value)
            End With

        End With
    End Sub
#End Region

#Region "数値変換"
    ''' <summary>
    ''' オブジェクトを int へ変換
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="defaultValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetValue(ByVal obj As Object, ByVal defaultValue As Integer) As Integer
        ' Converts any object through its text: Nothing or text that is not a whole number gives
        ' defaultValue; for example "12" gives 12, while "1.5" or "abc" give defaultValue.
        Dim value As Integer
        Dim str As String

        If obj Is Nothing Then Return defaultValue

        str = obj.ToString
        If Integer.TryParse(str, value) Then
            Return value
        Else
            Return defaultValue
        End If
    End Function

    ''' <summary>
    ''' オブジェクトを boolean へ変換
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="defaultValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetValue(ByVal obj As Object, ByVal defaultValue As Boolean) As Boolean
        ' Boolean.TryParse accepts only True or False text in any letter case, so "true" gives
        ' True while "1" or "yes" give defaultValue.
        Dim value As Boolean
        Dim str As String

        If obj Is Nothing Then Return defaultValue

        str = obj.ToString
        If Boolean.TryParse(str, value) Then
            Return value
        Else
            Return defaultValue
        End If
    End Function

#End Region

#Region "メタ情報の既定項目"

    ''' <summary>
    ''' メタ項目をDataGridViewに表示させる
    ''' </summary>
    ''' <param name="dg"></param>
    ''' <param name="metaNameList"></param>
    ''' <remarks></remarks>
    Private Sub SetMetaNameList(ByVal dg As DataGridView, ByVal metaNameList As List(Of String))
        With dg
            Dim metaName As String
            Dim rowIndex As Integer

            ' Existing rows are cleared first, so calling this again replaces the list rather than
            ' appending to it.
            .Rows.Clear()
            For i As Integer = 0 To metaNameList.Count - 1
                metaName = metaNameList(i)
                ' Rows.Add returns the new row's index, used to write the name into the first
                ' column.
                rowIndex = .Rows.Add
                .Rows(rowIndex).Cells(0).Value = metaName
                ' Each row's Tag records the name's position in the list it was loaded from.
                .Rows(rowIndex).Tag = i
            Next
        End With
    End Sub

    ''' <summary>
    ''' DataGridViewからメタ項目を取得する
    ''' </summary>
    ''' <param name="dg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMetaNameList(ByVal dg As DataGridView) As List(Of String)
        Dim metaNameList As New List(Of String)

        With dg
            Dim metaName As String

            For Each row As DataGridViewRow In .Rows
                ' Rows whose first cell is empty, such as one added by btnMetaAdd_Click and never
                ' typed in, are skipped.
                If row.Cells(0).Value IsNot Nothing Then
                    ' Names are trimmed, so "  Title " is saved as "Title", and a name of only
                    ' spaces becomes empty and is dropped.
                    metaName = row.Cells(0).Value.ToString.Trim
                    If metaName.Length > 0 Then
                        metaNameList.Add(metaName)
                    End If
                End If
            Next
        End With
        Return metaNameList
    End Function

#Region "メタ項目追加・削除"

    ''' <summary>
    ''' メタ項目を追加する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMetaAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaAdd.Click
        With Me.dgMeta
            ' Adds a blank row and makes its first cell current so the user can type the new name
            ' at once; if it is left blank, GetMetaNameList drops it.
            Dim newRowIndex As Integer = .Rows.Add
            .CurrentCell = .Rows(newRowIndex).Cells(0)
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' メタ項目を削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMetaDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaDel.Click
        With Me.dgMeta
            ' Does nothing when no row is current.
            If .CurrentRow Is Nothing Then Return
            .Rows.Remove(.CurrentRow)
            ' After the removal the grid may move the current row to a neighbour; selecting it
            ' keeps a visible highlight for repeated deletes.
            If .CurrentRow IsNot Nothing Then
                .CurrentRow.Selected = True
            End If
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' メタ項目を上に移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMetaUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaUp.Click
        With Me.dgMeta
            Dim current As DataGridViewRow = .CurrentRow
            If current Is Nothing Then Return
            ' The index is read before removal because it is needed to place the row again.
            Dim index As Integer = current.Index
            ' The top row cannot move up; otherwise the row is removed and put back one place
            ' higher, so a row at index 3 ends at index 2 and stays current.
            If index > 0 Then
                .Rows.Remove(current)
                .Rows.Insert(index - 1, current)
                .CurrentCell = .Rows(index - 1).Cells(0)
            End If
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' メタ項目を下に移動
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMetaDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMetaDown.Click
        With Me.dgMeta
            Dim current As DataGridViewRow = .CurrentRow
            If current Is Nothing Then Return
            Dim index As Integer = current.Index
            ' The last row cannot move down; otherwise a row at index 1 is reinserted at index 2
            ' and stays current.
            If index < .Rows.Count - 1 Then
                .Rows.Remove(current)
                .Rows.Insert(index + 1, current)
                .CurrentCell = .Rows(index + 1).Cells(0)
            End If
            .Focus()
        End With
    End Sub
#End Region

#End Region

#Region "Webブラウザパス"

    ''' <summary>
    ''' 既定のブラウザを使用するチェックを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkWebDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWebDefault.CheckedChanged
        Dim enabled As Boolean
        ' Only the background colour changes; the text box stays editable whichever way the box is
        ' ticked.
        If Me.chkWebDefault.Checked = False Then
            enabled = True
        Else
            enabled = False
        End If
        Me.txtWebFilePath.BackColor = Me.GetBackColor(enabled)
    End Sub

    ''' <summary>
    ''' Webブラウザパス選択クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnWebFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWebFile.Click
        Dim initialDirectory As String
        Dim filePath As String '現在選択されているファイルパス

        ' The file dialog opens in the current file's folder when that file exists, and otherwise
        ' in the application's folder.
        filePath = Me.txtWebFilePath.Text
        Try
            If filePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(filePath) Then
                initialDirectory = IO.Path.GetDirectoryName(filePath)
            Else
                initialDirectory = My.Application.Info.DirectoryPath
            End If
            ' Any exception from the path functions, for example on malformed text in the box,
            ' falls back to the application's folder.
            initialDirectory = IO.Path.GetFullPath(initialDirectory)
        Catch ex As Exception
            initialDirectory = My.Application.Info.DirectoryPath
        End Try

        ' Using disposes the dialog when the block ends.
        Using ofd As New OpenFileDialog
            With ofd
                .Filter = "実行ファイル (*.exe)|*.exe"
                .FilterIndex = 1
                .RestoreDirectory = True
                .FileName = ""
                .InitialDirectory = initialDirectory
                ' Choosing a file also unticks the default-browser box so the chosen path is the
                ' one used.
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Me.txtWebFilePath.Text = .FileName '選択されたファイル名を表示
                    Me.chkWebDefault.Checked = False
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' 実行ファイルのDrag&DropでWebブラウザを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grpWeb_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grpWeb.DragEnter
        ' Only file drops are handled; other dragged data is ignored.
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Return

        ' Only the first dropped file is considered; GetAppFilePath returns an empty string for
        ' anything it does not accept.
        Dim filePath As String = Me.GetAppFilePath(DirectCast(e.Data.GetData(DataFormats.FileDrop), String())(0))
        If filePath.Length > 0 Then
            ' Copy is preferred, then Link; if the source allows neither, the drop is refused.
            If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                e.Effect = DragDropEffects.Copy
            ElseIf (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' 実行ファイルのDrag&DropでWebブラウザを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grpWeb_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grpWeb.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Return

        ' The same filter as DragEnter is applied again before the path is taken.
        Dim filePath As String = Me.GetAppFilePath(DirectCast(e.Data.GetData(DataFormats.FileDrop), String())(0))
        If filePath.Length > 0 Then
            Me.txtWebFilePath.Text = filePath
            ' A dropped program replaces the path and turns off the default-browser box.
            Me.chkWebDefault.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' ファイルパスから実行ファイルパスを取得
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAppFilePath(ByVal filePath As String) As String
        ' The extension is lowered first, so ".EXE" and ".exe" both match; only .exe and .bat
        ' files are returned.
        Select Case IO.Path.GetExtension(filePath).ToLower
            Case ".exe", ".bat"
                Return filePath
            ' A .lnk shortcut is refused in the same way as every other extension not listed
            ' above.
            Case ".lnk"
                Return ""
            Case Else
                Return ""
        End Select
    End Function

#End Region

#Region "デフォルト画像"
    ''' <summary>
    ''' デフォルト画像を使用するのチェック変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkImageDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkImageDefault.CheckedChanged
        Dim enabled As Boolean
        ' Same rule as the browser box: the path box looks disabled while the default image is
        ' used but can still be edited.
        If Me.chkImageDefault.Checked = False Then
            enabled = True
        Else
            enabled = False
        End If
        Me.txtImageFilePath.BackColor = Me.GetBackColor(enabled)
    End Sub

    ''' <summary>
    ''' 画像ファイル選択クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnImageFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImageFile.Click
        Dim initialDirectory As String
        Dim filePath As String '現在選択されているファイルパス

        ' Starting folder is chosen as in btnWebFile_Click: the current file's folder if it
        ' exists, else the application's folder.
        filePath = Me.txtImageFilePath.Text
        Try
            If filePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(filePath) Then
                initialDirectory = IO.Path.GetDirectoryName(filePath)
            Else
                initialDirectory = My.Application.Info.DirectoryPath
            End If
            initialDirectory = IO.Path.GetFullPath(initialDirectory)
        Catch ex As Exception
            initialDirectory = My.Application.Info.DirectoryPath
        End Try

        Using ofd As New OpenFileDialog
            With ofd
                .Filter = "画像ファイル|*.png;*.gif;*.bmp;*.jpg;*.jpeg;"
                .FilterIndex = 1
                .RestoreDirectory = True
                .FileName = ""
                .InitialDirectory = initialDirectory
                ' A chosen image unticks the default box and is shown in the preview at once.
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Me.txtImageFilePath.Text = .FileName '選択されたファイル名を表示
                    Me.chkImageDefault.Checked = False
                    Call Me.SetImage(Me.picImage, Me.txtImageFilePath.Text)
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' 画像ファイルのD&Dで画像パスを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grpImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grpImage.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Return

        ' Only the first dropped file is checked; CCommon.CheckImageFileExt decides whether its
        ' extension counts as an image.
        Dim filePath As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())(0)
        If CCommon.CheckImageFileExt(filePath) = True Then
            ' Same effect choice as the browser drop: Copy first, then Link, otherwise the drop is
            ' refused.
            If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                e.Effect = DragDropEffects.Copy
            ElseIf (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' 画像ファイルのD&Dで画像パスを変更する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub grpImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles grpImage.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then Return

        Dim filePath As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())(0)
        ' The extension is checked again on the drop, then the path, the default box and the
        ' preview are updated together.
        If CCommon.CheckImageFileExt(filePath) = True Then
            Me.txtImageFilePath.Text = filePath
            Me.chkImageDefault.Checked = False
            Call Me.SetImage(Me.picImage, Me.txtImageFilePath.Text)
        End If
    End Sub

    ''' <summary>
    ''' 画像を設定する
    ''' </summary>
    ''' <param name="pic"></param>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Private Sub SetImage(ByVal pic As PictureBox, ByVal filePath As String)
        ' The current image is kept so it can be disposed after the new one is in place.
        Dim oldImage As Image = pic.Image

        If filePath.Length > 0 AndAlso My.Computer.FileSystem.FileExists(filePath) Then
            Try
                ' The file is loaded into a temporary Bitmap and copied, and the temporary one is
                ' disposed at once; a Bitmap made straight from a file keeps that file locked
                ' until it is disposed.
                Using image As New Bitmap(filePath)
                    pic.Image = New Bitmap(image)
                End Using
            Catch ex As Exception
                ' An unreadable or non-image file leaves the preview blank instead of raising an
                ' error.
                pic.Image = Nothing
            End Try
        Else
            pic.Image = Nothing
        End If

        ' The old image is disposed only after PictureBox has been given its replacement, so it
        ' never displays a disposed image.
        If oldImage IsNot Nothing Then
            oldImage.Dispose()
        End If
    End Sub
#End Region

#Region "キー設定"
    ''' <summary>
    ''' The key dialog is given the current key settings; only OK stores its result, written
    ''' straight into mConfig whether or not this form is later closed with OK.
    ''' </summary>
    Private Sub btnKeyConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyConfig.Click
        Using frm As New frmKeyConfig(Me.mConfig.KeyConfig)
            Dim result As DialogResult = frm.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                Me.mConfig.KeyConfig = frm.KeyConfig
            End If
        End Using
    End Sub
#End Region

#Region "クリアボタンクリック"
    ''' <summary>
    ''' 最近使用したファイルを削除する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnRecentFileClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecentFileClear.Click
        ' The history is cleared as soon as the user confirms, whether or not this form is later
        ' closed with OK.
        Dim result As DialogResult = MessageBox.Show("最近使用したファイルの履歴をクリアしますか？", Me.Text, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        If result = Windows.Forms.DialogResult.OK Then
            App.FormSettings.FormMain.RecentFileList.Clear()
        End If
    End Sub
#End Region

#Region "背景色"

    ''' <summary>
    ''' コントロールの利用可否に応じた背景色を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetBackColor(ByVal enabled As Boolean) As Color
        ' The Window colour marks a path box as in use, and the Control colour marks it as unused
        ' because its default box is ticked.
        If enabled Then
            Return Me.GetEnableBackColor
        Else
            Return Me.GetDisableBackColor
        End If
    End Function

    ''' <summary>
    ''' 利用可能な場合の背景色を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetEnableBackColor() As Color
        Return SystemColors.Window
    End Function

    ''' <summary>
    ''' 利用不可能な場合の背景色を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetDisableBackColor() As Color
        Return SystemColors.Control
    End Function
#End Region

#Region "タブ選択変更"

    ''' <summary>
    ''' The Select Case over the tabs does nothing for any tab; whichever tab is selected, the
    ''' selections below are cleared.
    ''' </summary>
    Private Sub tabStrip_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabStrip.SelectedIndexChanged
        Dim selectedTab As TabPage = Me.tabStrip.SelectedTab
        Select Case True
            Case selectedTab Is Me.tabCommon
            Case selectedTab Is Me.tabDefault
            Case selectedTab Is Me.tabIO
            Case selectedTab Is Me.tabNetwork
            Case selectedTab Is Me.tabSkin
            Case selectedTab Is Me.tabEtc
        End Select

        ' Setting CurrentCell to Nothing removes the grid's focus rectangle as well as its
        ' highlighted rows.
        With Me.dgMeta
            .ClearSelection()
            .CurrentCell = Nothing
        End With

        ' Each list control clears its own selection so no entry looks selected when a tab is
        ' opened.
        With Me.ucScoreBonusList
            .ClearSelection()
        End With

        With Me.ucOutputHtmlList
            .ClearSelection()
        End With

        With Me.ucPuyoSimuSiteList
            .ClearSelection()
        End With
    End Sub

#End Region

#Region "フォーム設定操作"
    ''' <summary>
    ''' フォームの設定を読み込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadFormSetting()
        ' A saved position is applied only when both coordinates are greater than zero, so a
        ' stored 0 or a negative value keeps the form's own starting position.
        With App.FormSettings.FormConfig
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If

            ' The size is restored only when both stored dimensions are positive.
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub

    ''' <summary>
    ''' フォームの設定を保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveFormSetting()
        ' Overwrites the saved position and size with the form's current ones; LoadFormSetting
        ' reads them on the next open.
        With App.FormSettings.FormConfig
            .Location = Me.Location
            .Size = Me.Size
        End With
    End Sub
#End Region

#End Region

End Class
