''' <summary>
''' Dialog that asks the user for a number between 1 and a maximum given to the constructor,
''' starting from a value also given there. The result is returned through OrderListNo. Form_Load
''' sets the NumericUpDown range and the range label, and puts the clamped starting value in the box
''' with its text selected. mOrderListNo takes the box value only when OK is clicked; after Cancel
''' it still holds the constructor argument. Window position and size are restored on load and saved
''' on close.
''' </summary>
Public Class frmOrderListNo

    Private mOrderListNo As Integer
    Private mOrderListNoMax As Integer

    Public Sub New(ByVal orderListNo As Integer, ByVal orderListNoMax As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mOrderListNo = orderListNo
        Me.mOrderListNoMax = orderListNoMax
    End Sub

    Public ReadOnly Property OrderListNo() As Integer
        Get
            Return Me.mOrderListNo
        End Get
    End Property

#Region "1. フォーム処理"

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadFormSetting()
        With Me.numOrderListNo
            .Maximum = Me.mOrderListNoMax
            ' Maximum is set before Minimum. If the maximum passed in is below 1, the
            ' NumericUpDown raises Maximum to match the Minimum of 1, so the range becomes 1 to 1.
            .Minimum = 1
            Me.lblCount.Text = String.Format("({0}～{1})", .Minimum, .Maximum)
        End With
        Call ChangeNumericValue(Me.numOrderListNo, Me.mOrderListNo)
        ' Selecting the whole number means the first keystroke replaces it instead of adding to
        ' it.
        Call Me.numOrderListNo.Select(0, Me.numOrderListNo.Value.ToString.Length)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveFormSetting()
    End Sub

#End Region

#Region "2. OKボタン処理"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.mOrderListNo = System.Convert.ToInt32(Me.numOrderListNo.Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "3. キャンセルボタン処理"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "4. NumericUpDown値設定処理"

    Private Sub ChangeNumericValue(ByVal num As System.Windows.Forms.NumericUpDown, ByVal value As Integer)
        ' Clamps the value because NumericUpDown throws when Value is outside its range. With a
        ' range of 1 to 10, a value of 15 becomes 10 and a value of 0 becomes 1.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, value))
    End Sub

#End Region

#Region "5. フォーム設定操作処理"

    Private Sub LoadFormSetting()
        With App.FormSettings.FormOrderListNo
            If (.Left > 0 AndAlso .Top > 0) Then
                Me.Location = .Location
            End If
            If (.Width > 0 AndAlso .Heigt > 0) Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With App.FormSettings.FormOrderListNo
            ' Only the Normal state is saved, so the bounds of a minimized or maximized window are
            ' not stored.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

#End Region

End Class
