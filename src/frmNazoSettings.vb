' Lets the user edit three values of a CNazo (NazoIndex, NazoColor and NazoCount) through three
' combo boxes, and hands the edited object back through the Nazo property. The constructor keeps
' the result of Nazo.Copy, so the handlers write to that object and the caller reads it from Nazo
' once the dialog closes. Form_Load fills the combos and selects the object's current values, and
' only then raises mLoadFlag. From that point each selection change is written back and the title
' label is refreshed. Window position and size are restored on load and saved on close.
Option Strict Off

Public Class frmNazoSettings
    Public Sub New(ByVal Nazo As CNazo)
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.mNazo = Nazo.Copy()
    End Sub

    Private mNazo As CNazo
    ''' <summary>
    ''' Stays False while Form_Load fills and presets the combos, so the SelectedIndexChanged events
    ''' raised there do not write the placeholder 0 into mNazo.
    ''' </summary>
    Private mLoadFlag As Boolean = False

    Public ReadOnly Property Nazo() As CNazo
        Get
            Return Me.mNazo
        End Get
    End Property

#Region "1. フォーム処理"

    Private Sub Form_Load(ByVal sender As Object, _
                          ByVal e As System.EventArgs) _
                          Handles Me.Load
        Call LoadFormSetting()
        Call InitJyoukenComboBox(Me.cboJyouken)
        Call InitColorComboBox(Me.cboColor)
        Call InitNumberComboBox(Me.cboNumber)
        ' These selections fire the change handlers, but mLoadFlag is still False, so mNazo is not
        ' touched.
        Call SetComboBoxValue(Me.cboJyouken, Me.mNazo.NazoIndex)
        Call SetComboBoxValue(Me.cboColor, Me.mNazo.NazoColor)
        Call SetComboBoxValue(Me.cboNumber, Me.mNazo.NazoCount)
        Call ChangeTitleLabelText()
        Me.mLoadFlag = True
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                Handles Me.FormClosed
        Call SaveFormSetting()
    End Sub

#End Region

#Region "2. OKボタン押下時処理"

    Private Sub btnOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

#Region "3. キャンセルボタン押下時処理"

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "4. 条件ComboBox操作処理"

    Private Sub InitJyoukenComboBox(ByVal cbo As System.Windows.Forms.ComboBox)
        cbo.Items.Clear()
        For index As Integer = 0 To 63
            Dim textStr As String = CNazo.GetConditionText(index)
            ' With Option Strict Off the Integer length converts to Boolean, so indices whose text
            ' is empty are skipped. From there on, an item's list position can differ from its
            ' Value: if index 3 has no text, position 3 holds Value 4.
            If (textStr.Length) Then
                cbo.Items.Add(New CItem(index, textStr))
            End If
        Next
        cbo.ValueMember = "Value"
        cbo.DisplayMember = "Text"
        cbo.SelectedIndex = 0
    End Sub

#End Region

#Region "5. 色ComboBox操作処理"

    Private Sub InitColorComboBox(ByVal cbo As System.Windows.Forms.ComboBox)
        cbo.Items.Clear()
        For index As Integer = 0 To 7      'ハート,ボンバー含む
            Dim textStr As String = CNazo.GetConditionColor(index)
            cbo.Items.Add(New CItem(index, textStr))
        Next
        cbo.ValueMember = "Value"
        cbo.DisplayMember = "Text"
        cbo.SelectedIndex = 0
    End Sub

#End Region

#Region "6. 個数ComboBox操作処理"

    Private Sub InitNumberComboBox(ByVal cbo As System.Windows.Forms.ComboBox)
        cbo.Items.Clear()
        For index As Integer = 0 To 63
            Dim textStr As String = index.ToString
            cbo.Items.Add(New CItem(index, textStr))
        Next
        cbo.ValueMember = "Value"
        cbo.DisplayMember = "Text"
        cbo.SelectedIndex = 0
    End Sub

#End Region

#Region "7. ComboBox操作処理"

    ''' <summary>
    ''' Searches by CItem.Value rather than by position, because the condition list can have gaps.
    ''' If no item matches, the selection stays where the Init routine left it, at position 0.
    ''' </summary>
    Private Sub SetComboBoxValue(ByVal cbo As System.Windows.Forms.ComboBox, ByVal value As Integer)
        Dim cnt As Integer = cbo.Items.Count
        Dim item As CItem
        For index As Integer = 0 To cnt - 1
            item = DirectCast(cbo.Items(index), CItem)
            If (item.Value = value) Then
                cbo.SelectedIndex = index
                Exit For
            End If
        Next
    End Sub

    Private Function GetComboBoxValue(ByVal cbo As System.Windows.Forms.ComboBox) As Integer
        ' Requires a selected item; each Init routine sets SelectedIndex to 0, so one is always
        ' present after load.
        Dim item As CItem = DirectCast(cbo.SelectedItem, CItem)
        Return item.Value
    End Function

#End Region

#Region "8. コントロールイベント処理"

    Private Sub cboJyouken_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJyouken.SelectedIndexChanged
        If Not (Me.mLoadFlag) Then Exit Sub
        Me.mNazo.NazoIndex = Me.GetComboBoxValue(Me.cboJyouken)
        Call ChangeTitleLabelText()
    End Sub

    Private Sub cboColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColor.SelectedIndexChanged
        If Not (Me.mLoadFlag) Then Exit Sub
        Me.mNazo.NazoColor = Me.GetComboBoxValue(Me.cboColor)
        Call ChangeTitleLabelText()
    End Sub

    Private Sub cboNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNumber.SelectedIndexChanged
        If Not (Me.mLoadFlag) Then Exit Sub
        Me.mNazo.NazoCount = Me.GetComboBoxValue(Me.cboNumber)
        Call ChangeTitleLabelText()
    End Sub

    Private Sub ChangeTitleLabelText()
        ' Runs after every accepted change, so the label always shows the title that mNazo
        ' currently produces.
        Me.lblTitle.Text = String.Format("【{0}】", Me.mNazo.GetNazoTitle)
    End Sub

#End Region

#Region "9. フォーム設定操作処理"

    Private Sub LoadFormSetting()
        With App.FormSettings.FormNazoSettings
            ' Stored values of zero or less leave the designer's position or size unchanged.
            If (.Left > 0 AndAlso .Top > 0) Then
                Me.Location = .Location
            End If
            If (.Width > 0 AndAlso .Heigt > 0) Then
                Me.Size = .Size
            End If
        End With
    End Sub

    Private Sub SaveFormSetting()
        With App.FormSettings.FormNazoSettings
            ' Bounds are saved only in the Normal state, so a minimized or maximized window does
            ' not overwrite the stored layout.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

#End Region

#Region "A. 内部テキストクラス"

    Public Class CItem
        Private mValue As Integer
        Private mText As String

        Public Property Value() As Integer
            Get
                Return Me.mValue
            End Get
            Set(ByVal value As Integer)
                Me.mValue = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return Me.mText
            End Get
            Set(ByVal value As String)
                Me.mText = value
            End Set
        End Property

        Public Sub New(ByVal value As Integer, _
                       ByVal text As String)
            Me.mValue = value
            Me.mText = text
        End Sub
    End Class

#End Region

End Class
