''' <summary>
''' A dialog that edits a CScoreBonus handed in by the caller, backed by the application's stored
''' settings for this form. On load it restores the window bounds and fills the controls from the
''' object. OK copies the control values back into that same object and closes with OK. Cancel
''' closes without writing anything. Read fills only the controls from a file, and Write saves the
''' current control values to a file. Both buttons remember the folder and extension they last used,
''' and closing stores the window bounds.
''' </summary>
Public Class frmScoreBonusSettings

#Region " Members Variables "
    ''' <summary>
    ''' Holds the window bounds and the last folder and extension, shared by the load, save and
    ''' file-dialog steps.
    ''' </summary>
    Private mFormSettings As CFormSettings.CFormFile
    Private mScoreBonus As CScoreBonus
#End Region

#Region " Public Properties "
    Public ReadOnly Property ScoreBonus() As CScoreBonus
        Get
            Return Me.mScoreBonus
        End Get
    End Property
#End Region

#Region " Constructor & Destructor "
    Public Sub New(ByVal scoreBonus As CScoreBonus)
        MyBase.New()

        'この呼び出しは、デザイナで必要です。
        InitializeComponent()

        '初期化を InitializeComponent() 呼び出しの後で追加します。
        'フォーム設定
        Me.mFormSettings = App.FormSettings.FormScoreSettings
        ' Nothing is written into this object until OK, so Cancel leaves it as it was passed in.
        Me.mScoreBonus = scoreBonus
    End Sub
#End Region

#Region " Form Control Events "
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadFormSetting()

        DataView(Me.mScoreBonus)
    End Sub

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        SaveFormSetting()
    End Sub

#End Region

