' Holds one puzzle clear condition (a condition index, a color index and a target count) together
' with the running progress used to judge it. Callers load cell counts with ResetAll or
' SetFieldCount, fill the per-color tallies through the indexed properties, call CheckSameComplete
' and CheckConnectComplete as events happen so their latched flags get set, and then call
' CheckComplete, which reads those flags for the simultaneous and connection conditions.
' GetQuestTitle and GetQuestInfo turn the same state into display text, while Clear, Equal and
' Copy deal only with the condition triple.
Imports System.Drawing.Drawing2D

Public Class CQuest
    Private mQuestIndex As Integer
    Private mQuestColor As Integer
    Private mQuestCount As Integer
    Private mSameCompleteFlag As Boolean
    Private mConnectCompleteFlag As Boolean
    Private mCompleteFlag As Boolean
    Private mLoseFlag As Boolean
    Private mErrorFlag As Boolean
    Private mCompleteOrderIndex As Integer
    Private mChain As Integer
    ''' <summary>
    ''' Per-color cell counts from the last SetFieldCount: slot 0 totals every counted cell, slots 1
    ''' to 5 hold each color, slot 6 holds both cell values 6 and 9, and slot 7 holds only colors 1
    ''' to 5, so a color index of 0 or 7 acts as a wider group.
    ''' </summary>
    Private mField(7) As Integer
    ''' <summary>
    ''' Per-color tallies indexed 0 to 7; the class itself only zeroes these three arrays, and their
    ''' values come in through the Count, SameCount and SamePlace properties.
    ''' </summary>
    Private mCount(7) As Integer
    Private mSameCount(7) As Integer
    Private mSamePlace(7) As Integer
    ''' <summary>
    ''' Largest connection size seen so far for the quest color, kept for the progress text; for
    ''' condition 52 it stops rising once it equals the target.
    ''' </summary>
    Private mConnectCount As Integer

    ''' <summary>
    ''' Returns a template in which c is later replaced by the color name and n by the count; an
    ''' unknown index gives an empty string, which GetQuestTitle turns into a fallback message.
    ''' </summary>
    Public Shared Function GetConditionText(ByVal questIndex As Integer) As String
        Select Case questIndex
            Case 0 : Return "条件を選択してください"
            Case 2 : Return "cぷよ全て消す"
            Case 10 : Return "n色消す"
            Case 11 : Return "n色以上消す"
            Case 12 : Return "cぷよn個消す"
            Case 13 : Return "cぷよn個以上消す"
            Case 30 : Return "n連鎖する"
            Case 31 : Return "n連鎖以上する"
            Case 32 : Return "n連鎖＆cぷよ全て消す"
            Case 33 : Return "n連鎖以上＆cぷよ全て消す"
            Case 40 : Return "n色同時に消す"
            Case 41 : Return "n色以上同時に消す"
            Case 42 : Return "cぷよn個同時に消す"
            Case 43 : Return "cぷよn個以上同時に消す"
            Case 44 : Return "cぷよn箇所同時に消す"
            Case 45 : Return "cぷよn箇所以上同時に消す"
            Case 52 : Return "cぷよn連結で消す"
            Case 53 : Return "cぷよn連結以上で消す"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Index 0 and anything outside 1 to 7 give an empty string, so a c in the template simply
    ''' disappears.
    ''' </summary>
    Public Shared Function GetConditionColor(ByVal colorIndex As Integer) As String
        Select Case colorIndex
            Case 1 : Return "赤"
            Case 2 : Return "緑"
            Case 3 : Return "青"
            Case 4 : Return "黄"
            Case 5 : Return "紫"
            Case 6 : Return "おじゃま"
            Case 7 : Return "色"
        End Select
        Return ""
    End Function

    Public Sub New()
        mQuestIndex = 0
        mQuestColor = 0
        mQuestCount = 0
    End Sub

    Public Property QuestIndex() As Integer
        Get
            Return mQuestIndex
        End Get
        Set(ByVal value As Integer)
            mQuestIndex = value

            ' Indexes of 64 or more fall back to 0, which every check treats as no condition set.
            If mQuestIndex >= 64 Then
                mQuestIndex = 0
            End If
        End Set
    End Property

    Public Property QuestColor() As Integer
        Get
            Return mQuestColor
        End Get
        Set(ByVal value As Integer)
            mQuestColor = value

            ' Values of 8 or more would index past the 0 to 7 arrays, so they become 0.
            If QuestColor >= 8 Then
                mQuestColor = 0
            End If
        End Set
    End Property

    Public Property QuestCount() As Integer
        Get
            Return mQuestCount
        End Get
        Set(ByVal value As Integer)
            mQuestCount = value
        End Set
    End Property

    Public Property SameCompleteFlag() As Boolean
        Get
            Return mSameCompleteFlag
        End Get
        Set(ByVal value As Boolean)
            mSameCompleteFlag = value
        End Set
    End Property

    Public Property CompleteFlag() As Boolean
        Get
            Return mCompleteFlag
        End Get
        Set(ByVal value As Boolean)
            mCompleteFlag = value
        End Set
    End Property

    Public Property LoseFlag() As Boolean
        Get
            Return mLoseFlag
        End Get
        Set(ByVal value As Boolean)
            mLoseFlag = value
        End Set
    End Property

    Public Property ErrorFlag() As Boolean
        Get
            Return mErrorFlag
        End Get
        Set(ByVal value As Boolean)
            mErrorFlag = value
        End Set
    End Property

    Public Property CompleteOrderIndex() As Integer
        Get
            Return mCompleteOrderIndex
        End Get
        Set(ByVal value As Integer)
            mCompleteOrderIndex = value
        End Set
    End Property

    Public Property Chain() As Integer
        Get
            Return mChain
        End Get
        Set(ByVal value As Integer)
            mChain = value
        End Set
    End Property

    Default Public Property Field(ByVal colorIndex As Integer) As Integer
        Get
            Return mField(colorIndex)
        End Get
        Set(ByVal value As Integer)
            mField(colorIndex) = value
        End Set
    End Property

    Public Property Count(ByVal colorIndex As Integer) As Integer
        Get
            Return mCount(colorIndex)
        End Get
        Set(ByVal value As Integer)
            mCount(colorIndex) = value
        End Set
    End Property

    Public Property SameCount(ByVal colorIndex As Integer) As Integer
        Get
            Return mSameCount(colorIndex)
        End Get
        Set(ByVal value As Integer)
            mSameCount(colorIndex) = value
        End Set
    End Property

    Public Property SamePlace(ByVal colorIndex As Integer) As Integer
        Get
            Return mSamePlace(colorIndex)
        End Get
        Set(ByVal value As Integer)
            mSamePlace(colorIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' ResetAll with Nothing still zeroes the field counts, because SetFieldCount clears them
    ''' before it checks for a field.
    ''' </summary>
    Public Sub Clear()
        mQuestIndex = 0
        mQuestColor = 0
        mQuestCount = 0
        ResetAll(Nothing)
    End Sub

    ''' <summary>
    ''' Compares only the condition triple; progress counters and flags are ignored, so a finished
    ''' quest and a fresh one with the same condition are equal. The argument must not be Nothing.
    ''' </summary>
    Public Function Equal(ByVal quest As CQuest) As Boolean
        If mQuestIndex <> quest.QuestIndex Then
            Return False
        End If
        If mQuestColor <> quest.QuestColor Then
            Return False
        End If
        If mQuestCount <> quest.QuestCount Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The copy gets the same condition but fresh progress state, as only the three condition
    ''' fields are carried over; going through the setters also reapplies their range checks.
    ''' </summary>
    Public Function Copy() As CQuest
        Dim temp As CQuest = New CQuest()

        With temp
            .QuestIndex = mQuestIndex
            .QuestColor = mQuestColor
            .QuestCount = mQuestCount
        End With

        Return temp
    End Function

    ''' <summary>
    ''' Starts a new attempt by clearing every flag, counter and the connection size, then recounts
    ''' the field, which may be Nothing to leave all field counts at 0.
    ''' </summary>
    Public Sub ResetAll(ByVal field As CField)
        mSameCompleteFlag = False
        mConnectCompleteFlag = False
        mCompleteFlag = False
        mLoseFlag = False
        mErrorFlag = False
        mCompleteOrderIndex = 0
        mChain = 0

        Dim colorIndex As Integer
        For colorIndex = 0 To 7
            mCount(colorIndex) = 0
            mSameCount(colorIndex) = 0
            mSamePlace(colorIndex) = 0
        Next

        mConnectCount = 0
        SetFieldCount(field)
    End Sub

    ''' <summary>
    ''' Clears the simultaneous and connection tallies between steps but leaves mSameCompleteFlag
    ''' and mConnectCompleteFlag latched, so a condition already met stays met.
    ''' </summary>
    Public Sub ResetSame()
        Dim colorIndex As Integer
        For colorIndex = 0 To 7
            mSameCount(colorIndex) = 0
            mSamePlace(colorIndex) = 0
        Next
        ResetConnect()
    End Sub

    Public Sub ResetConnect()
        mConnectCount = 0
    End Sub

    ''' <summary>
    ''' Returns True only on the call where the condition is first found met; after that
    ''' mCompleteFlag is set and later calls return False even while the condition still holds. A
    ''' set lose or error flag blocks completion entirely.
    ''' </summary>
    Public Function CheckComplete() As Boolean
        If mLoseFlag = True Then
            Return False
        End If
        If mErrorFlag = True Then
            Return False
        End If

        Dim completeFlag As Boolean = False
        If mQuestIndex >= 1 Then
            Select Case mQuestIndex
                Case 2
                    ' With color 0 this means no counted cell is left at all; with 7 it means no
                    ' cell of colors 1 to 5 is left.
                    If mField(mQuestColor) = 0 Then
                        completeFlag = True
                    End If
                Case 10
                    ' Exact match: three colors with a nonzero count give 3, which fails a target
                    ' of 2 here but passes it under case 11.
                    If Me.GetColorCount(mCount) = mQuestCount Then
                        completeFlag = True
                    End If
                Case 11
                    If Me.GetColorCount(mCount) >= mQuestCount Then
                        completeFlag = True
                    End If
                Case 12
                    If mCount(mQuestColor) = mQuestCount Then
                        completeFlag = True
                    End If
                Case 13
                    If mCount(mQuestColor) >= mQuestCount Then
                        completeFlag = True
                    End If
                Case 30
                    If mChain = mQuestCount Then
                        completeFlag = True
                    End If
                Case 31
                    If mChain >= mQuestCount Then
                        completeFlag = True
                    End If
                Case 32
                    If mChain = mQuestCount AndAlso mField(mQuestColor) = 0 Then
                        completeFlag = True
                    End If
                Case 33
                    If mChain >= mQuestCount AndAlso mField(mQuestColor) = 0 Then
                        completeFlag = True
                    End If
                ' These cases depend on CheckSameComplete having latched mSameCompleteFlag
                ' earlier; this method does not evaluate the simultaneous tallies itself.
                Case 40, 41, 42, 43, 44, 45
                    If mSameCompleteFlag = True Then
                        completeFlag = True
                    End If
                ' Likewise, these cases read the flag latched by CheckConnectComplete.
                Case 52, 53
                    If mConnectCompleteFlag = True Then
                        completeFlag = True
                    End If
            End Select
        End If

        If completeFlag = True Then
            If mCompleteFlag = False Then
                mCompleteFlag = True
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Evaluates conditions 40 to 45 against the current SameCount and SamePlace tallies and
    ''' latches mSameCompleteFlag on success. The return value is the latched flag, so after one
    ''' success it stays True until ResetAll.
    ''' </summary>
    Public Function CheckSameComplete() As Boolean
        Dim completeFlag As Boolean = False
        Dim colorIndex As Integer = 0
        If mQuestIndex >= 1 Then
            Select Case mQuestIndex
                Case 40
                    If Me.GetColorCount(mSameCount) = mQuestCount Then
                        completeFlag = True
                    End If
                Case 41
                    If Me.GetColorCount(mSameCount) >= mQuestCount Then
                        completeFlag = True
                    End If
                Case 42
                    If mSameCount(mQuestColor) = mQuestCount Then
                        completeFlag = True
                    End If
                Case 43
                    If mSameCount(mQuestColor) >= mQuestCount Then
                        completeFlag = True
                    End If
                Case 44
                    ' Cases 44 and 45 read the SamePlace tally where 42 and 43 read SameCount;
                    ' both compare against the same mQuestCount.
                    If mSamePlace(mQuestColor) = mQuestCount Then
                        completeFlag = True
                    End If
                Case 45
                    If mSamePlace(mQuestColor) >= mQuestCount Then
                        completeFlag = True
                    End If
            End Select
        End If

        If completeFlag = True Then
            mSameCompleteFlag = True
        End If
        Return mSameCompleteFlag
    End Function

    ''' <summary>
    ''' Judges one connection of the given color and size for conditions 52 and 53, tracking the
    ''' largest size in mConnectCount and latching mConnectCompleteFlag on success; any other
    ''' condition index leaves everything unchanged.
    ''' </summary>
    Public Function CheckConnectComplete(ByVal color As Integer, ByVal count As Integer) As Boolean
        Dim completeFlag As Boolean = False
        If mQuestIndex >= 1 Then
            Select Case mQuestColor
                ' A quest color of 0 or 7 accepts any connection color and a matching color falls
                ' through too, while any other color returns the latched flag without recording
                ' the size.
                Case 0, 7
                Case color 'OK
                Case Else
                    Return mConnectCompleteFlag
            End Select

            Select Case mQuestIndex
                Case 52
                    ' Trace with target 4: sizes 3 then 5 leave mConnectCount at 5 without
                    ' completing. A size of 4 completes and pins mConnectCount at 4, and from then
                    ' on the second condition stops larger sizes from replacing it.
                    If count = mQuestCount Then
                        completeFlag = True
                        mConnectCount = count
                    ElseIf mConnectCount <> mQuestCount AndAlso count > mConnectCount Then
                        mConnectCount = count
                    End If
                Case 53
                    ' At-least condition: the running maximum is updated whether or not the target
                    ' was reached.
                    If count >= mQuestCount Then
                        completeFlag = True
                    End If
                    If mConnectCount < count Then
                        mConnectCount = count
                    End If
            End Select
        End If

        If completeFlag = True Then
            mConnectCompleteFlag = True
        End If
        Return mConnectCompleteFlag
    End Function

    ''' <summary>
    ''' Counts how many of colors 1 to 5 have a value of at least 1 in the given 8-slot array,
    ''' ignoring slots 0, 6 and 7. For example, values 3, 0, 4, 0, 1 in slots 1 to 5 give 3.
    ''' </summary>
    Public Function GetColorCount(ByVal countList() As Integer) As Integer
        Dim colorCount As Integer = 0
        Dim colorIndex As Integer
        For colorIndex = 1 To 5
            If countList(colorIndex) >= 1 Then
                colorCount += 1
            End If
        Next

        Return colorCount
    End Function

    ''' <summary>
    ''' Clears the counts first so an earlier field never leaks into the new totals; returning on
    ''' Nothing leaves them all at 0.
    ''' </summary>
    Public Sub SetFieldCount(ByVal field As CField)
        Dim colorIndex As Integer
        For colorIndex = 0 To 7
            mField(colorIndex) = 0
        Next

        If field Is Nothing Then
            Return
        End If

        Dim maxCols As Integer = field.Cols
        Dim maxRows As Integer = field.Rows

        ' Rows and columns are read 1-based up to Rows and Cols, and values other than 1 to 6 and
        ' 9 are not counted anywhere.
        For r As Integer = 1 To maxRows
            For c As Integer = 1 To maxCols
                Dim currentPuyo As Integer = field(c, r)
                Select Case currentPuyo
                    Case 1, 2, 3, 4, 5
                        mField(0) += 1
                        mField(currentPuyo) += 1
                        mField(7) += 1
                    Case 6
                        mField(0) += 1
                        mField(6) += 1
                    ' Value 9 is counted exactly like 6, in slots 0 and 6, but not in slot 7.
                    Case 9
                        mField(0) += 1
                        mField(6) += 1
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the title by filling the template for the condition index; for example, condition 30
    ''' with count 3 turns its n into 3. An index with an empty template gets a fallback text, and
    ''' an index below 1 returns the unset message without the suffix.
    ''' </summary>
    Public Function GetQuestTitle() As String
        If mQuestIndex >= 1 Then
            Dim title As String = GetConditionText(mQuestIndex)
            Dim color As String = GetConditionColor(mQuestColor)
            title = title.Replace("c", color).Replace("n", mQuestCount.ToString)
            If title.Length = 0 Then
                title = "クリア条件設定を見直す"
            End If
            Return title & "べし"
        End If
        Return "クリア条件未設定"
    End Function

    ''' <summary>
    ''' Status text with the priority complete, then lose, then error; otherwise it is a progress
    ''' figure for the condition group, or an empty string while that figure is still 0 or the index
    ''' has no case.
    ''' </summary>
    Public Function GetQuestInfo() As String
        If mCompleteFlag = True Then
            Return "クリア！"
        End If

        If mLoseFlag = True Then
            Return "ばたんきゅ～"
        End If

        If mErrorFlag = True Then
            Return "不可能な設置"
        End If

        Select Case mQuestIndex
            Case 2
                Return String.Format("残り {0}個", mField(mQuestColor))
            Case 10, 11
                Dim count As Integer = Me.GetColorCount(mCount)
                If count > 0 Then
                    Return String.Format("現在 {0}色", count)
                End If
            Case 12, 13
                If mCount(mQuestColor) > 0 Then
                    Return String.Format("現在 {0}個", mCount(mQuestColor))
                End If
            Case 30, 31
                If mChain > 0 Then
                    Return String.Format("現在 {0}連鎖", mChain)
                End If
            ' For the chain-and-clear conditions the chain count is shown once a chain has
            ' happened, and otherwise the remaining cells of the quest color.
            Case 32, 33
                If mChain > 0 Then
                    Return String.Format("現在 {0}連鎖", mChain)
                End If
                Return String.Format("残り {0}個", mField(mQuestColor))
            Case 40, 41
                Dim count As Integer = Me.GetColorCount(mSameCount)
                If count > 0 Then
                    Return String.Format("{0}色", count)
                End If
            Case 42, 43
                If mSameCount(mQuestColor) > 0 Then
                    Return String.Format("{0}個", mSameCount(mQuestColor))
                End If
            Case 44, 45
                If mSamePlace(mQuestColor) > 0 Then
                    Return String.Format("{0}個", mSamePlace(mQuestColor))
                End If
            Case 52, 53
                If mConnectCount > 0 Then
                    Return String.Format("{0}連結", mConnectCount)
                End If
        End Select
        Return ""
    End Function
End Class
