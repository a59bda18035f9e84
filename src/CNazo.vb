''' <summary>
''' Holds one puzzle clear condition (a condition index, a colour index and a count) together with
''' the progress used to judge it, and turns both into display text. The caller fills the Count,
''' SameCount, SamePlace and Chain tallies and the field counts via SetFieldCount. For conditions 40
''' to 45 it first asks CheckSameComplete, and for 52 and 53 CheckConnectComplete; each latches a
''' flag that CheckComplete later reads. CheckComplete reports success only on the first call where
''' the condition holds, and ResetAll clears every tally and latch before a new attempt.
''' GetNazoTitle and GetNazoInfo render the condition and the current progress.
''' </summary>
Public Class CNazo

    ''' <summary>
    ''' Maps a condition index to its Japanese template, where the letter c stands for the colour
    ''' name and n for the count; GetNazoTitle substitutes both. Indices without a case, such as 1
    ''' or 20, give an empty string.
    ''' </summary>
    Public Shared Function GetConditionText(ByVal NazoIndex As Integer) As String
        Select Case NazoIndex
            Case 0
                Return "条件を選択してください"
            Case 2
                Return "cぷよ全て消す"
            Case 10
                Return "n色消す"
            Case 11
                Return "n色以上消す"
            Case 12
                Return "cぷよn個消す"
            Case 13
                Return "cぷよn個以上消す"
            Case 30
                Return "n連鎖する"
            Case 31
                Return "n連鎖以上する"
            Case 32
                Return "n連鎖＆cぷよ全て消す"
            Case 33
                Return "n連鎖以上＆cぷよ全て消す"
            Case 40
                Return "n色同時に消す"
            Case 41
                Return "n色以上同時に消す"
            Case 42
                Return "cぷよn個同時に消す"
            Case 43
                Return "cぷよn個以上同時に消す"
            Case 44
                Return "cぷよn箇所同時に消す"
            Case 45
                Return "cぷよn箇所以上同時に消す"
            Case 52
                Return "cぷよn連結で消す"
            Case 53
                Return "cぷよn連結以上で消す"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Colours 1 to 5 are single colours, 6 is the garbage puyo and 7 is the generic word for
    ''' colour. Index 0 and unknown indices give an empty string, so the c placeholder simply
    ''' disappears from the title.
    ''' </summary>
    Public Shared Function GetConditionColor(ByVal colorIndex As Integer) As String
        Select Case colorIndex
            Case 1
                Return "赤"
            Case 2
                Return "緑"
            Case 3
                Return "青"
            Case 4
                Return "黄"
            Case 5
                Return "紫"
            Case 6
                Return "おじゃま"
            Case 7
                Return "色"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' フィールドのセルの値（空き・壁）
    ''' </summary>
    Public Const CELLNONE As Integer = 0
    Public Const CELLFIXED As Integer = 7
    ''' <summary>
    ''' mField などの添字（ぷよ全て・色ぷよ全て）
    ''' </summary>
    Public Const [OBJECT] As Integer = 0
    ''' <summary>
    ''' Index 7 of mField is where SetFieldCount totals the coloured puyo 1 to 5, while index 0
    ''' totals every puyo including garbage.
    ''' </summary>
    Public Const COLOR_ERASED As Integer = 7

    Private mNazoIndex As Integer
    Private mNazoColor As Integer
    Private mNazoCount As Integer
    ''' <summary>
    ''' Latched by CheckSameComplete and read by CheckComplete for conditions 40 to 45; ResetSame
    ''' leaves it set, and only ResetAll clears it.
    ''' </summary>
    Private mSameCompleteFlag As Boolean
    ''' <summary>
    ''' Latched by CheckConnectComplete for conditions 52 and 53 and cleared only by ResetAll; no
    ''' property exposes it.
    ''' </summary>
    Private mConnectCompleteFlag As Boolean
    ''' <summary>
    ''' Set by CheckComplete the first time the condition holds, so that later calls return False.
    ''' </summary>
    Private mCompleteFlag As Boolean
    Private mLoseFlag As Boolean
    Private mErrorFlag As Boolean
    Private mCompleteOrderIndex As Integer
    Private mChain As Integer
    ''' <summary>
    ''' Puyo on the field by slot: 0 all puyo, 1 to 5 each colour, 6 garbage, 7 all coloured puyo.
    ''' Filled by SetFieldCount.
    ''' </summary>
    Private mField(7) As Integer
    ''' <summary>
    ''' Per-colour tallies written by the caller through Count, SameCount and SamePlace;
    ''' GetColorCount inspects only slots 1 to 5.
    ''' </summary>
    Private mCount(7) As Integer
    Private mSameCount(7) As Integer
    Private mSamePlace(7) As Integer
    ''' <summary>
    ''' Largest qualifying group size recorded by CheckConnectComplete and shown by GetNazoInfo.
    ''' </summary>
    Private mConnectCount As Integer

    Public Sub New()
        mNazoIndex = 0
        mNazoColor = 0
        mNazoCount = 0
    End Sub
    Public Property NazoIndex() As Integer
        Get
            Return mNazoIndex
        End Get
        Set(ByVal Value As Integer)
            mNazoIndex = Value
            ' Only indices of 64 or more fall back to 0; negative values are kept, and every check
            ' treats values below 1 as unset.
            If mNazoIndex >= 64 Then mNazoIndex = 0
        End Set
    End Property
    Public Property NazoColor() As Integer
        Get
            Return mNazoColor
        End Get
        Set(ByVal Value As Integer)
            mNazoColor = Value
            ' The getter already returns the new value here, so any colour of 8 or more resets to
            ' 0.
            If NazoColor >= 8 Then mNazoColor = 0
        End Set
    End Property
    Public Property NazoCount() As Integer
        Get
            Return mNazoCount
        End Get
        Set(ByVal Value As Integer)
            mNazoCount = Value
        End Set
    End Property
    Public Property SameCompleteFlag() As Boolean
        Get
            Return mSameCompleteFlag
        End Get
        Set(ByVal Value As Boolean)
            mSameCompleteFlag = Value
        End Set
    End Property
    Public Property CompleteFlag() As Boolean
        Get
            Return mCompleteFlag
        End Get
        Set(ByVal Value As Boolean)
            mCompleteFlag = Value
        End Set
    End Property
    Public Property LoseFlag() As Boolean
        Get
            Return mLoseFlag
        End Get
        Set(ByVal Value As Boolean)
            mLoseFlag = Value
        End Set
    End Property
    Public Property ErrorFlag() As Boolean
        Get
            Return mErrorFlag
        End Get
        Set(ByVal Value As Boolean)
            mErrorFlag = Value
        End Set
    End Property
    Public Property CompleteOrderIndex() As Integer
        Get
            Return mCompleteOrderIndex
        End Get
        Set(ByVal Value As Integer)
            mCompleteOrderIndex = Value
        End Set
    End Property
    Public Property Chain() As Integer
        Get
            Return mChain
        End Get
        Set(ByVal Value As Integer)
            mChain = Value
        End Set
    End Property
    ''' <summary>
    ''' Default indexer over mField, so nazo(7) reads the coloured-puyo total; indices outside 0 to
    ''' 7 throw.
    ''' </summary>
    Default Public Property Field(ByVal colorIndex As Integer) As Integer
        Get
            Return mField(colorIndex)
        End Get
        Set(ByVal Value As Integer)
            mField(colorIndex) = Value
        End Set
    End Property
    Public Property Count(ByVal colorIndex As Integer) As Integer
        Get
            Return mCount(colorIndex)
        End Get
        Set(ByVal Value As Integer)
            mCount(colorIndex) = Value
        End Set
    End Property
    Public Property SameCount(ByVal colorIndex As Integer) As Integer
        Get
            Return mSameCount(colorIndex)
        End Get
        Set(ByVal Value As Integer)
            mSameCount(colorIndex) = Value
        End Set
    End Property
    Public Property SamePlace(ByVal colorIndex As Integer) As Integer
        Get
            Return mSamePlace(colorIndex)
        End Get
        Set(ByVal Value As Integer)
            mSamePlace(colorIndex) = Value
        End Set
    End Property
    Public Sub Clear()
        mNazoIndex = 0
        mNazoColor = 0
        mNazoCount = 0
        ' Passing Nothing zeroes every mField slot without scanning a field.
        ResetAll(Nothing)
    End Sub
    ''' <summary>
    ''' Compares only the three condition settings; progress counters and flags are ignored.
    ''' </summary>
    Public Function Equal(ByVal Nazo As CNazo) As Boolean
        If mNazoIndex <> Nazo.NazoIndex Then Return False
        If mNazoColor <> Nazo.NazoColor Then Return False
        If mNazoCount <> Nazo.NazoCount Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Copies only the condition, so the new object starts with zeroed progress and cleared flags.
    ''' </summary>
    Public Function Copy() As CNazo
        Dim r As New CNazo
        With r
            .NazoIndex = mNazoIndex
            .NazoColor = mNazoColor
            .NazoCount = mNazoCount
        End With
        Return r
    End Function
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
        ' The field is recounted last, after the tallies are cleared; with Nothing the field
        ' counts are only zeroed.
        SetFieldCount(field)
    End Sub
    Public Sub ResetSame()
        Dim colorIndex As Integer
        For colorIndex = 0 To 7
            mSameCount(colorIndex) = 0
            mSamePlace(colorIndex) = 0
        Next
        ' Clears the simultaneous tallies and the connection size but keeps both completion
        ' latches.
        ResetConnect()
    End Sub
    Public Sub ResetConnect()
        mConnectCount = 0
    End Sub
    ''' <summary>
    ''' A lose or error state blocks completion whatever the tallies say.
    ''' </summary>
    Public Function CheckComplete() As Boolean
        If mLoseFlag Then Return False
        If mErrorFlag Then Return False

        Dim ret As Boolean = False
        If mNazoIndex < 1 Then GoTo CheckComplete_1
        Select Case mNazoIndex
            Case 2
                ' Condition 2 holds once the chosen colour is gone, for example colour 1 with
                ' mField(1) = 0. Colour 0 needs an empty field, because slot 0 counts every puyo.
                If mField(mNazoColor) <> 0 Then GoTo CheckComplete_1
                ret = True
            Case 10
                ' For tallies of red 3 and blue 4, GetColorCount gives 2, so condition 10 with
                ' count 2 is met.
                If GetColorCount(mCount) <> mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 11
                If GetColorCount(mCount) < mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 12
                If mCount(mNazoColor) <> mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 13
                If mCount(mNazoColor) < mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 30
                If mChain <> mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 31
                If mChain < mNazoCount Then GoTo CheckComplete_1
                ret = True
            Case 32
                If mChain <> mNazoCount Then GoTo CheckComplete_1
                If mField(mNazoColor) <> 0 Then GoTo CheckComplete_1
                ret = True
            Case 33
                If mChain < mNazoCount Then GoTo CheckComplete_1
                If mField(mNazoColor) <> 0 Then GoTo CheckComplete_1
                ret = True
            ' These conditions depend on CheckSameComplete having been called earlier to latch the
            ' flag.
            Case 40, 41, 42, 43, 44, 45
                If mSameCompleteFlag = False Then GoTo CheckComplete_1
                ret = True
            ' These conditions depend on CheckConnectComplete having latched its flag beforehand.
            Case 52, 53
                If mConnectCompleteFlag = True Then ret = True
            Case Else
                GoTo CheckComplete_1
        End Select
