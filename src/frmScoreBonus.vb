''' <summary>
''' A dialog that lets the user pick one entry from the configured score-bonus list and previews,
''' chain step by chain step, the points a chain earns with that entry. The constructor finds the
''' given entry in the shared list, appending it if absent, and stores its index in the persisted
''' form settings. On load the combo box is filled from the list and that index is selected, which
''' fires the table rebuild. A nested settings dialog can replace the selected entry in place. OK
''' exposes the chosen entry through ScoreBonus.
''' </summary>
Public Class frmScoreBonus
    Private mFormSettings As CFormSettings.CFormFile
    Private mConfig As CConfig
    Private mEraseCount As Integer

    Private mList As List(Of CScoreBonus)
    Private mScoreBonus As CScoreBonus
    Public ReadOnly Property ScoreBonus() As CScoreBonus
        Get
            Return mScoreBonus
        End Get
    End Property

    ''' <summary>
    ''' Matching uses Is, so only the same object counts; an equal copy is appended. mList is the
    ''' configuration's own list, so the append persists there.
    ''' </summary>
    Public Sub New(ByVal scoreBonus As CScoreBonus, ByVal eraseCount As Integer)
        InitializeComponent()

        mScoreBonus = scoreBonus
        mEraseCount = eraseCount
        mFormSettings = App.FormSettings.FormScore
        With App.Config.Score
            mList = .ScoreBonusList

            Dim count As Integer = mList.Count
            Dim selected As Boolean = False

            For i As Integer = 0 To count - 1
                If mList(i) Is scoreBonus Then
                    mFormSettings.SelectedIndex = i
                    selected = True
                    Exit For
                End If
            Next

            If selected = False Then
                mList.Add(scoreBonus)
                mFormSettings.SelectedIndex = mList.Count - 1
            End If
        End With
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadFormSetting()
        InitControls()
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveFormSetting()
    End Sub

    Private Sub InitControls()
        Dim cbo As ComboBox = cboSelect

        cbo.Items.Clear()

        Dim count As Integer = mList.Count
        For i As Integer = 0 To count - 1
            cbo.Items.Add(mList(i).Title)
        Next

        ' Math.Min clamps a stale stored index: stored 5 with 3 items selects 2. Setting
        ' SelectedIndex raises SelectedIndexChanged, which builds the table.
        cbo.SelectedIndex = Math.Min(mFormSettings.SelectedIndex, cbo.Items.Count - 1)
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' mScoreBonus changes only here, so after Cancel ScoreBonus still returns the
        ' constructor's argument.
        mScoreBonus = mList(cboSelect.SelectedIndex)

        mFormSettings.SelectedIndex = cboSelect.SelectedIndex

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettings.Click
        Dim selection As Integer = cboSelect.SelectedIndex

        ' On OK the edited entry replaces the list element and the combo text. Renaming an item
        ' leaves the index unchanged, so no change event fires and the table must be rebuilt
        ' explicitly.
        Using settings As New frmScoreBonusSettings(mList(selection))
            Dim result As DialogResult = settings.ShowDialog(Me)

            If result = DialogResult.OK Then
                Dim scoreBonus As CScoreBonus = settings.ScoreBonus
                mList(selection) = scoreBonus

                cboSelect.Items(selection) = scoreBonus.Title

                UpdateScoreBonus()
            End If
        End Using
    End Sub

    Private Sub UpdateScoreBonus()
        Dim scoreBonus As CScoreBonus = mList(cboSelect.SelectedIndex)

        Dim chainCount As Integer
        ' Sets the number of table rows from the erase count: 0 gives none, 1 gives 7, otherwise
        ' 78 \ count, so 4 gives 19.
        Select Case mEraseCount
            Case 0
                chainCount = 0
            Case 1
                chainCount = 7
            Case Else
                chainCount = 78 \ mEraseCount
        End Select

        With scoreBonus
            dg.Rows.Clear()
            ' Column 5's header shows twice the erase count in full-width digits, so 4 gives
            ' "８連結".
            dg.Columns(5).HeaderText = String.Format("{0}連結", StrConv((mEraseCount * 2).ToString(), VbStrConv.Wide))

            Dim sum As Integer = 0
            For i As Integer = 1 To chainCount
                Dim color As Color
                Dim rowIndex As Integer = dg.Rows.Add()
                Dim row As DataGridViewRow = dg.Rows(rowIndex)

                ' Row i scores the base points at chain step i. Bonus A uses step i, B and D use
                ' 1, and C uses the erase count.
                Dim score As Integer = mEraseCount * .PuyoScore
                Dim scoreA As Integer = .BonusA.GetBonus(i)
                Dim scoreB As Integer = .BonusB.GetBonus(1)
                Dim scoreC As Integer = .BonusC.GetBonus(mEraseCount)
                Dim scoreD As Integer = .BonusD.GetBonus(1)

                Dim total As Integer = score * .GetBonusSum(scoreA, scoreB, scoreC, scoreD)
                ' Column 3 recomputes only bonus A, at step i+1. Columns 4 to 6 double the base
                ' score, raise one bonus (B and D together for column 4), and subtract this row's
                ' total to show the gain.
                Dim bonusA As Integer = .GetBonusSum(.BonusA.GetBonus(i + 1), scoreB, scoreC, scoreD)
                Dim bonusB As Integer = .GetBonusSum(scoreA, .BonusB.GetBonus(2), scoreC, .BonusD.GetBonus(2))
                Dim bonusC As Integer = .GetBonusSum(scoreA, scoreB, .BonusC.GetBonus(mEraseCount * 2), scoreD)
                Dim bonusD As Integer = .GetBonusSum(scoreA, scoreB, scoreC, .BonusD.GetBonus(2))

                row.Cells(0).Value = i
                row.Cells(1).Value = total
                row.Cells(2).Value = (sum + total)

                ' The last row leaves columns 3 to 6 empty and paints them the grid's background
                ' color. Other rows alternate their color by parity.
                If (i < chainCount) Then
                    row.Cells(3).Value = score * bonusA
                    row.Cells(4).Value = score * 2 * bonusB - total
                    row.Cells(5).Value = score * 2 * bonusC - total
                    row.Cells(6).Value = score * 2 * bonusD - total

                    If i Mod 2 = 0 Then
                        color = dg.AlternatingRowsDefaultCellStyle.BackColor
                    Else
                        color = dg.DefaultCellStyle.BackColor
                    End If
                Else
                    color = dg.BackgroundColor
                End If

                For j As Integer = 3 To 6
                    row.Cells(j).Style.BackColor = color
                Next

                ' sum feeds column 2's running total: totals 40 and 320 show 40 and 360.
                sum += total
            Next
        End With

        dg.CurrentCell = Nothing
    End Sub

    Private Sub cboSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSelect.SelectedIndexChanged
        UpdateScoreBonus()
    End Sub

    Private Sub LoadFormSetting()
        With mFormSettings
            ' A stored location or size is applied only when both parts are positive, so zero
            ' defaults keep the designer layout.
            If .Left > 0 AndAlso .Top > 0 Then
                Location = .Location
            End If

            If .Width > 0 AndAlso .Heigt > 0 Then
                Size = .Size
            End If
        End With

    End Sub

    Private Sub SaveFormSetting()
        With mFormSettings
            ' Bounds are saved only in the Normal state, so minimized or maximized bounds are
            ' never stored.
            Select Case WindowState
                Case Windows.Forms.FormWindowState.Normal
                    .Location = Location
                    .Size = Size
            End Select
        End With
    End Sub
End Class
