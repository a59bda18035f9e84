' A dialog that edits the erase count and meta list of a CSimuData object handed in by the caller.
' On load it restores the saved window position, size and grid column width, then fills the
' numeric box and the grid from that object. OK writes the edited values back into the same object
' and closes with DialogResult.OK. Cancel closes without writing anything back. On close, the
' window geometry and column width are written to App.FormSettings.FormMetaSettings.
Option Explicit On 
Option Strict On
Option Infer Off

Public Class frmMetaSettings
    Private mSimuData As PuyoSet.CSimuData
    Public ReadOnly Property SimuData() As PuyoSet.CSimuData
        Get
            Return Me.mSimuData
        End Get
    End Property

    Public Sub New(ByVal simuData As PuyoSet.CSimuData, ByVal text As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mSimuData = simuData
        Me.Text = String.Format("{0} の設定", text)
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' フォームの設定を読み込む
        Me.LoadFormSetting()
        ' 一覧にデータを書き込む
        Me.ViewData()
    End Sub

    ''' <summary>
    ''' フォーム終了後処理
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles MyBase.FormClosed
        'フォームの設定を保存する
        Me.SaveFormSetting()
    End Sub

#Region "ーー［ データコントロールイベント ］"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' データを保存する
        If Me.SaveData() = True Then
            ' DialogResult is set before Close so the code that showed this dialog sees OK.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' データを一覧に書き込む
    ''' </summary>
    Private Function ViewData() As Boolean
        ' データを書き込む
        With Me.mSimuData
            ' 消える数
            Me.ChangeNumericValue(Me.numEraseCount, .EraseCount)
            ' メタ情報
            Dim meta1 As PuyoSet.CMetaList = .MetaList.Copy
            ' Entries named in DefaultMetaNameList come first, in that order, with a blank entry
            ' for each missing name, and the rest keep their order after them. For example,
            ' defaults [A, B] and a stored list [B, X] give [A with an empty value, B, X].
            Dim meta2 As New PuyoSet.CMetaList
            Dim index As Integer
            For Each name As String In App.Config.Meta.DefaultMetaNameList
                index = meta1.GetMetaIndex(name)
                If index >= 0 Then
                    meta2.Add(meta1.Item(index))
                    ' Removing the matched entry from meta1 keeps the second loop from adding it a
                    ' second time.
                    meta1.RemoveAt(index)
                Else
                    meta2.Add(New PuyoSet.CMeta(name, ""))
                End If
            Next
            For Each data As PuyoSet.CMeta In meta1
                meta2.Add(data)
            Next
            Me.dg.SetMetaList(meta2)
        End With

        Return True
    End Function

    ''' <summary>
    ''' データを保存する
    ''' </summary>
    Private Function SaveData() As Boolean
        With Me.mSimuData
            .EraseCount = Convert.ToInt32(numEraseCount.Value)
            Me.mSimuData.MetaList = Me.dg.GetMetaList(True)
        End With

        Return True
    End Function

#End Region

#Region "ーー［ フォームコントロールイベント ］"
#End Region

#Region "ーー［ ツールボタンイベント ］"
#End Region

#Region "ーー［ 外部インターフェースイベント ］"
#End Region

#Region "ーー［ データ操作 ］"

    ''' <summary>
    ''' NumericUpDown に値を設定する
    ''' </summary>
    ''' <param name="num">対象 NumericUpDown</param>
    ''' <param name="value">設定値</param>
    Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' Setting NumericUpDown.Value outside Minimum..Maximum throws, so the value is clamped
        ' first. With a range of 1 to 10, a stored 15 shows as 10 and a stored 0 shows as 1.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, value))
    End Sub

#End Region

#Region "ーー［ プロパティ操作 ］"

    Private Sub LoadFormSetting()
        ' フォームの設定を取得
        Dim config As CFormSettings.CFormMeta = App.FormSettings.FormMetaSettings

        ' 位置を設定
        If config.Left > 0 AndAlso config.Top > 0 Then
            ' A stored Left or Top of zero or less leaves the default location in place, and the
            ' same rule for size applies below.
            Me.Location = config.Location
        End If

        ' サイズを設定
        If config.Width > 0 AndAlso config.Heigt > 0 Then
            Me.Size = config.Size
        End If

        '-------------------------------------------------------------------------------
        '　グリッドセパレーター位置を設定
        '-------------------------------------------------------------------------------
        Try
            ' The catch is empty, so an exception while setting the stored width is ignored and
            ' loading goes on.
            Me.dg.colName.Width = config.GridSeparatorX
        Catch ex As Exception

        End Try

    End Sub

    Private Sub SaveFormSetting()
        ' フォームの設定を取得
        Dim config As CFormSettings.CFormMeta = App.FormSettings.FormMetaSettings

        ' フォームの状態
        Select Case Me.WindowState
            ' Location and Size are saved only in the Normal state, so a minimized or maximized
            ' window keeps the previously stored geometry.
            Case FormWindowState.Normal
                ' 位置とサイズを保存
                config.Location = Me.Location
                config.Size = Me.Size

            Case Else
                ' 位置とサイズの保存は行わない

        End Select

        '-------------------------------------------------------------------------------
        '　グリッドセパレーター位置を設定
        '-------------------------------------------------------------------------------
        config.GridSeparatorX = Me.dg.colName.Width
    End Sub

#End Region

End Class
