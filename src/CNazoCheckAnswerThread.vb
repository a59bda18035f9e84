' Searches, on a thread built on CBaseThread, for placements of a puzzle's pairs that complete it.
' Action replays the copied simulation and decides whether to collect every answer or stop at the
' first. It then sizes the progress count and calls CheckAnswer, which recurses one order step per
' level and tries 22 placements per step in shuffled order. Each placement is replayed from the
' first step, and any order that completes the puzzle is sent out as a copy through
' AnswerOrderFound. All recursion levels share mProgressStatus, mProgressValue and mPutDirection,
' and StopFlag from the base class is checked after each placement so the search can end early.
Imports System.Threading

Partial Friend Class CNazoCheckAnswerThread
    Inherits CBaseThread

#Region " プロパティ "

    ''' <summary>
    ''' Overrides the base class's ThreadName with a fixed label for this answer search.
    ''' </summary>
    Protected Overloads Overrides ReadOnly Property ThreadName() As String
        Get
            Return "なぞぷよ解答探索スレッド"
        End Get
    End Property

#End Region

#Region " イベント "

    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " 解答発見イベント "

    '****************************************************************************************************
    ''' <summary>解答発見時に発生する</summary>
    '****************************************************************************************************
    Public Event AnswerOrderFound(ByVal sender As Object, ByVal e As AnswerOrderEventArgs)

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " 解答発見イベント "

    '****************************************************************************************************
    ''' <summary>解答発見で終了した時に発生する</summary>
    '****************************************************************************************************
    Public Event AnswerFound(ByVal sender As Object, ByVal e As EventArgs)

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " 解答未発見イベント "

    '****************************************************************************************************
    ''' <summary>解答未発見で終了した時に発生する</summary>
    '****************************************************************************************************
    Public Event AnswerNotFound(ByVal sender As Object, ByVal e As EventArgs)

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////

#End Region

#Region " フィールド "

    ''' <summary>
    ''' Copy taken in the constructor; the search writes Col and Direction into this copy's order
    ''' steps and replays it.
    ''' </summary>
    Private mSimuData As CSimuData
    ''' <summary>
    ''' Only order steps 0 through this index add to the progress value and to the progress maximum.
    ''' </summary>
    Private mProgressMaxOrderIndex As Integer = 5
    ''' <summary>
    ''' Set from GetProgressMax in Action; mProgressValue counts placements finished at steps up to
    ''' mProgressMaxOrderIndex.
    ''' </summary>
    Private mProgressMax As Integer
    Private mProgressValue As Integer
    ''' <summary>
    ''' One entry per order step: -1 for a step that is never searched, otherwise the index of the
    ''' last placement finished at that step, or 0 while the step is idle.
    ''' </summary>
    Private mProgressStatus() As Integer
    ''' <summary>
    ''' Maps a put value Mod 4 to the Direction value written to a step; Action fills it before the
    ''' search starts.
    ''' </summary>
    Private mPutDirection(3) As Integer

#End Region

#Region " 初期化 "

    '****************************************************************************************************
    ''' <summary>クラスの初期化を行う</summary>
    '****************************************************************************************************
    Public Sub New(ByVal simuData As CSimuData)
        MyBase.New()
        ' The search works on its own copy, not on the object passed in.
        Me.mSimuData = simuData.Copy()
    End Sub

#End Region