#Region " Event Procedures "
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' DataSave returns True on every path shown, so each click on OK writes the values and
        ' closes the dialog.
        If (DataSave(Me.mScoreBonus)) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click
        '開く
        Dim folderPath As String = Me.mFormSettings.FolderPath
        Using dlg As New OpenSettingsFileDialog(Me.Text, folderPath, ".dat")
            With dlg
                If (.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    Dim filePath As String = .FileName

                    Try
                        'ファイル読み込み
                        Dim settings As New CScoreBonus
                        settings.LoadFile(filePath)

                        '画面に表示
                        DataView(settings)

                        '最後に開いたファイル情報を保持
                        Me.mFormSettings.FolderPath = System.IO.Path.GetDirectoryName(filePath)
                        Me.mFormSettings.FileExt = System.IO.Path.GetExtension(filePath)
                    Catch ex As Exception
                        ' The message is the path, two CrLf line breaks, then the text. For
                        ' "C:\a.dat" that gives "C:\a.dat", a blank line, then the message.
                        Dim errMsg As String = String.Format("{1}{0}{0}" & _
                            "ファイルを読み込めませんでした。", _
                            ControlChars.CrLf, _
                            filePath)
                        MessageBox.Show(errMsg, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim folderPath As String '初期フォルダー
        Dim fileName As String '初期ファイル名
        Dim filePath As String '初期パス

        '初期フォルダー、初期ファイル名決定
        folderPath = Me.mFormSettings.FolderPath
        ' Dots become underscores, so a title such as "Rule 1.5" becomes "Rule 1_5". An empty
        ' title falls back to the form caption.
        fileName = Me.txtTitle.Text.Replace(".", "_")
        If (fileName.Length = 0) Then fileName = Me.Text
        filePath = String.Format("{0}\{1}", folderPath, CCommon.GetSafeFileName(fileName))

        '保存
        Using dlg As New SaveSettingsFileDialog(Me.Text, filePath, Me.mFormSettings.FileExt)
            With dlg
                If (.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    filePath = .FileName

                    Try
                        ' A separate object is filled from the controls, so saving to a file
                        ' leaves the caller's ScoreBonus unchanged.
                        Dim settings As New CScoreBonus
                        'データ設定
                        DataSave(settings)
                        'ファイル書き込み
                        settings.SaveFile(filePath)

                        '最後に開いたファイル情報を保持
                        Me.mFormSettings.FolderPath = System.IO.Path.GetDirectoryName(filePath)
                        Me.mFormSettings.FileExt = System.IO.Path.GetExtension(filePath)
                    Catch ex As Exception
                        Dim errMsg As String = String.Format("{1}{0}{0}" & _
                            "ファイルを書き込めませんでした。", _
                            ControlChars.CrLf, _
                            filePath)
                        MessageBox.Show(errMsg, "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End With
        End Using
    End Sub

    ''' <summary>
    ''' Copies each value to its control. The numeric values go through ChangeNumericValue, so a
    ''' stored value outside a control's range is shown clamped.
    ''' </summary>
    Private Function DataView(ByVal settings As CScoreBonus) As Boolean
        With settings
            Me.txtTitle.Text = .Title
            ChangeNumericValue(Me.numPuyoScore, .PuyoScore)
            ChangeNumericValue(Me.numOjyamaScore, .OjyamaScore)
            ChangeNumericValue(Me.numKataScore, .KataScore)
            ChangeNumericValue(Me.numIppatuScore, .IppatuScore)
            ChangeNumericValue(Me.numIppatuBonus, .IppatuBonus)
            Me.txtBonusA.Text = .BonusA.DataText
            Me.txtBonusB.Text = .BonusB.DataText
            Me.txtBonusC.Text = .BonusC.DataText
            Me.txtBonusD.Text = .BonusD.DataText
            ChangeNumericValue(Me.numRate, .Rate)
            Me.txtYokoku.Text = .Yokoku.DataText
        End With

        Return True
    End Function

    Private Function DataSave(ByVal settings As CScoreBonus) As Boolean
        With settings
            .Title = Me.txtTitle.Text
            .PuyoScore = CInt(Me.numPuyoScore.Value)
            .OjyamaScore = CInt(Me.numOjyamaScore.Value)
            .KataScore = CInt(Me.numKataScore.Value)
            .IppatuScore = CInt(Me.numIppatuScore.Value)
            .IppatuBonus = CInt(Me.numIppatuBonus.Value)
            .BonusA.DataText = Me.txtBonusA.Text
            .BonusB.DataText = Me.txtBonusB.Text
            .BonusC.DataText = Me.txtBonusC.Text
            .BonusD.DataText = Me.txtBonusD.Text
            ' CInt rounds the Decimal value to the nearest integer, with halves going to the even
            ' number.
            .Rate = CInt(Me.numRate.Value)
            .Yokoku.DataText = Me.txtYokoku.Text
        End With

        Return True
    End Function

    Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
        ' Setting a NumericUpDown outside its Minimum to Maximum range raises an exception, so the
        ' value is clamped first. For example, with a range of 0 to 100, a value of 150 is shown
        ' as 100 and -5 as 0.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(value)))
    End Sub
#End Region

#Region " フォーム設定を復元 "
    Private Sub LoadFormSetting()
        ' The location is applied only when both Left and Top are above zero, so a window saved at
        ' the very screen edge, or never saved, keeps its default position.
        With Me.mFormSettings
            'Size/位置
            If (.Left > 0) AndAlso (.Top > 0) Then
                '前回起動時の位置を設定
                Me.Location = .Location
            End If
            ' The size is restored only when both dimensions are positive.
            If (.Width > 0) AndAlso (.Heigt > 0) Then
                '前回起動時の大きさを設定
                Me.Size = .Size
            End If
        End With
    End Sub
#End Region

#Region " フォーム設定を保存 "
    Private Sub SaveFormSetting()
        With Me.mFormSettings
            ' Bounds are kept only in the Normal state, so closing while minimized or maximized
            ' leaves the previously stored location and size in place.
            Select Case (Me.WindowState)
                Case FormWindowState.Normal
                    '現在のフォームの位置/大きさを保持
                    .Location = Me.Location
                    .Size = Me.Size
            End Select
        End With
    End Sub
#End Region

End Class
