' Lets the user browse a folder of simulation data files in a grid, preview the selected one, and
' then open, edit or delete files before closing as a dialog. DataInit builds the fixed columns
' plus one column per default metadata name, and DataView loads the folder through CDataFile and
' fills one row per file. Each row's Tag holds its CDataFile, which every selection, edit and
' delete routine reads back. Metadata columns grow as files bring new names, and mMetaNameList
' must stay index-aligned with them. Open actions fill OpenFilePathList and then close through
' btnOK, so the caller reads that list and DataFolderPath afterwards.
Imports System.IO

Public Class frmDataFileList

    ''' <summary>
    ''' Points to the shared App.FormSettings.FormDataList object, so the position, size and column
    ''' widths written here land directly in the application-wide settings.
    ''' </summary>
    Private mFormSettings As CFormSettings.CFormGrid
    Private mDataFolderPath As String
    ''' <summary>
    ''' Replaced wholesale by each DataView call; the rows hold their own CDataFile references
    ''' through Tag, so later lookups go through the grid.
    ''' </summary>
    Private mDataFileList As New List(Of CDataFile)
    ''' <summary>
    ''' Serves as a sentinel for "nothing selected": ShowSimuData compares against this exact
    ''' instance by reference to decide whether the open button is enabled.
    ''' </summary>
    Private mBlankSimuData As New CSimuData()
    ''' <summary>
    ''' Entry i matches grid column COL_META + i, so names must only ever be appended, never
    ''' reordered or removed, while rows exist.
    ''' </summary>
    Private mMetaNameList As New CMetaList()
    Private Const COL_FILENAME As Integer = 0
    Private Const COL_ORDERCOUNT As Integer = 1
    Private Const COL_NAZOTITLE As Integer = 2
    ''' <summary>
    ''' Index of the first metadata column; the three fixed columns before it are added by DataInit
    ''' in exactly the order of these constants.
    ''' </summary>
    Private Const COL_META As Integer = 3
    ''' <summary>
    ''' Stays empty unless an open action filled it, so closing with OK alone returns an empty list.
    ''' </summary>
    Private mOpenFilePathList As New List(Of String)

    Public ReadOnly Property OpenFilePathList() As List(Of String)
        Get
            Return mOpenFilePathList
        End Get
    End Property

    Public Sub New(ByVal frmParent As frmMDIParent, ByVal dataFolderPath As String)
        InitializeComponent()
        ' Only the reference is taken here; Form_Load applies the stored values, and the close
        ' handler writes them back.
        mFormSettings = App.FormSettings.FormDataList
        mDataFolderPath = dataFolderPath
    End Sub

    Public ReadOnly Property DataFolderPath() As String
        Get
            Return mDataFolderPath
        End Get
    End Property

    '----------------------------------------
    ' フォーム処理
    ' 読込処理
    '----------------------------------------
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Controls get their images before any ShowSimuData call draws into them.
        InitControls()
        LoadFormSetting()

        '初期設定
        txtFolderPath.Text = mDataFolderPath
        ' Columns must exist before DataView adds rows, because SetRowItem writes cells by column
        ' index.
        DataInit()
        DataView()
        ' DataView leaves no current cell, so the preview is explicitly reset to the blank data
        ' and the open button starts disabled.
        ShowSimuData(Nothing)
    End Sub

    '----------------------------------------
    ' フォーム処理
    ' クローズ
    '----------------------------------------
    Private Sub frmDataFileList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Saving happens on close so the widths of any metadata columns added during this session
        ' are also stored.
        SaveFormSetting()
    End Sub

    Private Sub InitControls()
        ucField.Bitmap = App.Config.Skin.ImageBitmap16
        ucOrder.Bitmap = App.Config.Skin.ImageBitmap16
    End Sub

    '----------------------------------------
    ' ファイルリスト初期化
    '----------------------------------------
    Private Sub DataInit()
        With dg
            ' Rows and columns are rebuilt from scratch on every folder change, so metadata
            ' columns added for a previous folder do not carry over.
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("colFileName", "ファイル名")
            .Columns.Add("colOrderCount", "手数")
            .Columns.Add("colNazo", "なぞぷよ条件")

            'デフォルトメタデータ名の列を追加
            mMetaNameList.Clear()
            ' With two default names, for example, they become columns 3 and 4 and entries 0 and 1
            ' of mMetaNameList, keeping the index alignment that SetRowItem relies on.
            Dim metaNameList As List(Of String) = App.Config.Meta.DefaultMetaNameList
            Dim metaCount As Integer = metaNameList.Count
            For i As Integer = 0 To metaCount - 1
                Dim metaName As String = metaNameList(i)
                ' The column name embeds the current ColumnCount, giving each metadata column a
                ' unique name such as colMeta_3.
                .Columns.Add(String.Format("colMeta_{0}", .ColumnCount), metaName)
                mMetaNameList.Add(New CMeta(metaName, ""))
            Next

            .Columns.Item(COL_ORDERCOUNT).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Restores saved widths for every column present now; metadata columns created later
            ' by SetRowItem get their widths restored one at a time.
            LoadGridSetting(dg, COL_FILENAME, .ColumnCount - 1)
        End With
    End Sub

    '----------------------------------------
    ' ファイルリスト表示
    '----------------------------------------
    Private Sub DataView()
        mDataFileList = GetDataFileList(mDataFolderPath)
        With dg
            For Each dataFile As CDataFile In mDataFileList
                Dim rowPos As Integer = .Rows.Add()
                Dim rowItem As DataGridViewRow = .Rows.Item(rowPos)
                ' SetRowItem may add new metadata columns while filling this row, so the column
                ' set can grow during the loop.
                SetRowItem(dg, rowItem, dataFile)
            Next
            ' Clearing both selection and current cell means no file is preselected and the
            ' preview stays blank until the user picks a row.
            .ClearSelection()
            .CurrentCell = Nothing
        End With
    End Sub

    '----------------------------------------
    ' 選択されているシミュレーションデータ表示
    '----------------------------------------
    Private Sub ShowSimuData(ByVal simuData As CSimuData)
        ' A Nothing argument is replaced by the blank sentinel so the field and order controls
        ' always receive data to draw.
        If simuData Is Nothing Then simuData = mBlankSimuData

        ucField.InitControl(simuData.StartField)
        ucField.DrawAll(True)
        ucOrder.InitControl(simuData.Order)
        ucOrder.DrawAll(True)
        ' Reference comparison against the sentinel: only a real file's data enables the open
        ' button.
        btnOpenDataFile.Enabled = simuData IsNot mBlankSimuData
    End Sub

    Private Sub btnChangeFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeFolder.Click
        Using frm As New frmSelectFolder(mDataFolderPath)
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If ret = Windows.Forms.DialogResult.OK Then
                ' The text box is updated even when the folder is unchanged, but the grid is only
                ' rebuilt when the path differs.
                txtFolderPath.Text = frm.FolderPath
                If mDataFolderPath <> frm.FolderPath Then
                    mDataFolderPath = frm.FolderPath
                    DataInit()
                    DataView()
                End If
            End If
        End Using
    End Sub

    Private Sub btnOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolder.Click
        Try
            ' Hands the folder path to the shell; a missing or empty path throws, which is
            ' reported in the message box below.
            Process.Start(mDataFolderPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, App.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOpenDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDataFile.Click
        Dim dataFile As CDataFile = GetCurrentDataFile()
        ' Nothing is returned when no row is current or the row has no CDataFile tag.
        If dataFile Is Nothing Then Exit Sub

        mOpenFilePathList.Clear()
        ' Only the current row's file is opened here, regardless of how many rows are selected.
        mOpenFilePathList.Add(dataFile.FilePath)
        ' Routing through btnOK keeps one exit path, so the folder path and dialog result are set
        ' the same way for every open action.
        btnOK.PerformClick()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The folder path reported to the caller is taken from the text box at close time.
        mDataFolderPath = txtFolderPath.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub OpenSelectedFiles()
        Dim dataFileList As List(Of CDataFile) = GetSelectedDataFileList()
        ' Caps how many files are opened at once; with 15 selected and a limit of 10, only the
        ' first 10 in list order are kept.
        Dim count As Integer = Math.Min(dataFileList.Count, App.Config.Safety.OpenFileCountMax)

        mOpenFilePathList.Clear()
        For dataFileIndex As Integer = 0 To count - 1
            mOpenFilePathList.Add(dataFileList(dataFileIndex).FilePath)
        Next
        btnOK.PerformClick()
    End Sub

    Private Sub EditSelectedFiles()
        ' Only editable files are collected, so a selection that holds none of them does nothing.
        Dim dataFileList As List(Of CDataFile) = GetSelectedEditFileList()
        If dataFileList.Count = 0 Then Exit Sub

        Using frm As New frmDataFileListEdit(dataFileList, mMetaNameList)
            Dim ret As DialogResult = frm.ShowDialog(Me)
            If ret = Windows.Forms.DialogResult.OK Then
                ' Rows are refreshed only when the edit dialog returns OK, since SetRowItem
                ' rereads the same CDataFile objects the dialog was given.
                UpdateDataFileList(dataFileList)
            End If
        End Using
    End Sub

    Private Sub DeleteSelectedFiles()
        Dim dataFileList As List(Of CDataFile) = GetSelectedDataFileList()
        ' An empty selection falls into Case 0 and does nothing.
        Select Case dataFileList.Count
            Case 0
            Case 1
                Dim dataFile As CDataFile = dataFileList(0)
                Dim ret As DialogResult = MessageBox.Show(String.Format("{1}{0}{0}このファイルを削除しますか？", vbNewLine, dataFile.FileName), _
                                                          "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If ret = Windows.Forms.DialogResult.OK Then
                    DeleteDataFile(dataFile)
                End If

            Case Else
                Dim sbMessage As New Text.StringBuilder()
                ' Up to eight lines are listed; with 12 files selected, seven names are shown and
                ' the eighth line becomes "...", while with exactly eight all names appear.
                Dim dispIndexMax As Integer = Math.Min(dataFileList.Count, 8)
                For dispIndex As Integer = 0 To dispIndexMax - 1
                    ' The last listed slot shows a name only when the whole selection fits;
                    ' otherwise it carries the ellipsis.
                    If dispIndex < dispIndexMax - 1 OrElse dataFileList.Count <= 8 Then
                        sbMessage.AppendLine(String.Format("{0}", dataFileList(dispIndex).FileName))
                    Else
                        sbMessage.AppendLine("...")
                    End If
                Next
                sbMessage.AppendLine()

                ' The second button is the default, so pressing Enter cancels rather than deletes.
                Dim ret As DialogResult = MessageBox.Show(String.Format("{0}選択した{1}件のファイルを削除しますか？", sbMessage.ToString(), dataFileList.Count), _
                                                          "削除確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If ret = Windows.Forms.DialogResult.OK Then
                    DeleteDataFile(dataFileList)
                End If
        End Select
    End Sub

    Private Sub dg_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles dg.RowsAdded
        ' The status label shows the total row count after each add; the remove handler below
        ' keeps it in step.
        slblCount.Text = String.Format("{0}", dg.RowCount)
    End Sub

    Private Sub dg_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles dg.RowsRemoved
        slblCount.Text = String.Format("{0}", dg.RowCount)
    End Sub

    Private Sub dg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.CurrentCellChanged
        ' Fires for keyboard and mouse moves alike, and also when DataView sets CurrentCell to
        ' Nothing, which falls to the blank preview.
        Dim dataFile As CDataFile = GetCurrentDataFile()
        If dataFile IsNot Nothing Then
            ShowSimuData(dataFile.SimuData)
        Else
            ShowSimuData(Nothing)
        End If
    End Sub

    Private Sub dg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellDoubleClick
        ' A negative row index is a header double-click and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        EditSelectedFiles()
    End Sub

    ''' <summary>
    ''' Attached by MakeMenuItem each time the context menu opens, which is why it has no Handles
    ''' clause; the same holds for the two handlers below.
    ''' </summary>
    Private Sub MenuItemOpenFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenSelectedFiles()
    End Sub

    Private Sub MenuItemEditFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EditSelectedFiles()
    End Sub

    Private Sub MenuItemDeleteFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DeleteSelectedFiles()
    End Sub

    '----------------------------------------
    ' 汎用処理
    ' 指定された行アイテムを、指定されたシミュレーションデータで更新
    '----------------------------------------
    Private Sub SetRowItem(ByVal dg As DataGridView, ByVal rowItem As DataGridViewRow, ByVal dataFile As CDataFile)
        With dg
            ' Non-editable files get a dark background so they are visibly excluded from editing.
            If dataFile.EditFlag Then
            Else
                rowItem.DefaultCellStyle.BackColor = SystemColors.ControlDark
            End If
            ' The Tag is the only link from a row back to its data; every selection, update and
            ' delete routine depends on it.
            rowItem.Tag = dataFile

            'ファイル名
            rowItem.Cells.Item(COL_FILENAME).Value = Path.GetFileName(dataFile.FilePath)

            '手数
            rowItem.Cells.Item(COL_ORDERCOUNT).Value = dataFile.OrderCount

            'なぞぷよ条件
            rowItem.Cells.Item(COL_NAZOTITLE).Value = dataFile.NazoTitle

            'メタデータ
            Dim metaList As CMetaList = dataFile.MetaList
            If metaList IsNot Nothing Then
                For Each meta As CMeta In metaList
                    '対応するメタデータ名がどのインデックスにあるか
                    Dim metaIndex As Integer = mMetaNameList.GetMetaIndex(meta.Name)
                    If metaIndex < 0 Then
                        '無い場合、メタデータ名のリストに追加
                        .Columns.Add(String.Format("colMeta_{0}", .ColumnCount), meta.Name)
                        mMetaNameList.Add(New CMeta(meta.Name, ""))
                        metaIndex = mMetaNameList.Count - 1

                        '列幅の既定値を設定
                        LoadGridSetting(dg, COL_META + metaIndex, COL_META + metaIndex)
                    End If

                    ' Cells for names this file does not carry are left unchanged.
                    rowItem.Cells.Item(COL_META + metaIndex).Value = meta.Value
                Next
            End If
        End With
    End Sub

    '----------------------------------------
    ' 汎用処理
    ' 選択中のデータファイルを取得
    '----------------------------------------
    Private Function GetCurrentDataFile() As CDataFile
        Dim selRow As DataGridViewRow = dg.CurrentRow
        If selRow Is Nothing Then Return Nothing
        If selRow.Tag Is Nothing Then Return Nothing
        ' Rows without a CDataFile tag yield Nothing, which callers treat as "no file".
        If TypeOf (selRow.Tag) Is CDataFile Then Return DirectCast(selRow.Tag, CDataFile)
        Return Nothing
    End Function

    '----------------------------------------
    ' 汎用処理
    ' 選択中のデータファイルリストを取得
    '----------------------------------------
    Private Function GetSelectedDataFileList() As List(Of CDataFile)
        Dim dataFileList As New List(Of CDataFile)()
        With dg
            Dim rowCount As Integer = .SelectedRows.Count
            ' Walks SelectedRows from the last index to the first, so the result follows that
            ' reverse order; the open cap and delete message use this order.
            For rowIndex As Integer = rowCount - 1 To 0 Step -1
                Dim selRow As DataGridViewRow = .SelectedRows.Item(rowIndex)
                If selRow.Tag IsNot Nothing AndAlso TypeOf (selRow.Tag) Is CDataFile Then
                    Dim dataFile As CDataFile = DirectCast(selRow.Tag, CDataFile)
                    dataFileList.Add(dataFile)
                End If
            Next
        End With
        Return dataFileList
    End Function

    '----------------------------------------
    ' 汎用処理
    ' 選択中の編集可能なデータファイルリストを取得
    '----------------------------------------
    Private Function GetSelectedEditFileList() As List(Of CDataFile)
        Dim dataFileList As New List(Of CDataFile)()
        With dg
            Dim rowCount As Integer = .SelectedRows.Count
            For rowIndex As Integer = rowCount - 1 To 0 Step -1
                Dim selRow As DataGridViewRow = .SelectedRows.Item(rowIndex)
                If selRow.Tag IsNot Nothing AndAlso TypeOf (selRow.Tag) Is CDataFile Then
                    Dim dataFile As CDataFile = DirectCast(selRow.Tag, CDataFile)
                    ' Same walk as the full selection list, but keeps only files whose EditFlag is
                    ' set.
                    If dataFile.EditFlag Then dataFileList.Add(dataFile)
                End If
            Next
        End With
        Return dataFileList
    End Function

    '----------------------------------------
    ' 汎用処理
    ' 指定されたフォルダからデータファイルリストを取得
    '----------------------------------------
    Private Function GetDataFileList(ByVal folderPath As String) As List(Of CDataFile)
        Dim dataFileList As New List(Of CDataFile)
        ' An empty or missing folder yields an empty list rather than an error.
        If folderPath.Length > 0 AndAlso My.Computer.FileSystem.DirectoryExists(folderPath) Then
            ' Only the folder itself is scanned, not subfolders, and every file is tried
            ' regardless of extension.
            Dim filePathList() As String = System.IO.Directory.GetFiles(folderPath, "*", IO.SearchOption.TopDirectoryOnly)
            For Each filePath As String In filePathList
                Dim dataFile As New CDataFile(filePath)
                ' Files the CDataFile constructor could not turn into simulation data, such as
                ' unrecognised extensions, are skipped.
                If dataFile.SimuData IsNot Nothing Then
                    dataFileList.Add(dataFile)
                End If
            Next
        End If

        Return dataFileList
    End Function

    Private Function DeleteDataFile(ByVal dataFile As CDataFile) As Boolean
        Dim dataFileList As New List(Of CDataFile)
        dataFileList.Add(dataFile)
        ' The single-file form wraps its argument in a list so both paths share one delete loop
        ' and its error handling.
        Return DeleteDataFile(dataFileList)
    End Function

    Private Function DeleteDataFile(ByVal dataFileList As List(Of CDataFile)) As Boolean
        ' Becomes False if any file fails, while later files in the list are still attempted.
        Dim result As Boolean = True
        For Each dataFile As CDataFile In dataFileList
            Try
                My.Computer.FileSystem.DeleteFile(dataFile.FilePath)

                ' Remove the row after deleting its file. Exit For is needed because the loop
                ' must stop enumerating dg.Rows right after Remove changes that collection.
                For Each row As DataGridViewRow In dg.Rows
                    ' Rows are matched by reference to the same CDataFile object, not by path.
                    If row.Tag Is dataFile Then
                        dg.Rows.Remove(row)
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' A file that cannot be deleted keeps its row, and the remaining files are still
                ' processed.
                MessageBox.Show(ex.Message, App.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                result = False
            End Try
        Next
        Return result
    End Function

    Private Sub UpdateDataFileList(ByVal dataFileList As List(Of CDataFile))
        For Each row As DataGridViewRow In dg.Rows
            If row.Tag IsNot Nothing AndAlso TypeOf (row.Tag) Is CDataFile Then
                Dim dataFile As CDataFile = DirectCast(row.Tag, CDataFile)
                ' IndexOf compares these objects by reference here, so only rows holding the exact
                ' objects passed to the edit dialog are refreshed.
                Dim dataFileListIndex As Integer = dataFileList.IndexOf(dataFile)
                If dataFileListIndex >= 0 Then
                    SetRowItem(dg, row, dataFile)
                End If
            End If
        Next
    End Sub

    Private Sub cmenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmenu.Opening
        With cmenu
            Dim items As ToolStripItemCollection = .Items
            ' The menu is rebuilt on each opening so labels and enabled states reflect the
            ' selection at that moment.
            items.Clear()

            Dim selectedDataFileList As List(Of CDataFile) = GetSelectedDataFileList()
            Dim fileTitle As String = "ファイル"
            ' With three files selected, the label becomes the count followed by the word for
            ' files; a single file uses the plain word.
            If selectedDataFileList.Count > 1 Then fileTitle = String.Format("{0}件の{1}", selectedDataFileList.Count, fileTitle)
            Dim fileExists As Boolean = selectedDataFileList.Count >= 1

            ' Counted separately because the edit item applies only to editable files, so it can
            ' be disabled while open and delete stay enabled.
            Dim selectedEditFileList As List(Of CDataFile) = GetSelectedEditFileList()
            Dim editFileTitle As String = "ファイル"
            If selectedEditFileList.Count > 1 Then editFileTitle = String.Format("{0}件の{1}", selectedEditFileList.Count, editFileTitle)
            Dim editFileExists As Boolean = selectedEditFileList.Count >= 1

            items.Add(MakeMenuItem(fileTitle & "を開く", AddressOf MenuItemOpenFiles_Click, fileExists))
            items.Add(MakeMenuItem(editFileTitle & "を編集...", AddressOf MenuItemEditFiles_Click, editFileExists))
            items.Add(MakeMenuItem(fileTitle & "を削除...", AddressOf MenuItemDeleteFiles_Click, fileExists))
        End With
    End Sub

    Private Sub cmenu_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles cmenu.Closed
        With cmenu
            Dim items As ToolStripItemCollection = .Items
            items.Clear()
            ' A single separator is left as a placeholder so the strip is not empty between
            ' openings.
            items.Add("-")
        End With
    End Sub

    Private Function MakeMenuItem(ByVal text As String, ByVal onClick As EventHandler, ByVal enabled As Boolean) As ToolStripMenuItem
        ' No image is given; the click handler is attached through the constructor.
        Dim item As New ToolStripMenuItem(text, Nothing, onClick)
        item.Enabled = enabled
        Return item
    End Function

    '----------------------------------------
    ' フォーム処理
    ' フォームにドロップされたとき
    '----------------------------------------
    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String() = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
            For Each file As String In files
                ' Only directories are acted on; if several folders are dropped, each reloads the
                ' grid in turn and the last one remains shown.
                If My.Computer.FileSystem.FileExists(file) = False AndAlso My.Computer.FileSystem.DirectoryExists(file) Then
                    mDataFolderPath = file
                    txtFolderPath.Text = file
                    ' Same rebuild sequence as a folder change through the dialog, so metadata
                    ' columns are recreated for the new folder.
                    DataInit()
                    DataView()
                End If

            Next
        End If
    End Sub

    '----------------------------------------
    ' フォーム処理
    ' フォームにカーソルが入ったとき
    '----------------------------------------
    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        Dim data As IDataObject = e.Data

        '応答可能データ個数
        Dim dataCount As Integer = 0

        If data.GetDataPresent(DataFormats.FileDrop) = True Then
            Dim files As String() = DirectCast(data.GetData(DataFormats.FileDrop), String())

            'ドロップされたものがフォルダであれば応答可能
            For Each file As String In files
                ' Counts dropped items that are directories and not files; dropped files alone
                ' leave the count at zero.
                If My.Computer.FileSystem.FileExists(file) = False AndAlso My.Computer.FileSystem.DirectoryExists(file) Then _
                    dataCount += 1
            Next
        End If

        If dataCount > 0 Then
            ' Copy is preferred when the source allows it, Link is the fallback, and anything else
            ' refuses the drop.
            If (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
                e.Effect = DragDropEffects.Copy
            ElseIf (e.AllowedEffect And DragDropEffects.Link) = DragDropEffects.Link Then
                e.Effect = DragDropEffects.Link
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    '----------------------------------------
    ' フォーム処理
    ' フォーム設定の読み込み
    '----------------------------------------
    Private Sub LoadFormSetting()
        With mFormSettings
            ' A saved position is applied only when both Left and Top are positive, so a stored 0
            ' or negative coordinate leaves the default placement.
            If .Left > 0 AndAlso .Top > 0 Then Me.Location = .Location
            ' Size is restored only when both width and height are positive, which keeps a zero
            ' default from shrinking the form.
            If .Width > 0 AndAlso .Heigt > 0 Then Me.Size = .Size
        End With
    End Sub

    '----------------------------------------
    ' フォーム処理
    ' フォーム設定の保存
    '----------------------------------------
    Private Sub SaveFormSetting()
        With mFormSettings
            Select Case Me.WindowState
                ' Bounds are saved only in the normal state, so a maximised or minimised form does
                ' not overwrite the last normal position and size.
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With

        SaveGridSetting(dg)
    End Sub

    '----------------------------------------
    ' グリッド処理
    ' グリッド設定を読み込み
    '----------------------------------------
    Private Sub LoadGridSetting(ByVal dg As DataGridView, ByVal colStart As Integer, ByVal colEnd As Integer)
        With mFormSettings
            For colIndex As Integer = colStart To colEnd
                ' Both bounds are checked, so columns without a stored width keep their defaults
                ' and indexes past the grid are ignored.
                If colIndex < dg.ColumnCount AndAlso colIndex < .GridColWidthList.Count Then _
                    dg.Columns.Item(colIndex).Width = .GridColWidthList.Item(colIndex)
            Next
        End With
    End Sub

    '----------------------------------------
    ' グリッド処理
    ' グリッド設定を保存
    '----------------------------------------
    Private Sub SaveGridSetting(ByVal dg As DataGridView)
        With mFormSettings
            Dim colCount As Integer = dg.ColumnCount
            For colIndex As Integer = 0 To colCount - 1
                Dim colWidth As Integer = dg.Columns.Item(colIndex).Width
                ' Widths are stored by column position; existing entries are overwritten and extra
                ' columns append, so the list never shrinks.
                If colIndex < .GridColWidthList.Count Then
                    .GridColWidthList.Item(colIndex) = colWidth
                Else
                    .GridColWidthList.Add(colWidth)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Wraps one file on disk: the constructor chooses a reader by extension and keeps the loaded
    ''' simulation data, and the other properties derive grid values from it.
    ''' </summary>
    Public Class CDataFile
        Private mFilePath As String
        Private mFileExt As String
        Private mSimuData As CSimuData
        Private mEditFlag As Boolean

        Public ReadOnly Property FilePath() As String
            Get
                Return mFilePath
            End Get
        End Property

        Public ReadOnly Property FileExt() As String
            Get
                Return mFileExt
            End Get
        End Property

        Public ReadOnly Property SimuData() As CSimuData
            Get
                Return mSimuData
            End Get
        End Property

        Public ReadOnly Property EditFlag() As Boolean
            Get
                Return mEditFlag
            End Get
        End Property

        Public ReadOnly Property FileName() As String
            Get
                Return Path.GetFileName(mFilePath)
            End Get
        End Property

        Public ReadOnly Property OrderCount() As Integer
            Get
                ' Counts entries in the data's Order collection, and 0 when nothing was loaded.
                If mSimuData IsNot Nothing Then Return mSimuData.Order.Count
                Return 0
            End Get
        End Property

        Public ReadOnly Property MetaList() As CMetaList
            Get
                If mSimuData IsNot Nothing Then Return mSimuData.MetaList
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property NazoTitle() As String
            Get
                ' A title is produced only for data in Nazo mode; every other case yields an empty
                ' string, leaving that grid cell blank.
                If mSimuData IsNot Nothing AndAlso mSimuData.Mode = CSimuData.EMode.Nazo Then Return mSimuData.Nazo.GetNazoTitle()
                Return ""
            End Get
        End Property

        Public Sub New(ByVal filePath As String)
            mFilePath = filePath

            ' Lowercasing lets extensions such as ".SPF" or ".Txt" match the cases below.
            mFileExt = IO.Path.GetExtension(filePath).ToLower()
            Select Case mFileExt
                Case ".spf" : mSimuData = CFileSpf.OpenFile(mFilePath)
                Case ".dpf" : mSimuData = CFileDpf.OpenFile(mFilePath)
                Case ".txt" : mSimuData = CFileText.OpenFile(mFilePath)
                ' Unknown extensions leave the data as Nothing, which makes GetDataFileList skip
                ' the file.
                Case Else : mSimuData = Nothing
            End Select

            Select Case mFileExt
                ' Only .spf files are marked editable; .dpf and .txt files can be previewed,
                ' opened and deleted but not edited.
                Case ".spf" : mEditFlag = True
                Case Else : mEditFlag = False
            End Select
        End Sub
    End Class
End Class
