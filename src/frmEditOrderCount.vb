''' <summary>
''' A dialog for editing a single integer count, kept between 0 and 999. The constructor stores the
''' starting value, and Load clamps it into the spinner's range. Only the OK button copies the
''' spinner value back, so after Cancel the OrderCount property still returns the value that was
''' passed in. Load restores the window's location and size from
''' App.FormSettings.FormEditOrderCount, and closing the form stores them there again.
''' </summary>
Public Class frmEditOrderCount
    Public ReadOnly Property OrderCount() As Integer
        Get
            Return mOrderCount
        End Get
    End Property
    Private mOrderCount As Integer

    Public Sub New(ByVal orderCount As Integer)
        InitializeComponent()

        ' インストラクタ情報を追加
        mOrderCount = orderCount
    End Sub

    '#########################################################################
    '■イベント
    '─────────────────────────────────────
    '◎フォームイベント

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '設定読み込み
        LoadFormSetting()

        ' The range has to be set before ChangeNumericValue runs, because the clamp reads Minimum
        ' and Maximum; setting a NumericUpDown Value outside its range throws instead.
        With numOrderCount
            .Maximum = 999
            .Minimum = 0
            ' With these bounds the label shows "(0～999)".
            lblCount.Text = String.Format("({0}～{1})", .Minimum, .Maximum)
        End With
        ChangeNumericValue(numOrderCount, mOrderCount)
        'フォーカスのセットとテキストの選択
        numOrderCount.Select(0, numOrderCount.Value.ToString.Length)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '設定保存
        SaveFormSetting()
    End Sub

    '─────────────────────────────────────
    '◎ボタンイベント

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' NumericUpDown.Value is a Decimal, so it is converted back to Integer before OrderCount
        ' exposes it.
        mOrderCount = Convert.ToInt32(numOrderCount.Value)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '#########################################################################
    '■汎用サブルーチン
    '─────────────────────────────────────
    '● NumericUpDownの値を変更

    Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        With num
            ' Clamps into the range, so an initial 1200 becomes 999 and -5 becomes 0.
            .Value = Math.Max(.Minimum, Math.Min(.Maximum, value))
        End With
    End Sub

    '─────────────────────────────────────
    '● 設定読み込み

    Private Sub LoadFormSetting()
        '読み込み
        With App.FormSettings.FormEditOrderCount
            ' The saved location is applied only when both coordinates are positive; otherwise the
            ' form keeps its default position.
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If
        End With
    End Sub

    '─────────────────────────────────────
    '● 設定保存

    Private Sub SaveFormSetting()
        '保存
        With App.FormSettings.FormEditOrderCount
            ' Bounds are saved only in the Normal state, so minimized or maximized bounds never
            ' overwrite the stored normal ones.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub
End Class
