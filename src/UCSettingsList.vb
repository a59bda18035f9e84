''' <summary>
''' Hosts an editable, ordered grid of settings objects of one of three kinds (CScoreBonus,
''' COutputHtml, CPuyoSimuSite). Each row shows the object's Title in its first cell and holds the
''' object itself in its Tag. A caller loads the grid with one of the Set...List methods, which also
''' fixes the kind that Add creates. Buttons, double-click and the Delete key then add, edit, copy,
''' delete and reorder rows, and the matching Get...List method reads the result back in grid order.
''' Rows hold copies, so the caller's original list is untouched until it takes the returned list.
''' </summary>
Public Class UCSettingsList

    ''' <summary>
    ''' Set by the last Set...List call; btnAdd_Click uses it to pick the object type and dialog,
    ''' and adds nothing while it is still unset.
    ''' </summary>
    Private mListType As Type
    Private mScoreBonusList As New List(Of CScoreBonus)
    Private mOutputHtmlList As New List(Of COutputHtml)
    Private mPuyoSimuSiteList As New List(Of CPuyoSimuSite)
    ''' <summary>
    ''' The row Tag of the item selected at load time, compared by reference, so it follows that row
    ''' through moves and edits but not into copies of it.
    ''' </summary>
    Private mSelectedObject As Object = Nothing

    ''' <summary>
    ''' Searches the rows for the one whose Tag is the same instance as mSelectedObject, so it
    ''' reports where the initially selected item is now. For example, it gives 2 if that item
    ''' started at 1 and was moved down once, and -1 if its row was deleted or nothing was selected.
    ''' </summary>
    Public ReadOnly Property SelectedIndex() As Integer
        Get
            Dim rows As Integer
            rows = dg.RowCount

            For i As Integer = 0 To rows - 1
                If dg.Rows(i).Tag Is mSelectedObject Then
                    Return i
                End If
            Next

            Return -1
        End Get
    End Property

    Public Sub ClearSelection()
        dg.ClearSelection()
        dg.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Replaces all rows with copies of the list items in order and records which copy sits at
    ''' selectedIndex; the other two Set methods work the same way for their types.
    ''' </summary>
    Public Sub SetScoreBonusList( _
        ByVal list As List(Of CScoreBonus), _
        ByVal selectedIndex As Integer _
    )
        mListType = GetType(CScoreBonus)

        dg.Rows.Clear()

        Dim i As Integer
        For i = 0 To list.Count - 1
            ' Copying here means dialog edits change only the grid's objects, never the caller's
            ' list items.
            Dim tagObject As Object = list(i).Copy
            Dim r As Integer = dg.Rows.Add()
            dg.Rows(r).Cells(0).Value = list(i).Title
            dg.Rows(r).Tag = tagObject

            If i = selectedIndex Then
                mSelectedObject = tagObject
            End If
        Next
    End Sub

    Public Sub SetOutputHtmlList( _
        ByVal list As List(Of COutputHtml), _
        ByVal selectedIndex As Integer _
    )
        mListType = GetType(COutputHtml)

        dg.Rows.Clear()

        Dim i As Integer
        For i = 0 To list.Count - 1
            Dim tagObject As Object = list(i).Copy
            Dim r As Integer = dg.Rows.Add()
            dg.Rows(r).Cells(0).Value = list(i).Title
            dg.Rows(r).Tag = tagObject

            If i = selectedIndex Then
                mSelectedObject = tagObject
            End If
        Next
    End Sub

    Public Sub SetPuyoSimuSiteList( _
        ByVal list As List(Of CPuyoSimuSite), _
        ByVal selectedIndex As Integer _
    )
        mListType = GetType(CPuyoSimuSite)

        dg.Rows.Clear()

        Dim i As Integer
        For i = 0 To list.Count - 1
            Dim tagObject As Object = list(i).Copy
            Dim r As Integer = dg.Rows.Add()
            dg.Rows(r).Cells(0).Value = list(i).Title
            dg.Rows(r).Tag = tagObject

            If i = selectedIndex Then
                mSelectedObject = tagObject
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects the Tag objects of the wanted type in current row order and skips rows of any other
    ''' type, so a grid loaded for a different kind yields an empty list. The returned items are the
    ''' grid's own instances, not copies; the other two Get methods work the same way.
    ''' </summary>
    Public Function GetScoreBonusList() As List(Of CScoreBonus)
        Dim list As New List(Of CScoreBonus)
        Dim rows As Integer = dg.RowCount
        Dim i As Integer
        For i = 0 To rows - 1
            Dim row As DataGridViewRow = dg.Rows(i)
            If Not row.Tag Is Nothing AndAlso TypeOf (row.Tag) Is CScoreBonus Then
                list.Add(CType(row.Tag, CScoreBonus))
            End If
        Next

        Return list
    End Function

    Public Function GetOutputHtmlList() As List(Of COutputHtml)
        Dim list As New List(Of COutputHtml)
        Dim rows As Integer = dg.RowCount
        Dim i As Integer
        For i = 0 To rows - 1
            Dim row As DataGridViewRow = dg.Rows(i)
            If Not row.Tag Is Nothing AndAlso TypeOf (row.Tag) Is COutputHtml Then
                list.Add(CType(row.Tag, COutputHtml))
            End If
        Next

        Return list
    End Function

    Public Function GetPuyoSimuSiteList() As List(Of CPuyoSimuSite)
        Dim list As New List(Of CPuyoSimuSite)
        Dim rows As Integer = dg.RowCount
        Dim i As Integer
        For i = 0 To rows - 1
            Dim row As DataGridViewRow = dg.Rows(i)
            If Not row.Tag Is Nothing AndAlso TypeOf (row.Tag) Is CPuyoSimuSite Then
                list.Add(CType(row.Tag, CPuyoSimuSite))
            End If
        Next

        Return list
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim tagObject As Object = Nothing
        Dim title As String = ""

        ' A fresh object is filled in by the matching dialog, and it becomes a row only if the
        ' dialog returns OK.
        If mListType Is GetType(CScoreBonus) Then
            Dim scoreBonus As New CScoreBonus
            Using f As New frmScoreBonusSettings(scoreBonus)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    tagObject = scoreBonus
                    title = scoreBonus.Title
                End If
            End Using
        ElseIf mListType Is GetType(COutputHtml) Then
            Dim html As New COutputHtml
            Using f As New frmOutputHtmlSettings(html)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    tagObject = html
                    title = html.Title
                End If
            End Using
        ElseIf mListType Is GetType(CPuyoSimuSite) Then
            Dim url As New CPuyoSimuSite
            Using f As New frmOutputURLSettings(url)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    tagObject = url
                    title = url.Title
                End If
            End Using
        End If

        ' Still Nothing when the dialog was cancelled or when no Set...List call has fixed the
        ' kind.
        If tagObject Is Nothing Then
            Return
        End If

        Dim r As Integer = dg.Rows.Add()
        dg.Rows(r).Tag = tagObject
        dg.Rows(r).Cells(0).Value = title

        ' Making the new row current lets Edit, Copy, Up and Down act on it straight away.
        dg.CurrentCell = dg.Rows(r).Cells(0)
        dg.Focus()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dg.CurrentRow Is Nothing Then
            Return
        End If

        Dim row As DataGridViewRow = dg.CurrentRow
        Dim tagObject As Object = row.Tag

        If tagObject Is Nothing Then
            Return
        End If

        ' The dialog works on the row's own object, so on OK only the title cell needs refreshing,
        ' because the Tag already holds the edited object.
        If TypeOf (tagObject) Is CScoreBonus Then
            Dim scoreBonus As CScoreBonus = CType(tagObject, CScoreBonus)
            Using f As New frmScoreBonusSettings(scoreBonus)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    row.Cells(0).Value = scoreBonus.Title
                    dg.Focus()
                End If
            End Using
        ElseIf TypeOf (tagObject) Is COutputHtml Then
            Dim html As COutputHtml = CType(tagObject, COutputHtml)
            Using f As New frmOutputHtmlSettings(html)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    row.Cells(0).Value = html.Title
                    dg.Focus()
                End If
            End Using
        ElseIf TypeOf (tagObject) Is CPuyoSimuSite Then
            Dim url As CPuyoSimuSite = CType(tagObject, CPuyoSimuSite)
            Using f As New frmOutputURLSettings(url)
                If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    row.Cells(0).Value = url.Title
                    dg.Focus()
                End If
            End Using
        End If
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then
            Return
        End If
        ' After removal the grid picks another current row, which is then marked selected so the
        ' highlight matches it.
        dg.Rows.Remove(row)
        If dg.CurrentRow IsNot Nothing Then
            dg.CurrentRow.Selected = True
        End If
        dg.Focus()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If dg.CurrentRow Is Nothing Then
            Return
        End If

        Dim row As DataGridViewRow = dg.CurrentRow
        Dim rowObject As Object = row.Tag
        If rowObject Is Nothing Then
            Return
        End If

        Dim tagObject As Object = Nothing
        Dim title As String = ""

        If TypeOf (rowObject) Is CScoreBonus Then
            ' The copy gets " のコピー" appended to its title, so "A" becomes "A のコピー". It is added at
            ' the end of the grid rather than beside the source row.
            Dim scoreBonus As CScoreBonus = CType(rowObject, CScoreBonus).Copy
            scoreBonus.Title &= " のコピー"
            tagObject = scoreBonus
            title = scoreBonus.Title
        ElseIf TypeOf (rowObject) Is COutputHtml Then
            Dim html As COutputHtml = CType(rowObject, COutputHtml).Copy
            html.Title &= " のコピー"
            tagObject = html
            title = html.Title
        ElseIf TypeOf (rowObject) Is CPuyoSimuSite Then
            Dim url As CPuyoSimuSite = CType(rowObject, CPuyoSimuSite).Copy
            url.Title &= " のコピー"
            tagObject = url
            title = url.Title
        End If

        If tagObject Is Nothing Then
            Return
        End If

        Dim r As Integer = dg.Rows.Add()
        dg.Rows(r).Tag = tagObject
        dg.Rows(r).Cells(0).Value = title

        dg.CurrentCell = dg.Rows(r).Cells(0)
        dg.Focus()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then
            Return
        End If

        ' Moves the row by removing the row object and reinserting it one place higher, so its Tag
        ' and cells travel with it; for example, a row at index 3 ends at 2. Row 0 stays where it
        ' is.
        Dim index As Integer = row.Index
        If index > 0 Then
            dg.Rows.Remove(row)
            dg.Rows.Insert(index - 1, row)
            ' Resetting the current cell keeps the moved row current, so repeated clicks keep
            ' moving the same row.
            dg.CurrentCell = dg.Rows(index - 1).Cells(0)
        End If
        dg.Focus()
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim row As DataGridViewRow = dg.CurrentRow
        If row Is Nothing Then
            Return
        End If

        Dim index As Integer = row.Index
        ' The last row cannot move further down; any other row gets the same remove-and-reinsert
        ' as in btnUp_Click, one place lower, for example from index 1 to 2.
        If index < dg.Rows.Count - 1 Then
            dg.Rows.Remove(row)
            dg.Rows.Insert(index + 1, row)
            dg.CurrentCell = dg.Rows(index + 1).Cells(0)
        End If
        dg.Focus()
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' Double-clicking a cell opens the editor for the current row through the same path as the
        ' Edit button.
        btnEdit.PerformClick()
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                btnDel.PerformClick()
                ' Marking the key handled stops the grid from also processing Delete itself.
                e.Handled = True
        End Select
    End Sub
End Class
