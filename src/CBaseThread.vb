' Runs a subclass's Action method on a background thread and reports its lifecycle through events.
' Start creates a thread only when none is alive. ActionBackground wraps Action with started, log,
' error and stopped events. Stop merely sets the flag exposed by StopFlag, so the thread ends only
' when Action returns, throws or is aborted. Dispose aborts a live thread, and ActionBackground
' absorbs that as an ordinary shutdown.
Imports System.Threading
Imports System.Net.Sockets

Public MustInherit Class CBaseThread
    Implements IDisposable

    Class LogEventArgs
        Inherits System.EventArgs

        Private mMessage As String
        Sub New(ByVal message As String)
            mMessage = message
        End Sub
        Property Message() As String
            Get
                Return mMessage
            End Get
            Set(ByVal value As String)
                mMessage = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' ThreadStarted, ThreadStopped and ThreadLog fire on the worker thread. ThreadError fires
    ''' there too, except when Start itself fails, which raises it on the caller's thread.
    ''' </summary>
    Event ThreadStarted(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ThreadStopped(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ThreadLog(ByVal sender As Object, ByVal e As LogEventArgs)
    Event ThreadError(ByVal sender As Object, ByVal e As LogEventArgs)
    Private mThread As Thread = Nothing
    Private mStopFlag As Boolean = False

    ReadOnly Property IsRunning() As Boolean
        Get
            If mThread IsNot Nothing AndAlso mThread.IsAlive Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ReadOnly Property StopFlag() As Boolean
        Get
            Return mStopFlag
        End Get
    End Property

    Protected MustOverride ReadOnly Property ThreadName() As String
    Protected MustOverride Sub Action()

    Public Function Start() As Boolean
        Try
            ' Calling Start while the thread is alive returns True without a second thread; a
            ' finished thread is dropped and replaced, with StopFlag reset.
            If mThread IsNot Nothing Then
                If mThread.IsAlive Then
                    Return True
                Else
                    mThread = Nothing
                End If
            End If
            mStopFlag = False
            mThread = New Thread(New ThreadStart(AddressOf ActionBackground))
            ' A background thread does not keep the process alive once the foreground threads end.
            mThread.IsBackground = True
            mThread.Start()
            Return True
        Catch ex As Exception
            RaiseEvent ThreadError(Me, New LogEventArgs("スレッドの開始でエラーが発生しました。" & ex.Message))
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does not wait for or interrupt the thread; Action must check StopFlag itself.
    ''' </summary>
    Public Overridable Sub [Stop]()
        mStopFlag = True
    End Sub

    Private Sub ActionBackground()
        ' Read once so every message from this run uses the same name.
        Dim name As String = ThreadName
        RaiseEvent ThreadStarted(Me, New System.EventArgs)
        RaiseEvent ThreadLog(Me, New LogEventArgs(String.Format("{0}スレッドを開始しました。", name)))
        Try
            Action()
        Catch ex As ThreadAbortException
            RaiseEvent ThreadLog(Me, New LogEventArgs(String.Format("ThreadAbortExceptionにより{0}スレッドを終了します。", name)))
            ' ResetAbort stops the abort from being rethrown at the end of the Catch, so the
            ' Finally events complete and the thread exits normally.
            Thread.ResetAbort()
        Catch ex As SocketException
            ' A socket failure counts as an ordinary end: it is reported through ThreadLog, not
            ' ThreadError.
            RaiseEvent ThreadLog(Me, New LogEventArgs(String.Format("SocketExceptionにより{0}スレッドを終了します。", name)))
        Catch ex As Exception
            RaiseEvent ThreadError(Me, New LogEventArgs(String.Format("{0}スレッドでエラーが発生しました。{1}", name, ex.Message)))
        Finally
            ' Finally guarantees ThreadStopped after success or any caught error, and it comes
            ' before the closing log message.
            RaiseEvent ThreadStopped(Me, New System.EventArgs)
            RaiseEvent ThreadLog(Me, New LogEventArgs(String.Format("{0}スレッドを終了しました。", name)))
        End Try
    End Sub

    Private disposedValue As Boolean = False

    ''' <summary>
    ''' Clears mThread before aborting so IsRunning reports False straight away. The abort happens
    ''' at most once because of disposedValue.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If IsNothing(mThread) = False Then
                Dim work As Thread = mThread
                mThread = Nothing

                If work.IsAlive = True Then
                    work.Abort()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
