''' <summary>
''' Lets the user edit meta entries shared by several data files at once and writes the changes back
''' to those files. On load, the file grid lists the files and the meta grid shows one row per name
''' from the given name list, holding a value only where all files agree, with the loaded name kept
''' in the row's Tag. Grid edits and the add and delete buttons build three change sets: edited
''' tagged rows, new untagged rows and deleted names. DataSave applies these to every file's meta
''' list in the order delete, edit, add, and then writes .spf files. Window bounds and the name
''' column width are restored on load and stored on close.
''' </summary>
Public Class frmDataFileListEdit
    ''' <summary>
    ''' Settings entry for this form, read by LoadFormSetting and written by SaveFormSetting.
    ''' </summary>
    Private mFormSettings As CFormSettings.CFormMeta
    ''' <summary>
    ''' Files being edited; DataSave changes their meta lists in place.
    ''' </summary>
    Private mDataFileList As List(Of frmDataFileList.CDataFile)
    Private mMetaNameList As PuyoSet.CMetaList
    ''' <summary>
    ''' Loaded names of rows removed with the delete button; on save each is removed from every
    ''' file, and files lacking it are skipped.
    ''' </summary>
    Private mDeleteMetaNameList As New List(Of String)
    Private mLoadedFlag As Boolean = False

    ''' <summary>
    ''' Only stores the references; the grids are filled later, in Form_Load.
    ''' </summary>
    Public Sub New(ByVal dataFileList As List(Of frmDataFileList.CDataFile), ByVal metaNameList As PuyoSet.CMetaList)
        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mFormSettings = App.FormSettings.FormDataListEdit
        mDataFileList = dataFileList
        mMetaNameList = metaNameList
    End Sub

    ' 描画開始
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Formの設定をロード
        Me.LoadFormSetting()
        ' データビューをセット
        Me.DataView()
        mLoadedFlag = True
    End Sub

    ''' <summary>
    ''' Settings are saved however the form closes, including Cancel.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Formの設定を保存
        Me.SaveFormSetting()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The dialog closes with OK only when DataSave reports success.
        If Me.DataSave() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnMetaAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMetaAdd.Click
        With Me.dgMeta
            ' A new row gets no Tag, so GetAddMetaList treats it as an addition; it starts
            ' unchecked and is ignored on save until an edit to its name or value ticks it.
            Dim idx As Integer = .Rows.Add
            Dim targetRow As DataGridViewRow = .Rows(idx)
            targetRow.Cells.Item(colName.Index).Value = ""
            targetRow.Cells.Item(colValue.Index).Value = ""
            targetRow.Cells.Item(colCheck.Index).Value = False
            .ClearSelection()
            ' Moves the cursor to the empty name cell so the user can type straight away.
            .CurrentCell = targetRow.Cells.Item(colName.Index)
            .Focus()
        End With
    End Sub

    Private Sub btnMetaDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMetaDel.Click
        With Me.dgMeta
            Dim targetRow As DataGridViewRow = .CurrentRow
            If targetRow IsNot Nothing Then
                Dim tagObj As Object = targetRow.Tag
                ' Only rows loaded from existing meta carry a string Tag; an untagged row never
                ' reached any file, so removing it needs no record.
                If tagObj IsNot Nothing AndAlso TypeOf (tagObj) Is String Then
                    mDeleteMetaNameList.Add(CType(tagObj, String))
                End If
                .Rows.Remove(targetRow)
                .Focus()
            End If
        End With
    End Sub

    ' データのセット
    Private Sub DataView()
        With Me.dgFile
            .Rows.Clear()
            For Each dataFile As frmDataFileList.CDataFile In mDataFileList
                Dim idx As Integer = .Rows.Add
                Dim targetRow As DataGridViewRow = .Rows(idx)
                targetRow.Cells(0).Value = dataFile.FileName
            Next
            ' Shows the file count, e.g. three files give "3件".
            Me.lblFileCount.Text = String.Format("{0}件", mDataFileList.Count)
        End With

        With Me.dgMeta
            ' Each name's shown value is common to all files or blank; see MargeMetaList.
            Dim margeMetaList As PuyoSet.CMetaList = Me.MargeMetaList(mMetaNameList, mDataFileList)
            .Rows.Clear()
            For Each meta As PuyoSet.CMeta In margeMetaList
                Dim idx As Integer = .Rows.Add
                Dim targetRow As DataGridViewRow = .Rows(idx)
                targetRow.Cells(colName.Index).Value = meta.Name
                targetRow.Cells(colValue.Index).Value = meta.Value
                targetRow.Cells(colCheck.Index).Value = False
                ' The Tag keeps the name as loaded, so a later rename in the name cell can still
                ' be matched to the files' existing entry.
                targetRow.Tag = meta.Name
            Next
        End With

        ' Called directly so that, after filling, neither grid starts with a selected or current
        ' cell.
        Me.tabStrip_SelectedIndexChanged(tabStrip, New EventArgs())
    End Sub

    ' データの保存
    Private Function DataSave() As Boolean
        ' Both change sets are read once, before the loop, so every file gets the same changes.
        Dim editMetaList As List(Of CEditMeta) = Me.GetEditMetaList
        Dim addMetaList As PuyoSet.CMetaList = Me.GetAddMetaList

        For Each dataFile As frmDataFileList.CDataFile In mDataFileList
            ' 削除
            For Each deleteName As String In mDeleteMetaNameList
                Dim idx As Integer = dataFile.MetaList.GetMetaIndex(deleteName)
                If idx >= 0 Then
                    dataFile.MetaList.RemoveAt(idx)
                End If
            Next
            ' 変更した項目の対応
            For Each editMeta As CEditMeta In editMetaList
                ' Matched by the loaded name; a file lacking that entry gets it added under the
                ' new name, so a checked row ends up in every file with its shown value.
                Dim idx As Integer = dataFile.MetaList.GetMetaIndex(editMeta.BeforeName)
                If idx >= 0 Then
                    dataFile.MetaList.Item(idx).Name = editMeta.AfterName
                    dataFile.MetaList.Item(idx).Value = editMeta.Value
                Else
                    dataFile.MetaList.Add(New PuyoSet.CMeta(editMeta.AfterName, editMeta.Value))
                End If
            Next
            ' 追加した項目の対応
            For Each meta As PuyoSet.CMeta In addMetaList
                Dim idx As Integer = dataFile.MetaList.GetMetaIndex(meta.Name)
                If idx >= 0 Then
                    dataFile.MetaList.Item(idx).Value = meta.Value
                Else
                    dataFile.MetaList.Add(New PuyoSet.CMeta(meta.Name, meta.Value))
                End If
            Next
            Dim ext As String = dataFile.FileExt
            ' Only .spf files are written; other files' meta lists change in memory only.
            If ext = ".spf" Then
                CFileSpf.SaveFile(dataFile.FilePath, dataFile.SimuData)
            End If
        Next

        ' Nothing here returns False; an exception from saving leaves this method and aborts the
        ' remaining files.
        Return True
    End Function

    ' データファイルの選択されたメタ情報をまとめる
    Private Function MargeMetaList(ByVal metaNameList As PuyoSet.CMetaList, ByVal dataFileList As List(Of frmDataFileList.CDataFile)) As PuyoSet.CMetaList
        Dim resultMetaList As New PuyoSet.CMetaList
        For Each meta As PuyoSet.CMeta In metaNameList
            ' Starts from the requested names with empty values, ignoring the values passed in.
            resultMetaList.Add(New PuyoSet.CMeta(meta.Name, ""))
        Next
        Dim fileCount As Integer = dataFileList.Count
        For idx As Integer = 0 To fileCount - 1
            Dim dataFile As frmDataFileList.CDataFile = dataFileList.Item(idx)
            For Each meta As PuyoSet.CMeta In resultMetaList
                Dim tempIdx As Integer = dataFile.MetaList.GetMetaIndex(meta.Name)
                Dim value As String
                If tempIdx >= 0 Then
                    value = dataFile.MetaList.Item(tempIdx).Value
                Else
                    value = ""
                End If
                ' The first file seeds the value, and later files can only blank it: "x","x" gives
                ' "x", while "x","y" and "x","" give "".
                If idx = 0 Then
                    meta.Value = value
                Else
                    ' An already blank value is left alone, so "","x" stays "" and a shown value
                    ' means every file has that same non-empty value, a missing entry counting as
                    ' "".
                    If meta.Value.Length > 0 AndAlso meta.Value <> value Then
                        ' 前の値と違うならブランク
                        meta.Value = ""
                    End If
                End If
            Next
        Next
        Return resultMetaList
    End Function

    Private Function GetAddMetaList() As PuyoSet.CMetaList
        Dim metaList As New PuyoSet.CMetaList
        For Each row As DataGridViewRow In dgMeta.Rows
            Dim tag As Object = row.Tag
            ' タグが設定されていないものは追加する項目
            If tag Is Nothing Then
                Try
                    ' Cell 0 is read as the check flag, cell 1 as the name and cell 2 as the
                    ' value.
                    Dim isCheck As Boolean = CType(row.Cells(0).Value, Boolean)
                    Dim name As String = CType(row.Cells(1).Value, String)
                    Dim value As String = CType(row.Cells(2).Value, String)
                    ' A null name throws on Length, and the catch skips the row, as it does any
                    ' cell that fails to convert.
                    If isCheck AndAlso name.Length > 0 Then
                        metaList.Add(New PuyoSet.CMeta(name, value))
                    End If
                Catch ex As Exception
                    ' 何もしない
                End Try
            End If
        Next
        Return metaList
    End Function

    Private Function GetEditMetaList() As List(Of CEditMeta)
        Dim editMetaList As New List(Of CEditMeta)
        For Each row As DataGridViewRow In dgMeta.Rows
            Dim tag As Object = row.Tag
            ' タグが設定されているものは編集する項目
            If tag IsNot Nothing AndAlso TypeOf (tag) Is String Then
                Dim beforeName As String = CType(tag, String)
                Try
                    Dim isCheck As Boolean = CType(row.Cells(0).Value, Boolean)
                    Dim afterName As String = CType(row.Cells(1).Value, String)
                    Dim value As String = CType(row.Cells(2).Value, String)
                    ' Unchecked rows are skipped even if changed, and a row renamed to empty is
                    ' neither saved nor deleted.
                    If isCheck AndAlso afterName.Length > 0 Then
                        editMetaList.Add(New CEditMeta(beforeName, afterName, value))
                    End If
                Catch ex As Exception
                    ' 何もしない
                End Try
            End If
        Next
        Return editMetaList
    End Function

    ' Formの設定をロード
    Private Sub LoadFormSetting()
        With mFormSettings
            ' フォーム位置とサイズを変更
            If .Left > 0 AndAlso .Top > 0 Then
                Me.Location = .Location
            End If
            If .Width > 0 AndAlso .Heigt > 0 Then
                Me.Size = .Size
            End If

            ' セパレータ位置を再現
            Try
                ' Guarded because the column rejects some widths, such as negative ones; on
                ' failure the designer width stays.
                Me.colName.Width = .GridSeparatorX       ' メタ情報
            Catch ex As Exception
                ' 何もしない
            End Try
        End With
    End Sub

    ' Formの設定をセーブ
    Private Sub SaveFormSetting()
        With mFormSettings
            ' Bounds are stored only in the Normal state, so maximized or minimized bounds never
            ' replace the saved ones.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select

            ' The column width is stored in every window state.
            .GridSeparatorX = Me.colName.Width       ' メタ情報
        End With
    End Sub

    ' メタ情報のデータが変更された
    Private Sub dgMeta_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgMeta.CellValueChanged
        Select Case e.ColumnIndex
            ' Changing the name or value ticks the row's check cell, which is what makes
            ' GetAddMetaList or GetEditMetaList include it on save.
            Case 1, 2
                With Me.dgMeta
                    Dim rowIdx As Integer = e.RowIndex
                    ' Guards against header events and rows already removed.
                    If rowIdx >= 0 AndAlso rowIdx <= .RowCount - 1 Then
                        Dim row As DataGridViewRow = .Rows(e.RowIndex)
                        row.Cells(0).Value = True
                    End If
                End With
        End Select
    End Sub

    Private Sub tabStrip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabStrip.SelectedIndexChanged
        Dim tabPage As TabPage = tabStrip.SelectedTab
        If tabPage Is tabMeta Then
        ElseIf tabPage Is tabTarget Then
        End If

        ' Clearing the current cell as well as the selection leaves no highlighted row after a tab
        ' switch or reload.
        Me.dgMeta.ClearSelection()
        Me.dgMeta.CurrentCell = Nothing
        Me.dgFile.ClearSelection()
        Me.dgFile.CurrentCell = Nothing
    End Sub

    ''' <summary>
    ''' Immutable record of one tagged row: the name as loaded, the name now in the grid, and the
    ''' value to write.
    ''' </summary>
    Private Class CEditMeta
        Private mBeforeName As String
        Private mAfterName As String
        Private mValue As String

        Public ReadOnly Property BeforeName() As String
            Get
                Return mBeforeName
            End Get
        End Property
        Public ReadOnly Property AfterName() As String
            Get
                Return mAfterName
            End Get
        End Property
        Public ReadOnly Property Value() As String
            Get
                Return mValue
            End Get
        End Property

        Public Sub New(ByVal beforeName As String, ByVal afterName As String, ByVal value As String)
            mBeforeName = beforeName
            mAfterName = afterName
            mValue = value
        End Sub
    End Class

End Class
