''' <summary>
''' 標準のタブストップが付かないカスタムボタン
''' </summary>
Public Class CustomButton
    Inherits Button

    Public Sub New()

        ' With Selectable off the control cannot take focus, so it is skipped by Tab and shows no
        ' focus cue.
        Me.SetStyle(System.Windows.Forms.ControlStyles.Selectable, False)
    End Sub
End Class

''' <summary>
''' 標準のタブストップが付かないカスタムチェックボックス
''' </summary>
Public Class CustomCheckBox
    Inherits CheckBox

    Public Sub New()

        Me.SetStyle(System.Windows.Forms.ControlStyles.Selectable, False)
    End Sub
End Class

''' <summary>
''' 標準のタブストップが付かないカスタムコンボボックス
''' </summary>
Public Class CustomComboBox
    Inherits ComboBox

    Public Sub New()

        Me.SetStyle(System.Windows.Forms.ControlStyles.Selectable, False)
    End Sub
End Class

''' <summary>
''' ダブルバッファリングを行うカスタムデータグリッドビュー
''' </summary>
Public Class CustomDataGridView
    Inherits DataGridView

    ''' <summary>
    ''' ビューを開始すると呼ばれる
    ''' </summary>
    Protected Overrides Sub OnCreateControl()

        MyBase.OnCreateControl()

        '--------------------------------------------------
        ' ダブルバッファリングを行うように仕掛けを施し、
        ' ちらつきを抑える
        '--------------------------------------------------
        Dim Info As Reflection.PropertyInfo
        ' DoubleBuffered is protected on Control, so reflection on the DataGridView type is used
        ' to set it on this instance after the handle exists.
        Dim t As Type = GetType(DataGridView)
        Info = t.GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or _
                                               Reflection.BindingFlags.Instance)
        Info.SetValue(Me, True, Nothing)
    End Sub

    ''' <summary>
    ''' マウスが押されたときに呼ばれる
    ''' </summary>
    ''' <param name="e">
    ''' イベント引数
    ''' </param>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        MyBase.OnMouseDown(e)

        '--------------------------------------------------
        ' カーソルの下にセルがない場合は選択を解除する。
        ' また、右クリックの場合はその行を選択する
        '--------------------------------------------------
        Dim ht As DataGridView.HitTestInfo
        Dim ic, ir As Integer

        ht = HitTest(e.X, e.Y)
        ic = ht.ColumnIndex
        ir = ht.RowIndex

        ' A click where both indices are negative, outside every cell and header, clears the
        ' selection and current cell.
        If ic < 0 AndAlso ir < 0 Then
            ClearSelection()
            Me.CurrentCell = Nothing

        ElseIf 0 <= ic AndAlso 0 <= ir AndAlso e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' A right-click on an unselected row replaces the selection with that row and moves
            ' the current cell to the clicked cell. A row that is already selected keeps any
            ' multi-row selection, and exceptions from changing the selection are ignored.
            Try
                ' 選択されていない場合
                If Not Me.Rows(ir).Selected Then
                    ClearSelection()
                    Me.CurrentCell = Nothing
                    Me.Rows(ir).Selected = True
                    Me.CurrentCell = Me.Rows(ir).Cells(ic)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class

''' <summary>
''' 標準のタブストップが付かないカスタムラジオボタン
''' </summary>
Public Class CustomRadioButton
    Inherits RadioButton

    ''' <summary>
    ''' The normal colours are captured from the defaults in the constructor, and the checked
    ''' colours start equal to them. Until CheckedBackColor or CheckedForeColor is set, checking
    ''' changes nothing visible.
    ''' </summary>
    Private mNormalBackColor As Color                ' 背景色
    Private mNormalForeColor As Color                ' 前景色
    Private mCheckedBackColor As Color               ' チェックされた背景色
    Private mCheckedForeColor As Color               ' チェックされた前景色

    Public Sub New()

        Me.SetStyle(System.Windows.Forms.ControlStyles.Selectable, False)
        Me.AutoSize = False
        ' Button appearance with fixed size, so the colour swap in OnCheckedChanged covers the
        ' whole button face.
        Me.Appearance = Windows.Forms.Appearance.Button
        Me.mNormalBackColor = Me.BackColor
        Me.mNormalForeColor = Me.ForeColor
        Me.mCheckedBackColor = mNormalBackColor
        Me.mCheckedForeColor = mNormalForeColor
    End Sub

    ''' <summary>
    ''' 通常時の背景色
    ''' </summary>
    ''' <returns>
    ''' mNormalBackColor を返す
    ''' </returns>
    Property NormalBackColor() As Color

        Get
            Return Me.mNormalBackColor
        End Get
        Set(ByVal value As Color)
            Me.mNormalBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' 通常時の前景色
    ''' </summary>
    ''' <returns>
    ''' mNormalForeColor を返す
    ''' </returns>
    Property NormalForeColor() As Color

        Get
            Return Me.mNormalForeColor
        End Get
        Set(ByVal value As Color)
            Me.mNormalForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' チェックされた時の背景色
    ''' </summary>
    ''' <returns>
    ''' mCheckedBackColor を返す
    ''' </returns>
    Property CheckedBackColor() As Color

        Get
            Return Me.mCheckedBackColor
        End Get
        Set(ByVal value As Color)
            Me.mCheckedBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' チェックされた時の前景色
    ''' </summary>
    ''' <returns>
    ''' mCheckedForeColor を返す
    ''' </returns>
    Property CheckedForeColor() As Color

        Get
            Return Me.mCheckedForeColor
        End Get
        Set(ByVal value As Color)
            Me.mCheckedForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' チェックの状態が変更された時に呼ばれる
    ''' </summary>
    ''' <param name="e">
    ''' イベント引数
    ''' </param>
    Protected Overrides Sub OnCheckedChanged(ByVal e As System.EventArgs)

        ' チェックされていればチェック色、そうでなければ通常色を設定
        If Me.Checked Then
            ' The colours change before the base call raises CheckedChanged, so handlers already
            ' see the new colours. Setting the colour properties does not repaint until the next
            ' check change.
            Me.BackColor = Me.mCheckedBackColor
            Me.ForeColor = Me.mCheckedForeColor
        Else
            Me.BackColor = Me.mNormalBackColor
            Me.ForeColor = Me.mNormalForeColor
        End If

        MyBase.OnCheckedChanged(e)
    End Sub
End Class
