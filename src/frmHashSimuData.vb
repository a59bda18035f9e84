''' <summary>
''' A dialog that builds a simulation data set from a keyword. Pressing Enter in the text box or
''' clicking Make prefixes the keyword with a fixed salt and passes the result to
''' CHashSimuData.CreateSimuData. The field and order of the result are then shown in two image
''' controls. Load restores the last keyword and the window bounds, and Shown clicks Make so that a
''' restored keyword produces data at once. Callers read Keyword and SimuData after DialogResult.OK,
''' and closing the form saves the keyword and bounds.
''' </summary>
Public Class frmHashSimuData
    Private Const HASH_SALT As String = "自動生成"

    Public ReadOnly Property Keyword() As String
        Get
            Return mKeyword
        End Get
    End Property
    Private mKeyword As String = ""

    Public ReadOnly Property SimuData() As PuyoSet.CSimuData
        Get
            Return mSimuData
        End Get
    End Property
    ''' <summary>
    ''' Starts as an empty data set, so Load can draw both controls before any keyword has been
    ''' processed.
    ''' </summary>
    Private mSimuData As New PuyoSet.CSimuData

    Public Sub New()
        InitializeComponent()
    End Sub

    '#########################################################################
    '■イベント
    '─────────────────────────────────────
    '◎フォームイベント

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '設定読み込み
        LoadFormSetting()

        '表示
        SetSimuData(mSimuData)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '設定保存
        SaveFormSetting()
    End Sub

    ''' <summary>
    ''' Shown fires after Load, so the text box already holds the restored keyword; this also sets
    ''' the OK button's enabled state.
    ''' </summary>
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Call btnMake.PerformClick()
    End Sub

    ''' <summary>
    ''' Both controls get the skin bitmap before InitControl, and then they are redrawn.
    ''' </summary>
    Private Sub SetSimuData(ByVal simuData As PuyoSet.CSimuData)
        '部分イメージの作成
        With ucField
            .Bitmap = App.Config.Skin.ImageBitmap16
            .InitControl(mSimuData.Field)
        End With

        With ucOrder
            .Bitmap = App.Config.Skin.ImageBitmap16
            .InitControl(mSimuData.Order)
        End With

        '描画
        Call Draw()
    End Sub

    Private Sub Draw()
        ucField.DrawAll(True)
        ucOrder.DrawAll(True)
    End Sub

    Private Sub btnMake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMake.Click
        mKeyword = txtKeyword.Text
        ' An empty keyword resets to blank data and disables OK, so OK can only return data built
        ' from a non-empty keyword; the keyword "abc" is passed on as the salt followed by "_abc".
        If mKeyword.Length > 0 Then
            mSimuData = CHashSimuData.CreateSimuData(String.Format("{0}_{1}", HASH_SALT, mKeyword))
            btnOK.Enabled = True
        Else
            mSimuData = New PuyoSet.CSimuData
            btnOK.Enabled = False
        End If
        '表示
        SetSimuData(mSimuData)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub txtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        Select Case e.KeyChar
            ' Enter runs the same path as the Make button, and Handled stops the text box from
            ' processing the key any further.
            Case ChrW(Keys.Enter)
                btnMake.PerformClick()

                e.Handled = True
        End Select
    End Sub


#Region "形状変更・位置変更"
    '#########################################################################
    '■設定読み込み／保存
    '─────────────────────────────────────
    '●設定読み込み

    Private Sub LoadFormSetting()
        '読み込み
        With App.FormSettings.FormHashSimuData
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If

            txtKeyword.Text = .Keyword
        End With
    End Sub

    '─────────────────────────────────────
    '●設定保存

    Private Sub SaveFormSetting()
        '保存
        With App.FormSettings.FormHashSimuData
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select

            ' Saves mKeyword, which is the keyword from the last Make, not necessarily what is
            ' currently typed in the text box.
            .Keyword = mKeyword
        End With
    End Sub
#End Region
End Class
