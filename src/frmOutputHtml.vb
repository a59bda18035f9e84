' Previews simulation data as text produced by a selectable output template, and lets the user
' edit that template, copy the text, or save it as an HTML or plain-text file. The constructor
' binds the form to the shared template list in the application config and to this form's saved
' settings. On load the saved window bounds are applied and the combo box is filled; each
' selection change regenerates the preview through the selected template's MakeHtml. Saving writes
' the preview to disk, records the folder, extension and selection for next time, and closes with
' OK; closing always stores the window bounds and selection.
Imports System.IO

Public Class frmOutputHtml
    ''' <summary>
    ''' Persisted per-form state: window bounds, last save folder, last file extension and last
    ''' selected template index.
    ''' </summary>
    Dim mFormSettings As CFormSettings.CFormFile
    Dim mSimuData As CSimuData
    Dim mText As String                         ' タイトル
    Dim mFilePath As String                     ' ファイルパス
    ''' <summary>
    ''' Refers to the same list object held in App.Config.Output, so entries replaced here change
    ''' the configured list too.
    ''' </summary>
    Dim mList As List(Of COutputHtml)

    '-------------------------------------------------------------------------------
    ' コンストラクタ
    '-------------------------------------------------------------------------------
    Sub New(ByVal simuData As CSimuData, ByVal text As String, ByVal filePath As String)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mFormSettings = App.FormSettings.FormOutputHtml   ' フォームの設定
        mSimuData = simuData                        ' シミュレーションデータ
        mText = text                                ' タイトル
        mFilePath = filePath                        ' ファイルパス

        With App.Config.Output

            If (.OutputHtmlList.Count = 0) Then
                ' Seeds one default template so the list is never empty, which lets the combo box
                ' always have an item to select and index into.
                .OutputHtmlList.Add(New COutputHtml)   ' 空の場合設定を初期化する
            End If

            mList = .OutputHtmlList
        End With

    End Sub

    '-------------------------------------------------------------------------------
    ' フォームロード
    '-------------------------------------------------------------------------------
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles MyBase.Load

        ' Bounds are restored before the controls are filled, so the first preview is generated in
        ' the restored window.
        LoadFormSetting()                           ' フォームの設定を反映
        InitControls()
    End Sub

    '-------------------------------------------------------------------------------
    ' フォームを閉じた
    '-------------------------------------------------------------------------------
    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                Handles Me.FormClosed
        ' Runs after both the OK path and the Cancel path, so the selection is remembered even
        ' when nothing was saved.
        SaveFormSetting()                           ' フォームの設定を保存
    End Sub

    '-------------------------------------------------------------------------------
    ' コントロールを初期化する
    '-------------------------------------------------------------------------------
    Private Sub InitControls()

        With cboSelect
            Dim listCount As Integer

            .Items.Clear()
            listCount = mList.Count

            For i As Integer = 0 To listCount - 1
                .Items.Add(mList(i).Title)
            Next

            ' Clamps the saved index to the last item. For example, a saved index of 4 with three
            ' templates selects index 2. Setting the index raises SelectedIndexChanged, which
            ' builds the first preview.
            .SelectedIndex = Math.Min(mFormSettings.SelectedIndex, .Items.Count - 1)
        End With

    End Sub

    '-------------------------------------------------------------------------------
    ' 保存ボタンを押した
    '-------------------------------------------------------------------------------
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles btnSave.Click

        Dim folderPath As String
        Dim filePath As String

        folderPath = mFormSettings.FolderPath
        filePath = mFilePath

        ' パスが空の場合
        If (filePath.Length = 0) Then
            ' With no path given, the dialog opens in the last save folder and suggests a file
            ' name built from the title.
            filePath = String.Format("{0}\{1}", folderPath, CCommon.GetSafeFileName(mText))
        End If

        Using dlg As New SaveFileDialog
            With dlg
                .Filter = "htmlファイル|*.html|テキストファイル|*.txt"

                ' The filter preselects the last-used type. Any saved extension other than ".txt",
                ' including an empty one, picks HTML.
                Select Case LCase(mFormSettings.FileExt)
                    Case ".txt"
                        .FilterIndex = 2
                    Case Else
                        .FilterIndex = 1
                End Select

                .RestoreDirectory = True
                .InitialDirectory = System.IO.Path.GetDirectoryName(filePath)
                ' The extension is dropped so that the type chosen in the dialog's filter supplies
                ' it.
                .FileName = System.IO.Path.GetFileNameWithoutExtension(filePath)

                Select Case .ShowDialog(Me)
                    Case DialogResult.OK
                        filePath = .FileName

                        Try
                            Dim sb As New Text.StringBuilder

                            ' Wrapping depends on the extension of the chosen name, not on the
                            ' filter index. A name ending in ".htm" also gets the html, head and
                            ' body skeleton, while any other extension gets the raw preview text.
                            Select Case LCase(System.IO.Path.GetExtension(filePath))
                                Case ".html", ".htm"
                                    sb.AppendLine("<html>")
                                    sb.AppendLine("<head>")
                                    sb.AppendLine(String.Format("<title>{0}</title>", mText))
                                    sb.AppendLine("</head>")
                                    sb.AppendLine("<body>")
                                    sb.AppendLine()
                                    sb.Append(txtHtml.Text)
                                    sb.AppendLine()
                                    sb.AppendLine("</body>")
                                    sb.AppendLine("</html>")

                                Case Else
                                    sb.Append(txtHtml.Text)
                            End Select

                            ' Overwrites any existing file rather than appending, and writes it as
                            ' UTF-8.
                            Using sw As New System.IO.StreamWriter(filePath, False, System.Text.Encoding.UTF8)
                                sw.WriteLine(sb.ToString)
                            End Using

                            ' These settings are updated only after the write succeeds. A failed
                            ' write shows the error and leaves the form open with its settings
                            ' unchanged.
                            mFormSettings.FolderPath = System.IO.Path.GetDirectoryName(filePath)
                            mFormSettings.FileExt = System.IO.Path.GetExtension(filePath)
                            mFormSettings.SelectedIndex = cboSelect.SelectedIndex

                            Me.DialogResult = DialogResult.OK
                            Me.Close()

                        Catch ex As Exception
                            Dim msg As String

                            ' Produces the file path, a blank line, then the message. {0} is the
                            ' line break and {1} is the path.
                            msg = String.Format("{1}{0}{0}ファイルが保存できませんでした。", vbCrLf, filePath)
                            MessageBox.Show(msg, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                End Select

            End With
        End Using
    End Sub

    '-------------------------------------------------------------------------------
    ' キャンセルボタン押した
    '-------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles btnCancel.Click

        ' Closing without saving still reaches Form_FormClosed, so the window bounds are kept.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    ' 設定ボタンを押した
    '-------------------------------------------------------------------------------
    Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles btnSettings.Click

        Dim index As Integer
        index = cboSelect.SelectedIndex

        ' The selected template is edited in a separate dialog. On OK, the returned object
        ' replaces the list entry and the combo text, and the preview is rebuilt. On Cancel,
        ' nothing changes.
        Using frm As New frmOutputHtmlSettings(mList(index))
            Select Case frm.ShowDialog(Me)
                Case DialogResult.OK
                    Dim setting As COutputHtml
                    setting = frm.OutputHtml
                    mList(index) = setting
                    cboSelect.Items(index) = setting.Title

                    UpdateHtml()
            End Select
        End Using
    End Sub

    '-------------------------------------------------------------------------------
    '　クリップボードにコピーボタンを押した
    '-------------------------------------------------------------------------------
    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles btnCopy.Click

        With txtHtml
            ' Focusing and selecting the text only highlights it for the user. The clipboard
            ' receives the whole text either way.
            .Focus()
            .SelectAll()
            Clipboard.SetText(.Text)
        End With
    End Sub

    '-------------------------------------------------------------------------------
    ' HTMLを更新する
    '-------------------------------------------------------------------------------
    Private Sub UpdateHtml()

        Dim output As COutputHtml
        Dim index As Integer

        index = cboSelect.SelectedIndex
        ' Requires a selected item, since an index of -1 cannot be used to read the list.
        output = mList(index)

        txtHtml.Text = output.MakeHtml(mSimuData)

    End Sub

    '-------------------------------------------------------------------------------
    '　選択番号が変わった
    '-------------------------------------------------------------------------------
    Private Sub cboSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles cboSelect.SelectedIndexChanged

        UpdateHtml()
    End Sub

    '-------------------------------------------------------------------------------
    ' フォームの設定を反映
    '-------------------------------------------------------------------------------
    Private Sub LoadFormSetting()

        With mFormSettings
            ' A saved position is applied only when both coordinates are positive, so zero or
            ' unset values leave the default placement.
            If (.Left > 0 AndAlso .Top > 0) Then
                Me.Location = .Location
            End If

            If (.Width > 0 AndAlso .Heigt > 0) Then
                Me.Size = .Size
            End If
        End With
    End Sub

    '-------------------------------------------------------------------------------
    ' フォームの設定を保存
    '-------------------------------------------------------------------------------
    Private Sub SaveFormSetting()

        With mFormSettings
            ' Bounds are stored only in the normal window state, so minimized or maximized sizes
            ' never replace the last normal bounds. The selected index is stored in every state.
            Select Case Me.WindowState
                Case FormWindowState.Normal
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
            .SelectedIndex = cboSelect.SelectedIndex
        End With
    End Sub

End Class