CheckComplete_1:
        ' The result is edge-triggered: True only on the call that first sets mCompleteFlag.
        If ret = True Then
            If mCompleteFlag = False Then
                mCompleteFlag = True
                CheckComplete = True
            Else
                CheckComplete = False
            End If
        Else
            CheckComplete = False
        End If
    End Function
    ''' <summary>
    ''' Tests the simultaneous-erase conditions against the current SameCount and SamePlace tallies.
    ''' Once the flag is latched it stays latched, so the function keeps returning True on later
    ''' steps until ResetAll.
    ''' </summary>
    Public Function CheckSameComplete() As Boolean
        Dim ret As Boolean = False
        Dim colorIndex As Integer = 0
        If mNazoIndex < 1 Then GoTo CheckSameComplete_1
        Select Case mNazoIndex
            Case 40
                If GetColorCount(mSameCount) <> mNazoCount Then GoTo CheckSameComplete_1
                ret = True
            Case 41
                If GetColorCount(mSameCount) < mNazoCount Then GoTo CheckSameComplete_1
                ret = True
            Case 42
                If mSameCount(mNazoColor) <> mNazoCount Then GoTo CheckSameComplete_1
                ret = True
            Case 43
                If mSameCount(mNazoColor) < mNazoCount Then GoTo CheckSameComplete_1
                ret = True
            Case 44
                If mSamePlace(mNazoColor) <> mNazoCount Then GoTo CheckSameComplete_1
                ret = True
            Case 45
                If mSamePlace(mNazoColor) >= mNazoCount Then ret = True
            Case Else
                GoTo CheckSameComplete_1
        End Select
CheckSameComplete_1:
        If ret = True Then mSameCompleteFlag = True
        Return mSameCompleteFlag
    End Function
    ''' <summary>
    ''' Called with the colour and size of one erased group. A condition colour of 0 or 7 accepts
    ''' groups of any colour.
    ''' </summary>
    Public Function CheckConnectComplete(ByVal color As Integer, ByVal count As Integer) As Boolean
        Dim ret As Boolean = False
        If mNazoIndex < 1 Then GoTo CheckConnectComplete_1
        Select Case mNazoColor
            Case 0, 7 'color is not specified
            Case Else
                If color <> mNazoColor Then GoTo CheckConnectComplete_1 'not in the color.
        End Select
        Select Case mNazoIndex
            Case 52
                ' An exact match completes at once. Otherwise mConnectCount keeps the largest size
                ' seen and stops changing once it equals the target: with a target of 4, groups of
                ' 5 and then 3 leave it at 5 and incomplete.
                If count = mNazoCount Then ret = True : mConnectCount = count : GoTo CheckConnectComplete_1
                If mConnectCount = mNazoCount OrElse mConnectCount >= count Then GoTo CheckConnectComplete_1
                mConnectCount = count
            Case 53
                ' Any group at or above the target completes the condition; mConnectCount still
                ' tracks the maximum for display.
                If count >= mNazoCount Then ret = True
                If mConnectCount < count Then
                    mConnectCount = count
                End If
            Case Else
                GoTo CheckConnectComplete_1
        End Select
CheckConnectComplete_1:
        If ret = True Then
            mConnectCompleteFlag = True
        End If
        Return mConnectCompleteFlag
    End Function
    ''' <summary>
    ''' Counts colours 1 to 5 whose tally is at least 1, so garbage and slot 0 never add to the
    ''' result; the array needs at least six entries.
    ''' </summary>
    Public Function GetColorCount(ByVal countList() As Integer) As Integer
        Dim result As Integer = 0
        Dim colorIndex As Integer
        For colorIndex = 1 To 5
            If countList(colorIndex) >= 1 Then result += 1
        Next
        Return result
    End Function
#Region "SetFieldCount"
    Public Sub SetFieldCount(ByVal field As CField)
        Dim colorIndex As Integer
        For colorIndex = 0 To 7
            mField(colorIndex) = 0
        Next
        ' The zeroing happens before the Nothing check, so a missing field reads as empty.
        If field Is Nothing Then Exit Sub
        With field
            Dim w As Integer = .Cols
            Dim h As Integer = .Rows
            Dim ix As Integer
            Dim iy As Integer
            Dim puyo As Integer
            ' Cells are read from 1 to Cols and 1 to Rows through the field's indexer.
            For iy = 1 To h
                For ix = 1 To w
                    puyo = field(ix, iy)
                    Select Case puyo
                        ' A coloured puyo counts in slot 0, its own slot and slot 7, while values
                        ' 6 and 9 count in slots 0 and 6; no other value is counted. For example,
                        ' two 1s and one 6 give slot 0 = 3, slot 1 = 2, slot 7 = 2 and slot 6 = 1.
                        Case 1, 2, 3, 4, 5
                            mField(0) += 1
                            mField(puyo) += 1
                            mField(7) += 1
                        Case 6, 9
                            mField(0) += 1
                            mField(6) += 1
                    End Select
                Next
            Next
        End With
    End Sub
#End Region
    Public Function GetNazoTitle() As String
        If mNazoIndex < 1 Then Return "クリア条件未設定"
        Dim Title As String = GetConditionText(mNazoIndex)
        Dim Color As String = GetConditionColor(mNazoColor)
        ' The colour is filled in first, then the count: condition 12 with colour 1 and count 4
        ' becomes 赤ぷよ4個消す, and べし is appended below.
        Title = Title.Replace("c", Color).Replace("n", mNazoCount.ToString)
        ' An unknown condition index produces empty text and gets a fallback message instead.
        If Title.Length = 0 Then Title = "クリア条件設定を見直す"
        Return Title & "べし"
    End Function
    Public Function GetNazoInfo() As String
        ' The final states take priority in this order over any progress text.
        If mCompleteFlag = True Then Return "クリア！"
        If mLoseFlag = True Then Return "ばたんきゅ～"
        If mErrorFlag = True Then Return "不可能な設置"
        Select Case mNazoIndex
            Case 2
                Return String.Format("残り {0}個", mField(mNazoColor))
            Case 10, 11
                Dim count As Integer = GetColorCount(mCount)
                If count > 0 Then
                    Return String.Format("現在 {0}色", count)
                End If
            Case 12, 13
                If mCount(mNazoColor) > 0 Then
                    Return String.Format("現在 {0}個", mCount(mNazoColor))
                End If
            Case 30, 31
                If mChain > 0 Then
                    Return String.Format("現在 {0}連鎖", mChain)
                End If
            ' Before any chain has happened, these conditions show how many puyo of the target
            ' colour remain.
            Case 32, 33
                If mChain > 0 Then
                    Return String.Format("現在 {0}連鎖", mChain)
                Else
                    Return String.Format("残り {0}個", mField(mNazoColor))
                End If
            Case 40, 41
                Dim count As Integer = GetColorCount(mSameCount)
                If count > 0 Then
                    Return String.Format("{0}色", count)
                End If
            Case 42, 43
                If mSameCount(mNazoColor) > 0 Then
                    Return String.Format("{0}個", mSameCount(mNazoColor))
                End If
            Case 44, 45
                If mSamePlace(mNazoColor) > 0 Then
                    Return String.Format("{0}個", mSamePlace(mNazoColor))
                End If
            Case 52, 53
                If mConnectCount > 0 Then
                    Return String.Format("{0}連結", mConnectCount)
                End If
        End Select
        ' Conditions with nothing counted yet, or without a case, show empty text.
        Return ""
    End Function
End Class
