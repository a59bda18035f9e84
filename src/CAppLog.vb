' Keeps an in-memory, size-capped list of numbered, timestamped log entries and mirrors each new
' entry to a text file. Add(String) stamps a message with the next sequence number and the current
' time and passes it to Add(CLogData). That overload evicts the earliest-stamped entries until
' there is room, appends the entry, writes it through AppendLog and raises AppLogAdded. Clear and
' Remove raise their own events. The instance itself is the SyncLock object guarding the list and
' the file writes.
Imports System.IO
Imports System.Text

Public Class CAppLog
    Inherits List(Of CLogData)

    ''' <summary>
    ''' One log entry. DateTime is kept as the formatted text, and GetOldestLogData compares that
    ''' text directly.
    ''' </summary>
    Public Class CLogData
        Private mNo As Integer

        Property No() As Integer
            Get
                Return mNo
            End Get
            Set(ByVal value As Integer)
                mNo = value
            End Set
        End Property

        Private mDateTime As String = ""

        Property DateTime() As String
            Get
                Return mDateTime
            End Get
            Set(ByVal value As String)
                mDateTime = value
            End Set
        End Property

        Private mMessage As String = ""

        Property Message() As String
            Get
                Return mMessage
            End Get
            Set(ByVal value As String)
                mMessage = value
            End Set
        End Property

        Sub New(ByVal no As Integer, ByVal dateTime As String, ByVal message As String)
            mNo = no
            mDateTime = dateTime
            mMessage = message
        End Sub
    End Class

    Class AppLogEventArgs
        Inherits System.EventArgs

        Private mLogData As CLogData

        Sub New(ByVal logData As CLogData)
            mLogData = logData
        End Sub

        Property LogData() As CLogData
            Get
                Return mLogData
            End Get
            Set(ByVal value As CLogData)
                mLogData = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Handlers run on the thread that called Clear, Add or Remove.
    ''' </summary>
    Event AppLogCleared(ByVal sender As Object, ByVal e As System.EventArgs)
    Event AppLogAdded(ByVal sender As Object, ByVal e As AppLogEventArgs)
    Event AppLogRemoved(ByVal sender As Object, ByVal e As AppLogEventArgs)

    Private mConfig As CConfig
    Private mFilePath As String

    Property FilePath() As String
        Get
            Return mFilePath
        End Get
        Set(ByVal value As String)
            mFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' Upper bound enforced by Add(CLogData). With a value of 0 or less, every existing entry is
    ''' evicted, GetOldestLogData then returns Nothing, the loop exits and the list ends up holding
    ''' just the new entry.
    ''' </summary>
    Private mMaxCount As Integer = 100

    Property MaxCount() As Integer
        Get
            Return mMaxCount
        End Get
        Set(ByVal value As Integer)
            mMaxCount = value
        End Set
    End Property

    ''' <summary>
    ''' Incremented before use, so the first entry gets No 1. Clear does not reset it, so numbers
    ''' keep rising across clears.
    ''' </summary>
    Private mNo As Integer = 0

    Sub New(ByVal config As CConfig, ByVal filePath As String)
        mConfig = config
        mFilePath = filePath
    End Sub
    ''' <summary>
    ''' Shadows hides List.Clear only when called through a CAppLog reference; through a List(Of
    ''' CLogData) reference the base Clear runs and no event is raised.
    ''' </summary>
    Public Shadows Sub Clear()
        SyncLock Me
            MyBase.Clear()
        End SyncLock
        RaiseEvent AppLogCleared(Me, New System.EventArgs)
    End Sub
    Public Overloads Sub Add(ByVal message As String)
        SyncLock Me
            mNo += 1
            ' The zero-padded "yyyy/MM/dd HH:mm:ss" text sorts in time order when compared as
            ' strings, which the eviction order depends on.
            Dim dt As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
            Dim logData As New CLogData(mNo, dt, message)
            ' Runs the CLogData overload while still holding the lock. SyncLock is re-entrant on
            ' the same thread, so the nested locks in Remove and AppendLog do not block, and
            ' AppLogAdded fires under the lock.
            Me.Add(logData)
        End SyncLock
    End Sub
    Public Overloads Sub Add(ByVal logData As CLogData)
        Dim oldestLogData As CLogData
        ' Example: MaxCount 3 with 3 entries removes the oldest once, then the add brings the
        ' count back to 3.
        While Me.Count >= mMaxCount
            oldestLogData = GetOldestLogData()
            If oldestLogData Is Nothing Then Exit While
            ' Goes through the overloaded Remove, so each eviction raises AppLogRemoved.
            Me.Remove(oldestLogData)
        End While
        MyBase.Add(logData)
        AppendLog(logData)
        RaiseEvent AppLogAdded(Me, New AppLogEventArgs(logData))
    End Sub
    Public Overloads Function Remove(ByVal logData As CLogData) As Boolean
        Dim ret As Boolean
        SyncLock Me
            ret = MyBase.Remove(logData)
        End SyncLock
        If ret Then
            RaiseEvent AppLogRemoved(Me, New AppLogEventArgs(logData))
            Return True
        Else
            Return False
        End If
    End Function
    Public Function GetOldestLogData() As CLogData
        Dim retLogData As CLogData = Nothing
        SyncLock Me
            ' Linear scan. The strict ">" keeps the earliest-listed of entries stamped in the same
            ' second, and an empty list yields Nothing.
            For Each targetLogData As CLogData In Me
                If retLogData Is Nothing Then
                    retLogData = targetLogData
                ElseIf retLogData.DateTime > targetLogData.DateTime Then
                    retLogData = targetLogData
                End If
            Next
        End SyncLock
        Return retLogData
    End Function
    Private Sub AppendLog(ByVal logData As CLogData)
        ' When saving is off in the config or no path is set, the entry is still kept in memory;
        ' only the file write is skipped.
        If Not mConfig.File.SaveLogFile Then Exit Sub
        If mFilePath.Length = 0 Then Exit Sub
        Dim msg As String
        SyncLock Me
            Dim logFilePath As String = mFilePath
            Dim directroyPath As String = Path.GetDirectoryName(logFilePath)
            If directroyPath.Length > 0 AndAlso Not My.Computer.FileSystem.DirectoryExists(directroyPath) Then
                My.Computer.FileSystem.CreateDirectory(directroyPath)
            End If
            Try
                ' The file is reopened in append mode for each entry and gets one
                ' "datetime,message" line in UTF-8.
                Using sw As New StreamWriter(logFilePath, True, Encoding.UTF8)
                    msg = String.Format("{1}{0}{2}", ",", logData.DateTime, logData.Message)
                    sw.WriteLine(msg)
                End Using
            Catch ex As Exception
            End Try
        End SyncLock
    End Sub
    Public Sub WriteErrorFile(ByVal text As String)
        ' A relative folder, so it resolves against the current working directory.
        Dim folder As String = "error\"
        Dim name As String = "Error_" & Now.ToString("yyyyMMdd-HHmmss")
        Dim errorFilePath As String = folder & name & ".txt"
        Dim n As Integer = 0
        ' Names are unique only to the second, so a clash appends _1, _2 and so on, e.g.
        ' Error_yyyyMMdd-HHmmss_1.txt after Error_yyyyMMdd-HHmmss.txt.
        While My.Computer.FileSystem.FileExists(errorFilePath)
            n += 1
            errorFilePath = folder & name & "_" & n.ToString & ".txt"
        End While

        SyncLock Me
            ' Taken from the final path, which here gives the "error" folder to create if it is
            ' absent.
            folder = Path.GetDirectoryName(errorFilePath)
            If folder.Length > 0 AndAlso Not My.Computer.FileSystem.DirectoryExists(folder) Then
                My.Computer.FileSystem.CreateDirectory(folder)
            End If
            Try
                Using sw As New StreamWriter(errorFilePath, False, Encoding.UTF8)
                    sw.WriteLine(text)
                End Using
            Catch ex As Exception
            End Try
        End SyncLock
    End Sub
End Class
