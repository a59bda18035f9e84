' Edits an ordered list of name/value pairs in a two-column grid, with the name in cell 0 and the
' value in cell 1. The add, remove, up and down buttons act on the current row, and the Delete and
' Insert keys go through those same handlers. SetMetaList replaces every row from a CMetaList and
' GetMetaList reads the rows back in grid order, so the move buttons set the order of the returned
' list. Leaving the control, or calling ClearSelection, leaves no cell current.
Imports System.Windows.Forms

Public Class UCMetaList

    Public ReadOnly Property DataGridView() As DataGridView
        Get
            Return dg
        End Get
    End Property

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A new row starts with empty strings rather than Nothing, so GetMetaList does not skip it
        ' as null, but it still drops the row until a name is typed.
        AddRow("", "")
    End Sub

    Private Sub AddRow(ByVal name As String, ByVal value As String)
        Dim i As Integer = dg.Rows.Add
        With dg.Rows(i)
            .Cells(0).Value = name
            .Cells(1).Value = value
        End With
        dg.Focus()
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If dg.CurrentRow Is Nothing Then
            Exit Sub
        End If
        dg.Rows.Remove(dg.CurrentRow)
        dg.Focus()
    End Sub

    Private Sub btnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim current As DataGridViewRow = dg.CurrentRow
        If current Is Nothing Then
            Exit Sub
        End If
        ' Example: a current row at index 2 is removed and re-inserted at 1, and the current cell
        ' then moves to that row's value cell so repeated clicks keep moving it; row 0 is left
        ' where it is.
        Dim i As Integer = current.Index
        If i > 0 Then
            ' The row is removed before it is inserted again because a DataGridView row cannot be
            ' added to the collection while it still belongs to it.
            dg.Rows.Remove(current)
            dg.Rows.Insert(i - 1, current)
            dg.CurrentCell = dg.Rows(i - 1).Cells(1)
        End If
        dg.Focus()
    End Sub

    Private Sub btnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim current As DataGridViewRow = dg.CurrentRow
        If current Is Nothing Then
            Exit Sub
        End If
        Dim i As Integer = current.Index
        ' Rows.Count - 1 is the last index, so the last row stays in place.
        If i < dg.Rows.Count - 1 Then
            dg.Rows.Remove(current)
            dg.Rows.Insert(i + 1, current)
            dg.CurrentCell = dg.Rows(i + 1).Cells(1)
        End If
        dg.Focus()
    End Sub

    Public Sub ClearSelection()
        dg.ClearSelection()
        dg.CurrentCell = Nothing
    End Sub

    Public Sub SetMetaList(ByVal metaList As CMetaList)
        dg.Rows.Clear()
        ' The rows are made with their values first and added in one call, so no cell edit is
        ' open while filling.
        Dim rows As New List(Of DataGridViewRow)
        For Each meta As CMeta In metaList
            Dim row As New DataGridViewRow()
            row.CreateCells(dg, meta.Name, meta.Value)
            rows.Add(row)
        Next
        dg.Rows.AddRange(rows.ToArray())

        ' After loading, no cell is current, so no row appears selected until the user picks one.
        dg.CurrentCell = Nothing
    End Sub

    Public Function GetMetaList(ByVal trim As Boolean) As CMetaList
        Dim metaList As New CMetaList
        Dim getable As Boolean
        Dim name As String
        For Each put As DataGridViewRow In dg.Rows
            ' A row is skipped when its name cell or its value cell is Nothing, and also when its
            ' name is empty.
            If put.Cells(0).Value Is Nothing Then
            ElseIf put.Cells(1).Value Is Nothing Then
            Else
                name = put.Cells(0).Value.ToString
                If name.Length Then
                    Dim value As String = put.Cells(1).Value.ToString
                    getable = True
                    ' With trim True, a pair whose value is empty is dropped; with trim False it
                    ' is kept. Example: name "a" with an empty value is returned only when trim is
                    ' False.
                    If Not trim OrElse value.Length > 0 Then
                        metaList.Add(New CMeta(name, value))
                    End If
                End If
            End If
        Next
        Return metaList
    End Function

    Private Sub Control_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        dg.ClearSelection()
        dg.CurrentCell = Nothing
    End Sub

    Private Sub dg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dg.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                btnRemove.PerformClick()
                ' SuppressKeyPress is left False, so the key press still goes on to the grid after
                ' the button's action.
                e.SuppressKeyPress = False
            Case Keys.Insert
                btnAdd.PerformClick()
                e.SuppressKeyPress = False
        End Select
    End Sub
End Class
