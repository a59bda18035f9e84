''' <summary>
''' A dialog that runs a background answer search for a nazo puzzle, tracks its progress and lets
''' the user open the answers it finds. The constructor keeps only the current order as entry 0 of a
''' working copy. Load creates the search thread on that copy, and Shown starts it along with the
''' timer. The thread's event handlers append each answer order to the copy under SyncLock and
''' update controls through the Change helpers, which marshal onto the control's thread when needed.
''' mProgressFlag is true from CheckStart to CheckComplete, and while it is set every close path
''' asks for confirmation.
''' </summary>
Public Class frmNazoCheckAnswer
    Private Const MESSAGE_NG_READY As String = "解があるか探索しています..."
    Private Const MESSAGE_OK_READY As String = "全ての解答を探索しています..."
    Private Const MESSAGE_ANSWER_FOUND As String = "解を発見しました！"
    Private Const MESSAGE_ANSWER_NOTFOUND As String = "解が見つかりませんでした。"
    Private Const MESSAGE_CLOSING As String = "探索を中断しますか？"
    Private Const PROGRESS_READY As String = "残り時間を計算中..."
    Private Const PROGRESS_ACTION As String = "残り{0}"
    Private Const PROGRESS_END As String = "探索に{0}掛かりました。"

    ''' <summary>
    ''' Working copy shared with the search thread: index 0 holds the starting order and found
    ''' answers follow it. Appends and copies lock on this object.
    ''' </summary>
    Private mSimuData As CSimuData
    Private mText As String
    Private mAnswerData As CSimuData
    Private WithEvents mThread As CNazoCheckAnswerThread
    ''' <summary>
    ''' Set when the search starts. mEndDate holds the estimated finish time, recomputed on each
    ''' progress event and read by the timer.
    ''' </summary>
    Private mStartDate As Date
    Private mEndDate As Date
    Private mProgressValue As Integer = 0
    Private mProgressMax As Integer = 100
    ''' <summary>
    ''' True only between CheckStart and CheckComplete. The OK, Cancel and close paths ask for
    ''' confirmation while it is set.
    ''' </summary>
    Private mProgressFlag As Boolean = False

    Public ReadOnly Property AnswerData() As CSimuData
        Get
            Return mAnswerData
        End Get
    End Property

    Public Sub New(ByVal simuData As CSimuData, ByVal text As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mSimuData = simuData.Copy
        ' Shrinking the order list to the current order alone keeps index 0 as the start, so
        ' answers begin at index 1 and the answer count is Count - 1.
        With mSimuData
            .OrderList.Clear()
            .OrderList.Add(simuData.Order)
            .OrderListIndex = 0
            .MoveFirst()
        End With
        mText = text
        Me.Text = mText & " 解答探索"

    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' フォーム設定の読み込み
        LoadFormSetting()

        ' コントロール初期化
        InitControls(mSimuData)

        ' なぞぷよ解答探索スレッド生成
        mThread = New CNazoCheckAnswerThread(mSimuData)
    End Sub

    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' なぞぷよ解答探索スレッド開始
        mStartDate = Now
        mThread.Start()
        ' The timer starts after the thread. Until the first progress event, mEndDate keeps its
        ' default value, so tim_Tick never passes its time check.
        tim.Enabled = True
    End Sub

    ''' <summary>
    ''' Stop is only reached in FormClosed, so cancelling here leaves the search running.
    ''' </summary>
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If mProgressFlag = True Then
            ' 全手読み実行中なら確認して中止
            Dim result As DialogResult = _
                MessageBox.Show(MESSAGE_CLOSING, Me.Text, _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)
            ' Any result other than OK, including closing the message box, keeps the form open.
            If result <> Windows.Forms.DialogResult.OK Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' フォーム設定の保存
        SaveFormSetting()

        ' なぞぷよ解答探索スレッドが実行中なら停止
        If mThread IsNot Nothing Then
            mThread.Stop()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If mProgressFlag = True Then
            ' 全手読み実行中なら確認して中止
            Dim result As DialogResult = _
                MessageBox.Show(MESSAGE_CLOSING, Me.Text, _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Cancel Then Return
        End If
        ' The flag is cleared before Close so FormClosing does not ask a second time.
        mProgressFlag = False

        ' データコピー
        SyncLock mSimuData
            mAnswerData = mSimuData.Copy
        End SyncLock
        With mAnswerData
            ' A count above 1 means at least one answer follows the starting order. Index 0 is
            ' selected before RemoveOrder, and the remainder is opened as a new child window.
            If .OrderList.Count > 1 Then
                ' 解答を新規子ウィンドウに表示
                .OrderListIndex = 0
                .RemoveOrder()
                Dim mdiParentForm As frmMDIParent = GetMDIParentForm()
                ' Without an MDI parent, no window opens, but the form still closes with OK and
                ' AnswerData keeps the copy.
                If mdiParentForm IsNot Nothing Then
                    mdiParentForm.NewChildForm(mAnswerData, mText & " の解答", "")
                End If
            End If
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If mProgressFlag = True Then
            ' 全手読み実行中なら確認して中止
            Dim result As DialogResult = _
                MessageBox.Show(MESSAGE_CLOSING, Me.Text, _
                                MessageBoxButtons.OKCancel, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)
            If result = Windows.Forms.DialogResult.Cancel Then Return
        End If
        mProgressFlag = False

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub tim_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tim.Tick
        Dim endDate As Date = Now
        ' The label updates only while the estimate lies in the future and progress is strictly
        ' between 0 and the maximum. Otherwise it keeps its current text, such as PROGRESS_READY
        ' or the final elapsed time.
        If endDate < mEndDate AndAlso _
           mProgressValue > 0 AndAlso mProgressValue < mProgressMax Then
            Dim text As String = _
                String.Format(PROGRESS_ACTION, GetSendTimeText(endDate, mEndDate))
            ChangeLabelText(lblProgress, text)
        End If
    End Sub

    Private Sub InitControls(ByVal simuData As CSimuData)
        ' メッセージ表示
        With mSimuData
            ' The message is chosen from Nazo.CompleteFlag after moving to the last position. One
            ' message says the search is checking whether an answer exists; the other says it is
            ' enumerating all answers.
            .MoveFirst()
            .MoveLast()
            If .Nazo.CompleteFlag = False Then
                lblMessage.Text = MESSAGE_NG_READY
            Else
                lblMessage.Text = MESSAGE_OK_READY
            End If
        End With

        ' プログレスバー初期化
        mProgressMax = 100
        mProgressValue = 0
        With pbar
            .Maximum = mProgressMax
            .Value = mProgressValue
        End With

        ' 残り時間表示初期化
        lblProgress.Text = PROGRESS_READY

        ' 解答表示初期化
        lblAnswerCount.Text = ""
    End Sub

    ''' <summary>
    ''' Off the control's thread, Invoke runs this same method on that thread through a delegate
    ''' cached in a Static local, and the caller waits for it. Maximum is set before Value so a
    ''' value above the old maximum is not rejected.
    ''' </summary>
    Private Sub ChangeProgressBarValue(ByVal pb As ProgressBar, ByVal value As Integer, ByVal maximum As Integer)
        If pb.InvokeRequired Then
            Static m As New dlgChangeProgressBarValue(AddressOf ChangeProgressBarValue)
            pb.Invoke(m, New Object() {pb, value, maximum})
        Else
            If pb.Maximum <> maximum Then pb.Maximum = maximum
            If pb.Value <> value Then pb.Value = value
        End If
    End Sub

    ''' <summary>
    ''' The text is compared before assigning so unchanged text causes no repaint. The other Change
    ''' helpers follow the same pattern.
    ''' </summary>
    Private Sub ChangeLabelText(ByVal lbl As Label, ByVal text As String)
        If lbl.InvokeRequired Then
            Static m As New dlgChangeLabelText(AddressOf ChangeLabelText)
            lbl.Invoke(m, New Object() {lbl, text})
        Else
            If lbl.Text <> text Then lbl.Text = text
        End If
    End Sub

    Private Sub ChangeButtonEnabled(ByVal btn As Button, ByVal enabled As Boolean)
        If btn.InvokeRequired Then
            Static m As New dlgChangeButtonEnabled(AddressOf ChangeButtonEnabled)
            btn.Invoke(m, New Object() {btn, enabled})
        Else
            If btn.Enabled <> enabled Then btn.Enabled = enabled
        End If
    End Sub

    Private Sub ChangeButtonText(ByVal btn As Button, ByVal text As String)
        If btn.InvokeRequired Then
            Static m As New dlgChangeButtonText(AddressOf ChangeButtonText)
            btn.Invoke(m, New Object() {btn, text})
        Else
            If btn.Text <> text Then btn.Text = text
        End If
    End Sub

    Private Sub ChangeButtonVisibled(ByVal btn As Button, ByVal visible As Boolean)
        If btn.InvokeRequired Then
            Static m As New dlgChangeButtonVisibled(AddressOf ChangeButtonVisibled)
            btn.Invoke(m, New Object() {btn, visible})
        Else
            If btn.Visible <> visible Then btn.Visible = visible
        End If
    End Sub

    ''' <summary>
    ''' Whole seconds from DateDiff pick the unit. For example, 3725 seconds is under one day, so
    ''' totalMin is 62 and the text is "1時間2分". A negative span falls into the seconds case.
    ''' </summary>
    Private Function GetSendTimeText(ByVal startDate As Date, ByVal endDate As Date) As String

        Dim totalSec As Long = DateDiff(DateInterval.Second, startDate, endDate)
        Select Case totalSec
            Case Is < 60
                '  1分未満なら '秒' で表示
                Return String.Format("{0}秒", totalSec)
            Case Is < 60 * 60
                '  1時間未満なら 'min:sec' で表示
                Return String.Format("{0}分{1}秒", totalSec \ 60, totalSec Mod 60)
            Case Is < 24 * 60 * 60
                '  1日未満なら 'hour:min' で表示
                Dim totalMin As Long = totalSec \ 60
                Return String.Format("{0}時間{1}分", totalMin \ 60, totalMin Mod 60)
            Case Is < 365 * 24 * 60 * 60
                '  1年未満なら 'days and hhour' で表示
                Dim totalHour As Long = totalSec \ (60 * 60)
                Return String.Format("{0}日と{1}時間", totalHour \ 24, totalHour Mod 24)
            Case Is < 10 * 365 * 24 * 60 * 60
                '  10年未満なら 'yeas and dday' で表示
                Dim totalDay As Long = totalSec \ (60 * 60 * 24)
                Return String.Format("{0}年と{1}日", totalDay \ 365, totalDay Mod 365)
            Case Else
                '  それ以外なら 'years year' で表示
                Return String.Format("{0}年", totalSec \ (60 * 60 * 24 * 365))
        End Select

    End Function

    ''' <summary>
    ''' Returns Nothing when the form is not hosted in a frmMDIParent.
    ''' </summary>
    Private Function GetMDIParentForm() As frmMDIParent
        If Me.ParentForm IsNot Nothing AndAlso _
           TypeOf (Me.ParentForm) Is frmMDIParent Then
            Return CType(Me.ParentForm, frmMDIParent)
        End If
        Return Nothing
    End Function

#Region " なぞぷよ解答探索スレッドイベント "

    Private Sub mThread_AnswerFound(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.AnswerFound
        ChangeLabelText(lblMessage, MESSAGE_ANSWER_FOUND)
    End Sub

    Private Sub mThread_AnswerNotFound(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.AnswerNotFound
        ChangeLabelText(lblMessage, MESSAGE_ANSWER_NOTFOUND)
    End Sub

    ''' <summary>
    ''' After the first answer, Count is 2, so the label reads "1件の解答". OK is enabled as soon as any
    ''' answer exists.
    ''' </summary>
    Private Sub mThread_AnswerOrderFound(ByVal sender As System.Object, ByVal e As CNazoCheckAnswerThread.AnswerOrderEventArgs) Handles mThread.AnswerOrderFound
        SyncLock mSimuData
            mSimuData.AddOrder(e.Order)
        End SyncLock
        ChangeButtonEnabled(btnOK, True)
        ChangeLabelText(lblAnswerCount, _
                        String.Format("{0}件の解答", mSimuData.OrderList.Count - 1))
    End Sub

    Private Sub mThread_CheckStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.CheckStart
        mProgressFlag = True
    End Sub

    Private Sub mThread_CheckComplete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.CheckComplete
        mProgressFlag = False
        ' The bar is filled to its current maximum, and the label shows the total time since
        ' mStartDate.
        ChangeProgressBarValue(pbar, pbar.Maximum, pbar.Maximum)
        ChangeLabelText(lblProgress, String.Format(PROGRESS_END, GetSendTimeText(mStartDate, Now)))
        ChangeButtonEnabled(btnOK, True)
    End Sub

    Private Sub mThread_Stopped(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.Stopped
        ' The bar goes back to 0 when the search is stopped.
        ChangeProgressBarValue(pbar, 0, pbar.Maximum)
    End Sub

    Private Sub mThread_Completed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mThread.Completed
    End Sub

    Private Sub mThread_ProgressValueChanged(ByVal sender As Object, ByVal e As CNazoCheckAnswerThread.ProgressEventArgs) Handles mThread.ProgressValueChanged
        mProgressMax = e.Maximum
        ' The value is clamped to the new maximum so ChangeProgressBarValue never gets a value
        ' past the bar's range.
        mProgressValue = Math.Min(e.Value, mProgressMax)
        ChangeProgressBarValue(pbar, mProgressValue, mProgressMax)

        ' 残り時間表示
        Dim nowDate As Date = Now
        If mProgressMax > 0 AndAlso mProgressValue > 0 Then
            ' Linear extrapolation: starting at 10:00:00, at 10:00:40 with 25 of 100, current is
            ' 0.25 and remain is 0.75. That gives 40 / 0.25 * 0.75 = 120 seconds, an end time of
            ' 10:02:40, and a tick reading "残り2分0秒".
            Dim current As Double = mProgressValue / mProgressMax
            If current > 0 Then
                Dim remain As Double = 1 - current
                Dim totalSec As Long = DateDiff(DateInterval.Second, mStartDate, nowDate)
                mEndDate = nowDate.AddSeconds(totalSec / current * remain)
            End If
        Else
            ' With zero progress or a zero maximum, the estimate is set to now, so the timer check
            ' fails and the label is left alone.
            mEndDate = nowDate
        End If
    End Sub
#End Region

#Region " フォーム設定 "

    Private Sub LoadFormSetting()
        Dim formSetting As CFormSettings.CForm = _
            App.FormSettings.FormNazoCheckAnswer
        ' The saved size is applied only when both dimensions are positive, so an empty setting
        ' keeps the designer size.
        If formSetting.Width > 0 AndAlso formSetting.Heigt > 0 Then
            Me.Size = formSetting.Size
        End If
    End Sub

    Private Sub SaveFormSetting()
        Dim formSetting As CFormSettings.CForm = _
            App.FormSettings.FormNazoCheckAnswer
        ' The size is stored only in the Normal state, so a maximized or minimized size never
        ' overwrites the saved one.
        Select Case Me.WindowState
            Case FormWindowState.Normal
                formSetting.Size = Me.Size
        End Select
    End Sub

#End Region

#Region " Delegates "

    ''' <summary>
    ''' The signatures match the Change helpers, so each helper can re-invoke itself through Invoke.
    ''' </summary>
    Private Delegate Sub dlgChangeProgressBarValue(ByVal pb As ProgressBar, ByVal value As Integer, ByVal maximum As Integer)
    Private Delegate Sub dlgChangeLabelText(ByVal lbl As Label, ByVal text As String)
    Private Delegate Sub dlgChangeButtonEnabled(ByVal btn As Button, ByVal enabled As Boolean)
    Private Delegate Sub dlgChangeButtonText(ByVal btn As Button, ByVal text As String)
    Private Delegate Sub dlgChangeButtonVisibled(ByVal btn As Button, ByVal visible As Boolean)

#End Region

End Class
