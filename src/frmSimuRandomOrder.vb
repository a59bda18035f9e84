''' <summary>
''' A dialog for editing the random-order settings held in App.Config.Simu.RandomOrder, which on OK
''' uses them to build the COrder passed to the constructor. Load copies the config into the
''' controls through DataView, and OK copies the controls back through DataSave before calling
''' MakeOrder on mOrder. Read and Write move the same fields between the controls and a settings
''' file through a fresh CRandomOrder, leaving the config alone. Window bounds, the last folder and
''' the last extension live in mFormSettings; they are restored on Load and stored on FormClosed.
''' </summary>
Public Class frmSimuRandomOrder
  Private mFormSettings As CFormSettings.CFormFile
  Private mOrder As PuyoSet.COrder
  ''' <summary>プレビューのOrder</summary>
  Public ReadOnly Property Order() As PuyoSet.COrder
    Get
      Return mOrder
    End Get
  End Property

  Sub New(ByVal order As PuyoSet.COrder)
    InitializeComponent()
    mFormSettings = App.FormSettings.FormSimuRandomOrder
    ' MakeOrder is later called with this field, and the Order property returns it, so the caller
    ' reads the result from here after OK.
    mOrder = order
  End Sub

  Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LoadFormSetting()
    DataView(App.Config.Simu.RandomOrder)
  End Sub

  Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    SaveFormSetting()
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    ' DataSave returns True unconditionally, so OK always writes the controls into the config,
    ' builds the order and closes.
    If DataSave(App.Config.Simu.RandomOrder) = True Then
      ' The order is built after the config has been updated, so it reflects the values on screen
      ' at the moment OK was pressed.
      App.Config.Simu.RandomOrder.MakeOrder(mOrder)
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    End If
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
    Dim dir As String = mFormSettings.FolderPath
    ' ファイルダイアログ
    Using oFileDialog As New OpenSettingsFileDialog(Me.Text & "設定", dir, ".dat")
      Dim result As DialogResult = oFileDialog.ShowDialog(Me)
      If result = Windows.Forms.DialogResult.OK Then
        Dim path As String = oFileDialog.FileName
        Try
          ' The file is loaded into a new object rather than the config, so reading a file only
          ' changes the controls; the config changes only when OK is pressed.
          Dim randomOrder As New CRandomOrder
          randomOrder.LoadFile(path)
          DataView(randomOrder)
          ' Folder and extension are remembered only after a successful load, because an exception
          ' skips these lines.
          mFormSettings.FolderPath = IO.Path.GetDirectoryName(path)
          mFormSettings.FileExt = IO.Path.GetExtension(path)
        Catch ex As Exception
          Dim message As String = String.Format("{1}{0}{0}ファイルを読み込めませんでした。", vbCrLf, path)
          MessageBox.Show(message, "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
      End If
    End Using
  End Sub

  Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
    Dim dir As String = mFormSettings.FolderPath
    ' Dots are replaced so the title cannot introduce its own extension. An empty title falls back
    ' to the form caption plus 設定.
    Dim title As String = Me.txtTitle.Text.Replace(".", "_")
    If title.Length = 0 Then
      title = Me.Text & "設定"
    End If
    Dim path As String = String.Format("{0}\{1}", dir, CCommon.GetSafeFileName(title))
    ' ファイルダイアログ
    Using oFileDialog As New SaveSettingsFileDialog(title, path, mFormSettings.FileExt)
      Dim result As DialogResult = oFileDialog.ShowDialog(Me)
      If result = Windows.Forms.DialogResult.OK Then
        path = oFileDialog.FileName
        Try
          Dim randomOrder As New CRandomOrder
          ' Fills a fresh object from the controls, so saving to a file never alters the config.
          DataSave(randomOrder)
          randomOrder.SaveFile(path)
          mFormSettings.FolderPath = IO.Path.GetDirectoryName(path)
          mFormSettings.FileExt = IO.Path.GetExtension(path)
        Catch ex As Exception
          Dim message As String = String.Format("{1}{0}{0}ファイルを書き込めませんでした。", vbCrLf, path)
          MessageBox.Show(message, "書込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
      End If
    End Using
  End Sub

  ''' <summary>
  ''' データ表示
  ''' </summary>
  Private Function DataView(ByVal randomOrder As CRandomOrder) As Boolean
    ' Maximums are raised before any values are set, so ChangeNumericValue clamps these two
    ' against 999 rather than the designer limit.
    ChangeNumericMax(Me.numMakeCount, 999)
    ChangeNumericMax(Me.numLimitCount, 999)
    With randomOrder
      Me.txtTitle.Text = .Title
      Me.chkRed.Checked = .UseRed
      Me.chkGreen.Checked = .UseGreen
      Me.chkBlue.Checked = .UseBlue
      Me.chkYellow.Checked = .UseYellow
      Me.chkPurple.Checked = .UsePurple
      ChangeNumericValue(Me.numUseColor, .UseColor)
      ChangeNumericValue(Me.numMakeCount, .MakeCount)
      ChangeNumericValue(Me.numCorrectCount, .CorrectCount)
      ChangeNumericValue(Me.numLimitColor, .LimitColor)
      ChangeNumericValue(Me.numLimitCount, .LimitCount)
    End With
    Return True
  End Function

  ''' <summary>
  ''' データ保存
  ''' </summary>
  Private Function DataSave(ByVal randomOrder As CRandomOrder) As Boolean
    With randomOrder
      .Title = Me.txtTitle.Text
      .UseRed = Me.chkRed.Checked
      .UseGreen = Me.chkGreen.Checked
      .UseBlue = Me.chkBlue.Checked
      .UseYellow = Me.chkYellow.Checked
      .UsePurple = Me.chkPurple.Checked
      .UseColor = CInt(Me.numUseColor.Value)
      .MakeCount = CInt(Me.numMakeCount.Value)
      .CorrectCount = CInt(Me.numCorrectCount.Value)
      .LimitColor = CInt(Me.numLimitColor.Value)
      .LimitCount = CInt(Me.numLimitCount.Value)
    End With
    Return True
  End Function

  Private Sub ChangeNumericMax(ByVal num As NumericUpDown, ByVal max As Integer)
    num.Maximum = CDec(max)
  End Sub

  Private Sub ChangeNumericValue(ByVal num As NumericUpDown, ByVal value As Integer)
    ' Clamps the value into the control's range. For example, with Minimum 1 and Maximum 999, a
    ' value of 1200 becomes 999, which avoids the exception NumericUpDown throws for out-of-range
    ' values.
    num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(value)))
  End Sub

  ''' <summary>
  ''' 設定の読み込み
  ''' </summary>
  Private Sub LoadFormSetting()
    With mFormSettings
      ' Bounds are restored only when both stored values are positive, so zero or negative values
      ' leave the designer position. This also means a window saved at Left 0 is not restored.
      If 0 < .Left AndAlso 0 < .Top Then Me.Location = .Location
      If 0 < .Width AndAlso 0 < .Heigt Then Me.Size = .Size
    End With
  End Sub

  ''' <summary>
  ''' 設定の書き込み
  ''' </summary>
  Private Sub SaveFormSetting()
    With mFormSettings
      ' Bounds are stored only in the Normal state, so closing while minimized or maximized keeps
      ' the previously saved bounds.
      Select Case Me.WindowState
        Case FormWindowState.Normal
          .Location = Me.Location
          .Size = Me.Size
      End Select
    End With
  End Sub

End Class
