' Holds the program's shared state and startup and shutdown steps, and handles two application
' events. An unhandled exception is logged and written to an error file, and a second launch hands
' its existing file paths to the already-open MDI parent form. The shared App class keeps the
' configuration, form settings, current score bonus, random generator and MDI parent form. Start
' loads both XML files, optionally rotates backups, then creates the log, so AppendLog and
' WriteErrorFile do nothing before it runs. Load failures are shown in a message box, and save
' failures are logged rather than thrown.
Imports System.IO

Namespace My
Partial Friend Class MyApplication
    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' The log line is the exception source in double quotes followed by its message; both
        ' calls are skipped silently if Start has not yet created the log.
        App.AppendLog(String.Format("""{0}"" {1}", e.Exception.Source, e.Exception.Message))
        App.WriteErrorFile(e.Exception.ToString)
    End Sub
    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' A second launch that arrives before the main form has been assigned is ignored, and its
        ' arguments are lost.
        If App.MDIParentForm Is Nothing Then
            Exit Sub
        End If
        Dim arg As New List(Of String)
        Dim commandLine As String
        For Each commandLine In e.CommandLine
            ' Only arguments naming files that exist are forwarded; switches and missing paths are
            ' dropped, and nothing is opened if none remain.
            If My.Computer.FileSystem.FileExists(commandLine) Then
                arg.Add(commandLine)
            End If
        Next
        If 0 < arg.Count Then
            App.MDIParentForm.OpenPuyoSimuFile(arg.ToArray, True)
        End If
    End Sub
End Class
End Namespace
Public Class App
    Private Shared mAppLog As CAppLog
    Private Shared mConfig As New CConfig
    Private Shared mFormSettings As New CFormSettings
    Private Shared mScoreBonus As New CScoreBonus
    Private Shared mRandom As New Random
    ''' <summary>
    ''' Becomes True only through Save(True); nothing here resets it.
    ''' </summary>
    Private Shared mLastSaveCompleted As Boolean = False
    Private Shared mMDIParentForm As frmMDIParent
    Public Const ORDER_COUNT_MIN As Integer = 0
    Public Const ORDER_COUNT_MAX As Integer = 999
    Public Const VARIABLE_URL As String = "{url}"
    Public Const CONFIG_FILE_NAME As String = "PuyoSimu.xml"
    Public Const FORM_SETTINGS_FILE_NAME As String = "FormSettings.xml"
    Public Const LOG_FILE_NAME As String = "Log.txt"
    Public Const DATA_FOLDER_PATH As String = "data"
    Public Const OUTPUT_FOLDER_PATH As String = "output"
    Public Const BACKUP_FOLDER_PATH As String = "backup"
    Public Const ERROR_FOLDER_PATH As String = "error"
    Public Shared ReadOnly Property Title() As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property
    Public Shared ReadOnly Property ProductName() As String
        Get
            Return My.Application.Info.ProductName
        End Get
    End Property
    Public Shared ReadOnly Property Version() As String
        Get
            Dim v As System.Version = My.Application.Info.Version
            Return String.Format("{0}.{1}.{2}", v.Major, v.Minor, v.Revision)
        End Get
    End Property
    Public Shared ReadOnly Property Config() As CConfig
        Get
            Return mConfig
        End Get
    End Property
    Public Shared ReadOnly Property FormSettings() As CFormSettings
        Get
            Return mFormSettings
        End Get
    End Property
    Public Shared Property ScoreBonus() As CScoreBonus
        Get
            Return mScoreBonus
        End Get
        Set(ByVal sb As CScoreBonus)
            mScoreBonus = sb
        End Set
    End Property
    Public Shared ReadOnly Property Random() As System.Random
        Get
            Return mRandom
        End Get
    End Property
    Public Shared Property LastSaveCompleted() As Boolean
        Get
            Return mLastSaveCompleted
        End Get
        Set(ByVal completed As Boolean)
            mLastSaveCompleted = completed
        End Set
    End Property
    Public Shared Property MDIParentForm() As frmMDIParent
        Get
            Return mMDIParentForm
        End Get
        Set(ByVal form As frmMDIParent)
            mMDIParentForm = form
        End Set
    End Property
    Public Shared Sub Start()
        Load()
        ' Backups copy the files as they are on disk at startup, before this run can overwrite
        ' them.
        If mConfig.File.MakeBackup Then
            Backup(mConfig.File.BackupCount)
        End If
        mAppLog = New CAppLog(mConfig, GetLogFilePath)
        Dim count As Integer
        Dim no As Integer
        With mConfig.Score
            ' With no score bonus entries, the defaults are filled in and the saved selection is
            ' forced to index 2.
            If .ScoreBonusList.Count = 0 Then
                .SetDefault()
                mFormSettings.FormScore.SelectedIndex = 2
            End If
            count = .ScoreBonusList.Count
            no = mFormSettings.FormScore.SelectedIndex
            ' The saved index is clamped to the last entry; for example, index 5 with 3 entries
            ' selects entry 2.
            mScoreBonus = .ScoreBonusList.Item(Math.Min(no, .ScoreBonusList.Count - 1))
        End With
        mAppLog.Add(String.Format("{0}を起動しました", GetAppTitle()))
    End Sub
    Public Shared Sub [Stop]()
        mAppLog.Add(String.Format("{0}を終了しました", GetAppTitle()))
    End Sub
    Private Shared Function GetAppTitle() As String
        With My.Application.Info
            ' Title and version are joined with no separator, matching the Version format of
            ' major.minor.revision.
            Return String.Format("{0}{1}.{2}.{3}", .Title, .Version.Major, .Version.Minor, .Version.Revision)
        End With
    End Function
    Public Shared Sub AppendLog(ByVal message As String)
        If mAppLog Is Nothing = False Then
            mAppLog.Add(message)
        End If
    End Sub
    Public Shared Sub WriteErrorFile(ByVal text As String)
        If mAppLog Is Nothing = False Then
            mAppLog.WriteErrorFile(text)
        End If
    End Sub
    Public Shared Function GetConfigFilePath() As String
        ' All settings and log files live beside the executable, not in a per-user folder.
        Return String.Format("{0}\{1}", My.Application.Info.DirectoryPath, CONFIG_FILE_NAME)
    End Function
    Public Shared Function GetFormSettingsFilePath() As String
        Return String.Format("{0}\{1}", My.Application.Info.DirectoryPath, FORM_SETTINGS_FILE_NAME)
    End Function
    Public Shared Function GetLogFilePath() As String
        Return String.Format("{0}\{1}", My.Application.Info.DirectoryPath, LOG_FILE_NAME)
    End Function
    Public Shared Sub Load()
        LoadConfig()
        LoadFormSettings()
    End Sub
    Public Shared Sub LoadConfig()
        Dim filePath As String = GetConfigFilePath()
        With mConfig
            Try
                .LoadXmlFile(filePath)
            Catch e As Exception
                ' On failure the object keeps whatever state it had and startup continues.
                MessageBox.Show(e.Message, filePath + " 読込失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub
    Public Shared Sub LoadFormSettings()
        Dim filePath As String = GetFormSettingsFilePath()
        With mFormSettings
            Try
                .LoadXmlFile(filePath)
            Catch e As Exception
                MessageBox.Show(e.Message, filePath + " 読込失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Pass True only for the final save, so LastSaveCompleted records that it finished.
    ''' </summary>
    Public Shared Sub Save(ByVal lastSave As Boolean)
        SaveConfig()
        SaveFormSettings()
        If lastSave Then
            mLastSaveCompleted = True
        End If
    End Sub
    Public Shared Sub SaveConfig()
        Dim filePath As String = GetConfigFilePath()
        Try
            mConfig.SaveXmlFile(filePath)
        Catch e As System.Exception
            ' Logs the message, a space, then the quoted path, e.g. Access denied
            ' "C:\app\PuyoSimu.xml".
            mAppLog.Add(String.Format("{1} {0}{2}{0}", """", e.Message, filePath))
        End Try
    End Sub
    Public Shared Sub SaveFormSettings()
        Dim filePath As String = GetFormSettingsFilePath()
        Try
            mFormSettings.SaveXmlFile(filePath)
        Catch e As System.Exception
            mAppLog.Add(String.Format("{1} {0}{2}{0}", """", e.Message, filePath))
        End Try
    End Sub
    Private Shared Sub Backup(ByVal count As Integer)
        Dim destPath As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, BACKUP_FOLDER_PATH)
        If My.Computer.FileSystem.DirectoryExists(destPath) = False Then
            My.Computer.FileSystem.CreateDirectory(destPath)
        End If
        ' Pass 0 backs up the form settings file and pass 1 backs up the config file; a missing
        ' source file is skipped.
        For i As Integer = 0 To 1
            Dim srcPath As String
            Dim baseName As String
            Select Case i
                Case 1
                    srcPath = GetConfigFilePath()
                    baseName = CONFIG_FILE_NAME
                Case Else
                    srcPath = GetFormSettingsFilePath()
                    baseName = FORM_SETTINGS_FILE_NAME
            End Select
            If My.Computer.FileSystem.FileExists(srcPath) Then
                ' Rotation always starts at slot 1, so the newest backup is always .bak1; an empty
                ' result means rotation failed and the copy is skipped.
                Dim filePath = GetBackupFilePath(count, 1, destPath + "\" + baseName)
                If filePath.Length > 0 Then
                    File.Copy(srcPath, filePath)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Frees slot "no" and returns its path by shifting older backups up one slot recursively.
    ''' Example with count 3 and .bak1 and .bak2 present: slot 3 is free, so .bak2 moves to .bak3,
    ''' then .bak1 moves to .bak2, and .bak1 is returned.
    ''' </summary>
    Private Shared Function GetBackupFilePath(ByVal count As Integer, ByVal no As Integer, ByVal filePath As String) As String
        Try
            Dim destPath As String = String.Format("{0}.bak{1}", filePath, no)
            If My.Computer.FileSystem.FileExists(destPath) = False Then
                Return destPath
            End If
            ' At the last allowed slot the oldest backup is deleted instead of shifted; with count
            ' 1 or less, .bak1 is simply replaced.
            If no >= count Then
                File.Delete(destPath)
            Else
                Dim newPath = GetBackupFilePath(count, no + 1, filePath)
                If newPath.Length > 0 Then
                    File.Move(destPath, newPath)
                Else
                    Return ""
                End If
            End If
            Return destPath
        Catch e As Exception
            ' Any file error is reported here, and the empty string propagates back through every
            ' caller, so no move or copy happens above it.
            MessageBox.Show(e.Message, "バックアップエラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function
End Class