#Region " 解答チェック処理 "

    '****************************************************************************************************
    ''' <summary>解答チェック処理を行う</summary>
    '****************************************************************************************************
    Protected Overloads Overrides Sub Action()
        ' Moves to the first and then the last step so that Nazo reports on the whole order as
        ' given, before its placements are cleared below.
        mSimuData.MoveFirst()
        mSimuData.MoveLast()
        Dim flag As Boolean

        ' If the given placements already complete the puzzle, the search collects every answer;
        ' otherwise it stops at the first one.
        Dim checkAll As Boolean = mSimuData.Nazo.CompleteFlag

        ' Clears all placements so every searched step starts unplaced.
        mSimuData.Order.ClearOperation()
        ' A put value p from 1 to 22 gives direction mPutDirection(p Mod 4) and column p \ 4 + 1;
        ' e.g. p = 6 gives 6 Mod 4 = 2, so direction 2, in column 2.
        mPutDirection(0) = 3
        mPutDirection(1) = 0
        mPutDirection(2) = 2
        mPutDirection(3) = 1

        Dim cntOrder As Integer = mSimuData.Order.Count
        ' The status array must be built before GetProgressMax, which counts its non-negative
        ' entries.
        InitProgressStatus(mSimuData.Order)
        mProgressMax = GetProgressMax(mSimuData.Order, mProgressMaxOrderIndex)
        mProgressValue = 0

        '----- スタート！ -----
        RaiseEvent CheckStart(Me, New EventArgs())

        ' The recursion from step 0 does the whole search and returns True if any answer was
        ' found.
        flag = CheckAnswer(0, checkAll)


        ' The found or not-found result is reported only when the search was not stopped.
        If (Not StopFlag) Then
            If (flag) Then
                RaiseEvent AnswerFound(Me, New EventArgs())
            Else
                RaiseEvent AnswerNotFound(Me, New EventArgs())
            End If
        End If

        ' CheckComplete fires in every case, followed by exactly one of Completed or Stopped.
        RaiseEvent CheckComplete(Me, New EventArgs())
        If (Not StopFlag) Then
            RaiseEvent Completed(Me, New EventArgs())
        Else
            RaiseEvent Stopped(Me, New EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' Tries each placement for the step at orderIndex, recursing into the next step after each
    ''' placement that neither completes, loses nor errors, and returns True if an answer was found
    ''' in this subtree. In first-answer mode a True from deeper returns at once and leaves this
    ''' step's Col and Direction set. Otherwise the step is cleared after its loop, so the parent's
    ''' next placement meets unplaced later steps.
    ''' </summary>
    Private Function CheckAnswer(ByVal orderIndex As Integer, ByVal checkAll As Boolean) As Boolean
        ' Running past the last step without completing the puzzle means no answer on this path;
        ' an empty order ends here at once.
        If (orderIndex >= mSimuData.Order.Count) Then Return False

        ' Sleeps 1 ms on every call, giving up the time slice throughout the long search.
        Thread.Sleep(1)

        Dim flag As Boolean = False

        Dim order As COrder = mSimuData.Order
        Dim orderData As COrderData = order(orderIndex)
        Select Case orderData.Puyo1
            Case 1, 2, 3, 4, 5
                Dim put(), cnt As Integer
                ' Index 0 of the shuffled array stays 0 and the loop starts at 1, so 22 placements
                ' are tried.
                put = GetPut22(True)
                Me.mProgressStatus(orderIndex) = 0
                cnt = put.Length
                For index As Integer = 1 To (cnt - 1)
                    With orderData
                        ' Put values 1 to 22 give columns 1 to 6; e.g. put 22 gives column 22 \ 4
                        ' + 1 = 6 and direction mPutDirection(2).
                        .Col = put(index) \ 4 + 1
                        .Direction = mPutDirection(put(index) Mod 4)
                    End With

                    SyncLock mSimuData
                        ' Replays the order from the first step, so the Nazo flags reflect every
                        ' placement set so far on this path.
                        mSimuData.MoveFirst()
                        mSimuData.Move(orderIndex + 1)
                    End SyncLock

                    If (mSimuData.Nazo.CompleteFlag) Then
                        flag = True
                        ' The order is copied because the search keeps rewriting its steps after
                        ' the event has been raised.
                        RaiseEvent AnswerOrderFound(Me, New AnswerOrderEventArgs(order.Copy()))
                        ' In first-answer mode the search ends with this one answer.
                        If (Not checkAll) Then Exit For
                    ElseIf (Not mSimuData.Nazo.LoseFlag) Then
                        ' Deeper steps are searched only when this placement neither lost nor hit
                        ' an error.
                        If (Not mSimuData.Nazo.ErrorFlag) Then
                            If (CheckAnswer(orderIndex + 1, checkAll)) Then
                                flag = True
                                If (Not checkAll) Then Return True
                            End If
                        End If
                    End If

                    ' A stop request ends this loop, and the checks here and below let each
                    ' recursion level unwind without trying more placements.
                    If (StopFlag) Then Exit For
                    Me.mProgressStatus(orderIndex) = index
                    ' Only shallow steps feed progress; a placement at step 2, for example, adds 1
                    ' only after its whole subtree has been searched.
                    If (orderIndex <= mProgressMaxOrderIndex) Then
                        mProgressValue += 1
                        RaiseEvent ProgressValueChanged(Me, New ProgressEventArgs(Me.mProgressValue, Me.mProgressMax))
                    End If
                    If (StopFlag) Then Exit For
                Next
                ' Resets the status and the step's placement before returning to the parent.
                Me.mProgressStatus(orderIndex) = 0
                orderData.ClearOperation()

            ' Steps whose Puyo1 is not 1 to 5 are not searched: no placement is set and the next
            ' step is tried directly.
            Case Else
                If (CheckAnswer(orderIndex + 1, checkAll)) Then
                    flag = True
                    If (Not checkAll) Then Return True
                End If
        End Select

        Return flag
    End Function

    ''' <summary>
    ''' Sizes mProgressStatus to the order length: 0 for steps with Puyo1 1 to 5, which will be
    ''' searched, and -1 for all others. An empty order gives an empty array.
    ''' </summary>
    Private Sub InitProgressStatus(ByVal order As COrder)
        Dim col As Integer
        col = order.Count
        ReDim Me.mProgressStatus(col - 1)

        For i As Integer = 0 To (col - 1)
            Select Case order(i).Puyo1
                Case 1, 2, 3, 4, 5
                    Me.mProgressStatus(i) = 0
                Case Else
                    Me.mProgressStatus(i) = -1
            End Select
        Next
    End Sub

    '/// <summary>１番目に設置する列を取得する</summary>
    '///////////////////////////////////////////////////////////////////////////////////////////////
    Private Function GetPut22(ByVal random As Boolean) As Integer()
        ' Index 0 holds 0 and is never swapped, because the swap positions run from 1 to 22.
        Dim put As Integer() = New Integer(22) {}
        For i As Integer = 1 To 22
            put(i) = i
        Next

        If (random) Then
            Dim n As Integer, t As Integer
            For i As Integer = 1 To 22
                ' Random.Next excludes its upper bound, so n is 1 to 22.
                n = App.Random.Next(1, 23)
                t = put(i)
                put(i) = put(n)
                put(n) = t
            Next
        End If

        Return put
    End Function

    ''' <summary>
    ''' Counts the searched steps s among indices 0 to min(maxOrderIndex, length - 1). It returns 1
    ''' for s = 0, 23 for s = 1 and 23 * 22^(s - 1) otherwise; e.g. s = 3 gives 23 * 484 = 11132.
    ''' The order parameter is not read.
    ''' </summary>
    Private Function GetProgressMax(ByVal order As COrder, ByVal maxOrderIndex As Integer) As Integer
        Dim progressSize As Integer = 0
        Dim lng As Integer
        ' With an empty status array lng is -1, the loop does not run and the result is 1.
        lng = Math.Min(maxOrderIndex, mProgressStatus.Count - 1)
        For i As Integer = lng To 0 Step -1
            If (Me.mProgressStatus(i) >= 0) Then
                progressSize += 1
            End If
        Next

        Select Case progressSize
            Case 0 : Return 1
            Case 1 : Return 23
            Case Else : Return 23 * CInt(Math.Pow(22, progressSize - 1))
        End Select
    End Function

#End Region

#Region " イベント定義 "

    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " チェック開始イベント "

    ''' <summary>
    ''' CheckStart fires once in Action, before the search begins.
    ''' </summary>
    Public Delegate Sub CheckStartEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CheckStart As CheckStartEventHandler

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " チェック完了イベント "

    ''' <summary>
    ''' CheckComplete fires after the search, whether it ran to the end or was stopped.
    ''' </summary>
    Public Delegate Sub CheckCompleteEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CheckComplete As CheckCompleteEventHandler

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " 終了イベント "

    '****************************************************************************************************
    ''' <summary>探索が完了した時に発生する</summary>
    '****************************************************************************************************
    Public Event Completed(ByVal sender As Object, ByVal e As EventArgs)

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " 中断イベント "

    '****************************************************************************************************
    ''' <summary>探索が中断された時に発生する</summary>
    '****************************************************************************************************
    Public Event Stopped(ByVal sender As Object, ByVal e As EventArgs)

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#Region " ProgressValueChanged変更イベント "

    ''' <summary>
    ''' Raised from the search thread with the running placement count and the maximum from
    ''' GetProgressMax.
    ''' </summary>
    Public Delegate Sub ProgressValueChangedEventHandler(ByVal sender As Object, ByVal e As ProgressEventArgs)
    Public Event ProgressValueChanged As ProgressValueChangedEventHandler

#End Region
    '////////////////////////////////////////////////////////////////////////////////////////////////////
#End Region

#Region " データクラス定義 "

    ''' <summary>
    ''' Carries the copy of the order taken when its placements completed the puzzle.
    ''' </summary>
    Public Class AnswerOrderEventArgs : Inherits EventArgs

#Region " プロパティ "

        Public Property Order() As COrder

#End Region

#Region " 初期化 "

        Public Sub New(ByVal order As COrder)
            MyBase.New()
            Me.Order = order
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Value is the number of placements counted so far and Maximum the total from GetProgressMax.
    ''' </summary>
    Public Class ProgressEventArgs : Inherits EventArgs

#Region " プロパティ "

        Public Property Value() As Integer
        Public Property Maximum() As Integer

#End Region

#Region " 初期化 "

        Public Sub New(ByVal value As Integer, ByVal maximum As Integer)
            MyBase.New()
            Me.Value = value
            Me.Maximum = maximum
        End Sub

#End Region

    End Class

#End Region

End Class
