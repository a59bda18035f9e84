''' <summary>
''' Packs one step of a puzzle order into four integers whose meaning depends on the first slot.
''' Values 1 to 5 make a piece placement, read as Puyo1, Puyo2, Col and Direction. A 6 makes a
''' garbage drop whose per-column counts are BaseCount plus one bit per column of AddValue, and an 8
''' makes a wait whose length is in slot 1. The alias properties share these slots, so writing one
''' view overwrites another, and Equal and Copy work on the raw slots whatever the kind.
''' </summary>
Public Class COrderData

    Dim mItems(3) As Integer

    Public Property Puyo1() As Integer
        Get
            Return mItems(0)
        End Get
        Set(ByVal value As Integer)
            mItems(0) = value
        End Set
    End Property

    Public Property Puyo2() As Integer
        Get
            Return mItems(1)
        End Get
        Set(ByVal value As Integer)
            mItems(1) = value
        End Set
    End Property

    Public Property Col() As Integer
        Get
            Return mItems(2)
        End Get
        Set(ByVal value As Integer)
            mItems(2) = value
        End Set
    End Property

    Public Property Direction() As Integer
        Get
            Return mItems(3)
        End Get
        Set(ByVal value As Integer)
            mItems(3) = value
        End Set
    End Property
    Public Property EndFlag() As Integer
        Get
            ' Returns Direction only for a colour placement whose column lies outside 1 to 6,
            ' otherwise 0; the setter marks that state by writing column 7.
            If Me.mItems(0) < 1 OrElse 5 < Me.mItems(0) Then Return 0
            If Me.mItems(2) < 1 OrElse 6 < Me.mItems(2) Then Return Me.mItems(3)
            Return 0
        End Get
        Set(ByVal value As Integer)
            mItems(2) = 7
            mItems(3) = value
        End Set
    End Property

    Public Property BaseCount() As Integer
        Get
            Return mItems(1)
        End Get
        Set(ByVal value As Integer)
            mItems(1) = value
        End Set
    End Property

    Public Property AddValue() As Integer
        Get
            Return mItems(2)
        End Get
        Set(ByVal value As Integer)
            mItems(2) = value
        End Set
    End Property

    Public Property WaitCount() As Integer
        Get
            Select Case mItems(0)
                Case 8
                    Return mItems(1)
                Case Else
                    Return 0
            End Select
        End Get
        Set(ByVal value As Integer)
            ' Setting a wait also rewrites slot 0 to 8, which turns the step into a wait.
            mItems(0) = 8
            mItems(1) = value
        End Set
    End Property

    Public ReadOnly Property JyamaCount() As Integer
        Get
            Dim result As Integer = 0
            Dim c As Integer
            ' The sum also includes indices 0 and 7, which JyamaCounts leaves at 0.
            For Each c In JyamaCounts()
                result += c
            Next
            Return result
        End Get
    End Property

    Public ReadOnly Property JyamaCounts() As Integer()
        Get
            ' Indices 1 to 6 are the columns; 0 and 7 stay 0.
            Dim value(7) As Integer
            Dim baseCountValue As Integer = BaseCount
            Dim addValueBits As Integer = AddValue

            ' Each pass takes AddValue modulo a halving power of two and divides by the next, so
            ' column 1 reads bit 5 (32) and column 6 reads bit 0. BaseCount 2 with AddValue 40
            ' gives 3,2,3,2,2,2, and only the low six bits matter.
            Dim colorCalcValue As Integer = 64
            Dim colorPureValue As Integer
            Dim colorFlag As Integer
            For colorFlag = 1 To 6
                colorPureValue = addValueBits Mod colorCalcValue
                colorCalcValue \= 2
                colorPureValue \= colorCalcValue
                value(colorFlag) = baseCountValue + colorPureValue
            Next

            Return value
        End Get
    End Property

    Public Property JyamaCountsText() As String
        Get
            Dim counts() As Integer = JyamaCounts
            Dim text As New System.Text.StringBuilder
            Dim colorFlag As Integer
            For colorFlag = 1 To 6
                ' Each column count is appended as digits, so the example above reads 323222.
                text.Append(counts(colorFlag).ToString)
            Next
            Return text.ToString
        End Get
        Set(ByVal value As String)
            SetJyamaCountsText(value)
        End Set
    End Property

    ReadOnly Property IsBlank() As Boolean
        Get
            Return Puyo1 = 0
        End Get
    End Property

    ReadOnly Property IsPuyo() As Boolean
        Get
            If Puyo1 < 1 Then Return False
            If Puyo1 > 5 Then Return False
            Return True
        End Get
    End Property

    ReadOnly Property IsOjyama() As Boolean
        Get
            Return Puyo1 = 6
        End Get
    End Property

    ReadOnly Property IsWait() As Boolean
        Get
            Return Puyo1 = 8
        End Get
    End Property

    ReadOnly Property IsClearOperation() As Boolean
        Get
            ' A colour piece placed in column 1 to 6 is an operation; anything else, including
            ' column 7 from ClearOperation, counts as cleared.
            If IsPuyo Then
                Select Case Me.Col
                    Case 1, 2, 3, 4, 5, 6
                        Return False
                End Select
            End If
            Return True
        End Get
    End Property

    Public Sub Clear()
        Dim i As Integer
        For i = 0 To mItems.Length - 1
            mItems(i) = 0
        Next
    End Sub

    Public Sub ClearOperation()
        ' Only colour placements are reset; garbage and wait steps keep their data.
        Select Case Me.Puyo1
            Case 1, 2, 3, 4, 5
                mItems(2) = 7
                mItems(3) = 0
        End Select
    End Sub

    Public Function Equal(ByVal orderData As COrderData) As Boolean
        If Puyo1 <> orderData.Puyo1 Then Return False
        If Puyo2 <> orderData.Puyo2 Then Return False
        If Col <> orderData.Col Then Return False
        If Direction <> orderData.Direction Then Return False
        Return True
    End Function

    Public Function Copy() As COrderData
        Dim result As New COrderData
        With result
            .Puyo1 = mItems(0)
            .Puyo2 = mItems(1)
            .Col = mItems(2)
            .Direction = mItems(3)
        End With
        Return result
    End Function

    Private Sub SetJyamaCountsText(ByVal jyamaCountsText As String)
        Dim values(5) As Integer
        ' Reads at most six characters, one digit each via Val; missing columns stay 0.
        Dim valueLength As Integer = Math.Min(values.Length, jyamaCountsText.Length)
        Dim i As Integer
        For i = 0 To valueLength - 1
            values(i) = CInt(Val(jyamaCountsText.Substring(i, 1)))
        Next

        ' beforeValue is the running base, and each column can only be the base or one above it.
        Dim beforeValue As Integer = 0
        Dim currentValue As Integer

        Dim getAddValue As Integer = 0
        For i = 0 To 5
            currentValue = values(i)
            Dim colorBeforeValue As Integer = beforeValue
            Dim colorBaseCount As Integer = 0
            ' A column one above the base gets bit 1. A lower column drops the base to its value,
            ' and a column two or more above raises the base to one below it.
            If currentValue = beforeValue Then colorBaseCount = 0
            If currentValue = beforeValue + 1 Then colorBaseCount = 1
            If currentValue < beforeValue Then
                colorBaseCount = 0
                beforeValue = currentValue
            End If
            If currentValue > beforeValue + 1 Then
                colorBaseCount = 1
                beforeValue = currentValue - 1
            End If
            ' A digit above 5 sets the base to 4, and colorBeforeValue 99 then gives every other
            ' column bit 1.
            If currentValue > 5 Then
                colorBaseCount = 1
                beforeValue = 4
                colorBeforeValue = 99
            End If

            Dim tmpAddValue As Integer = getAddValue
            getAddValue = 0
            Dim colorCalcValue As Integer = 64
            Dim colorPureValue As Integer
            Dim j As Integer
            ' Rebuilds all six bits: this column takes its new bit, and each other column gets 1
            ' if the base fell, 0 if it rose, or keeps its old bit. Tracing 323222 yields base 2
            ' and AddValue 40, matching the JyamaCounts example.
            For j = 0 To 5
                colorPureValue = tmpAddValue Mod colorCalcValue
                colorCalcValue \= 2
                colorPureValue \= colorCalcValue
                If i = j Then
                    getAddValue += colorCalcValue * colorBaseCount
                ElseIf beforeValue < colorBeforeValue Then
                    getAddValue += colorCalcValue * 1
                ElseIf beforeValue > colorBeforeValue Then
                    getAddValue += colorCalcValue * 0
                Else
                    getAddValue += colorCalcValue * colorPureValue
                End If
            Next
        Next

        With Me
            ' Writing the counts also turns the step into a garbage drop.
            .Puyo1 = 6
            .BaseCount = beforeValue
            .AddValue = getAddValue
        End With
    End Sub

End Class
