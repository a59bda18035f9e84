''' <summary>
''' Shows a dialog for choosing how many EPuyo.Ojyama pieces fall, either rolled at random from one
''' of three min/max ranges, fixed at 30, or typed into txtFallCounts; the result lives in
''' mOrderData, which the caller reads through OrderData after OK. Load fills the controls from the
''' shared App.Config.Simu.OjyamaFall object and replays the remembered choice by clicking its
''' button. OK writes the controls back into that same object. Read and Write move the same values
''' through settings files and remember the folder and extension used. mFallCountNo records which
''' source produced the current text, so a later load can repeat it.
''' </summary>
Public Class frmSimuOjyamaFall

    Private mFormSettings As CFormSettings.CFormFile
    Private mOrderData As PuyoSet.COrderData
    ''' <summary>
    ''' 0 means the text stands as typed or loaded, 1 to 3 mean a range button, and -1 means
    ''' btnCountMax; DataSave stores it as SelectedIndex and DataView sends any value outside 0 to 3
    ''' to btnCountMax.
    ''' </summary>
    Private mFallCountNo As Integer


    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        mFormSettings = App.FormSettings.FormSimuOjyamaFall
        ' The order starts at zero counts until a button or the text box sets them.
        mOrderData = New PuyoSet.COrderData()

        With mOrderData
            .Puyo1 = EPuyo.Ojyama
            .BaseCount = 0
            .AddValue = 0
        End With

    End Sub
    Public ReadOnly Property OrderData() As PuyoSet.COrderData
        Get
            Return mOrderData
        End Get
    End Property

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadFormSetting()
        ' DataView receives the shared config object, the same one btnOK_Click passes to DataSave,
        ' so that object is updated in place.
        Call DataView(App.Config.Simu.OjyamaFall)
    End Sub
    Private Sub frmSimuOjyama_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the text box once the form is visible, because Focus has no effect before
        ' then.
        txtFallCounts.Focus()
    End Sub
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' DataSave always returns True, so OK always closes. The text box is copied into the order
        ' data so that OrderData matches what is on screen.
        If DataSave(App.Config.Simu.OjyamaFall) = True Then
            mOrderData.JyamaCountsText = txtFallCounts.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim initDirectory As String = mFormSettings.FolderPath

        Using frm As New OpenSettingsFileDialog(Me.Text & "設定", initDirectory, ".dat")
            Dim result As DialogResult = frm.ShowDialog(Me)

            If result = DialogResult.OK Then
                Dim filename As String = frm.FileName

                Try
                    Dim setting As New COjyamaFallSettings
                    Call setting.LoadFile(filename)
                    Call DataView(setting)
                    ' The folder and extension are remembered only after a successful load, and
                    ' they seed the next Read or Write dialog.
                    mFormSettings.FolderPath = IO.Path.GetDirectoryName(filename)
                    mFormSettings.FileExt = IO.Path.GetExtension(filename)
                Catch ex As Exception
                    ' {1} is the file name and {0} a line break, giving the name, a blank line,
                    ' then the message.
                    Dim message As String = String.Format("{1}{0}{0}ファイルを読み込めませんでした。", vbCrLf, filename)
                    MessageBox.Show(message, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim initDirectory As String = mFormSettings.FolderPath
        Dim title As String = Me.Text & "設定"
        ' The default file name is the title made file-safe, placed in the last folder used.
        Dim fileName As String = String.Format("{0}\{1}", initDirectory, CCommon.GetSafeFileName(title))

        Using frm As New SaveSettingsFileDialog(title, fileName, mFormSettings.FileExt)
            Dim result As DialogResult = frm.ShowDialog(Me)

            If result = DialogResult.OK Then
                fileName = frm.FileName

                Try
                    Dim setting As New COjyamaFallSettings
                    ' DataSave also stores mFallCountNo into the form settings as a side effect.
                    Call DataSave(setting)
                    setting.SaveFile(fileName)
                    mFormSettings.FolderPath = IO.Path.GetDirectoryName(fileName)
                    mFormSettings.FileExt = IO.Path.GetExtension(fileName)
                Catch ex As Exception
                    Dim message As String = String.Format("{1}{0}{0}ファイルを書き込めませんでした。", vbCrLf, fileName)
                    MessageBox.Show(message, "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End Using
    End Sub

    Private Function DataView(ByVal settings As COjyamaFallSettings) As Boolean
        ' The index comes from the form settings, not from the settings argument, so a file loaded
        ' with Read still replays the form's last remembered choice.
        mFallCountNo = mFormSettings.SelectedIndex
        With settings
            Call ChangeNumericValue(numCount1Min, .Count1Min)
            Call ChangeNumericValue(numCount1Max, .Count1Max)
            Call ChangeNumericValue(numCount2Min, .Count2Min)
            Call ChangeNumericValue(numCount2Max, .Count2Max)
            Call ChangeNumericValue(numCount3Min, .Count3Min)
            Call ChangeNumericValue(numCount3Max, .Count3Max)
            Me.mOrderData.JyamaCountsText = .CountsText
            Call ChangeFallCountText(mOrderData, txtFallCounts, lblFallCount)
        End With

        ' Case 0 keeps the loaded CountsText. Cases 1 to 3 and Else click a button, which rolls a
        ' new count and overwrites that text.
        Select Case mFallCountNo
            Case 0
            Case 1 : btnCount1.PerformClick()
            Case 2 : btnCount2.PerformClick()
            Case 3 : btnCount3.PerformClick()
            Case Else : btnCountMax.PerformClick()
        End Select

        Return True
    End Function

    Private Function DataSave(ByVal settings As COjyamaFallSettings) As Boolean
        mFormSettings.SelectedIndex = mFallCountNo
        With settings
            .Count1Min = CInt(numCount1Min.Value)
            .Count1Max = CInt(numCount1Max.Value)
            .Count2Min = CInt(numCount2Min.Value)
            .Count2Max = CInt(numCount2Max.Value)
            .Count3Min = CInt(numCount3Min.Value)
            .Count3Max = CInt(numCount3Max.Value)
            .CountsText = txtFallCounts.Text
        End With

        Return True
    End Function


    ''' <summary>
    ''' Random.Next excludes its upper bound, hence the +1, and reversed bounds are swapped, so both
    ''' ends are reachable. The result is written into orderData, and the returned text is ignored
    ''' by every caller here.
    ''' </summary>
    Private Function SetJyamaCounts(ByVal orderData As PuyoSet.COrderData, ByVal fallCountMin As Integer, ByVal fallCountMax As Integer) As String
        Dim fallCount As Integer
        If fallCountMin <= fallCountMax Then
            fallCount = App.Random.Next(fallCountMin, fallCountMax + 1)
        Else
            fallCount = App.Random.Next(fallCountMax, fallCountMin + 1)
        End If

        If 1 <= fallCount Then
            ' Splits n into groups of six plus a remainder of 1 to 6, so exact multiples land on 6
            ' rather than 0: n=10 gives base 1, count 4, and n=12 gives base 1, count 6.
            Dim baseCount As Integer = (fallCount - 1) \ 6
            Dim count As Integer = (fallCount - 1) Mod 6 + 1
            Dim addVal As String = GetAddValueListText(count)

            Dim vs() As String = addVal.Split(","c)
            ' addValue is one entry picked at random from the list, so it has exactly count of its
            ' low six bits set: count 4 might give 27 (binary 011011).
            Dim i As Integer = App.Random.Next(0, vs.Length)
            Dim addValue As Integer = CInt(Val(vs(i)))

            orderData.BaseCount = baseCount
            orderData.AddValue = addValue
        Else
            ' A rolled count of zero or less clears both fields, for example when both bounds are
            ' 0.
            orderData.BaseCount = 0
            orderData.AddValue = 0
        End If

        Return orderData.JyamaCountsText
    End Function

    Private Function GetAddValueListText(ByVal count As Integer) As String
        ' Each list holds every number below 64 with exactly that many bits set (6, 15, 20, 15, 6
        ' and 1 entries). Case Else is never reached from SetJyamaCounts, since count is always 1
        ' to 6.
        Select Case count
            Case 1 : Return "1,2,4,8,16,32"
            Case 2 : Return "3,5,6,9,10,12,17,18,20,24,33,34,36,40,48"
            Case 3 : Return "7,11,13,14,19,21,22,25,26,28,35,37,38,41,42,44,49,50,52,56"
            Case 4 : Return "15,23,27,29,30,39,43,45,46,51,53,54,57,58,60"
            Case 5 : Return "31,47,55,59,61,62"
            Case 6 : Return "63"
            Case Else : Return "0"
        End Select
    End Function

    Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' Clamping keeps the value within the control's Minimum and Maximum, since an out-of-range
        ' Value assignment throws ArgumentOutOfRangeException.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(value)))
    End Sub
    Private Sub ChangeFallCountText(ByVal orderData As PuyoSet.COrderData, ByVal txt As TextBox, ByVal lbl As Label)
        txt.Text = orderData.JyamaCountsText
        ' The label shows the count the order data reports for the current text.
        lbl.Text = String.Format("({0}個)", orderData.JyamaCount)
    End Sub

    Private Sub numCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numCount1Min.ValueChanged, _
                                                                                             numCount1Max.ValueChanged, _
                                                                                             numCount2Min.ValueChanged, _
                                                                                             numCount2Max.ValueChanged, _
                                                                                             numCount3Min.ValueChanged, _
                                                                                             numCount3Max.ValueChanged
        Dim numMin As NumericUpDown = Nothing
        Dim numMax As NumericUpDown = Nothing
        Dim btnCount As Button = Nothing

        If sender Is numCount1Min Then
            numMin = numCount1Min
            numMax = numCount1Max
            btnCount = btnCount1
        ElseIf sender Is numCount1Max Then
            numMin = numCount1Min
            numMax = numCount1Max
            btnCount = btnCount1
        ElseIf sender Is numCount2Min Then
            numMin = numCount2Min
            numMax = numCount2Max
            btnCount = btnCount2
        ElseIf sender Is numCount2Max Then
            numMin = numCount2Min
            numMax = numCount2Max
            btnCount = btnCount2
        ElseIf sender Is numCount3Min Then
            numMin = numCount3Min
            numMax = numCount3Max
            btnCount = btnCount3
        ElseIf sender Is numCount3Max Then
            numMin = numCount3Min
            numMax = numCount3Max
            btnCount = btnCount3
        Else
            Exit Sub
        End If


        ' Keeps min at or below max by moving the other control. That assignment raises
        ' ValueChanged again for the moved control, whose check then passes. For example, raising
        ' min to 5 while max is 3 sets max to 5, and the button reads "5個".
        If sender Is numMin Then
            '最小の方が大きくなったらMaxに合わせる
            If numMax.Value < numMin.Value Then
                numMax.Value = numMin.Value
            End If
        ElseIf sender Is numMax Then
            'Maxの方が小さくなったらMinに合わせる
            If numMin.Value > numMax.Value Then
                numMin.Value = numMax.Value
            End If
        End If

        '表示
        If numMin.Value = numMax.Value Then
            btnCount.Text = String.Format("{0}個", numMin.Value)
        Else
            btnCount.Text = String.Format("{0}～{1}個", numMin.Value, numMax.Value)
        End If
    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount1.Click, _
                                                                                                    btnCount2.Click, _
                                                                                                    btnCount3.Click
        Dim numMin As NumericUpDown = Nothing
        Dim numMax As NumericUpDown = Nothing

        If sender Is btnCount1 Then
            numMin = numCount1Min
            numMax = numCount1Max
            mFallCountNo = 1
        ElseIf sender Is btnCount2 Then
            numMin = numCount2Min
            numMax = numCount2Max
            mFallCountNo = 2
        ElseIf sender Is btnCount3 Then
            numMin = numCount3Min
            numMax = numCount3Max
            mFallCountNo = 3
        Else
            Exit Sub
        End If

        ' Each press rolls a new random count, even when the range has not changed.
        Call SetJyamaCounts(mOrderData, CInt(numMin.Value), CInt(numMax.Value))
        Call ChangeFallCountText(mOrderData, txtFallCounts, lblFallCount)
    End Sub
    Private Sub btnCountMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCountMax.Click
        ' 30 gives base 4 and count 6, so addValue is always 63. The -1 makes DataView replay this
        ' through Case Else.
        Call SetJyamaCounts(mOrderData, 30, 30)
        Call ChangeFallCountText(mOrderData, txtFallCounts, lblFallCount)
        mFallCountNo = -1

    End Sub
    Private Sub txtFallCounts_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFallCounts.Validated
        Dim text1 As String = txtFallCounts.Text

        ' Assigning the text and reading it back lets the order data rewrite the text in its own
        ' form.
        mOrderData.JyamaCountsText = text1
        Call ChangeFallCountText(mOrderData, txtFallCounts, lblFallCount)

        '直せたら設定から変更された印をつける
        Dim text2 As String = txtFallCounts.Text
        If text1 <> text2 Then
            ' Only a text that order data rewrote resets the index. Typed text that comes back
            ' unchanged keeps the previous button index, so a later load may reroll over it.
            mFallCountNo = 0
        End If
    End Sub

    Private Sub LoadFormSetting()
        With mFormSettings
            ' Zero or negative stored values count as unset, and the designer's position or size
            ' is kept.
            If 0 < .Left AndAlso 0 < .Top Then Me.Location = .Location
            If 0 < .Width AndAlso 0 < .Heigt Then Me.Size = .Size
        End With
    End Sub
    Private Sub SaveFormSetting()
        With mFormSettings
            ' Bounds are saved only in the Normal state, so minimized or maximized bounds are
            ' never stored.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub

End Class
