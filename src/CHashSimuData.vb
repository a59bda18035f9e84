''' <summary>
''' Builds a CSimuData whose random choices all come from successive Next calls on one CHash made
''' from the input text. CreateSimuData shuffles the values 1 to 5 and picks how many of them the
''' field and the order may use. It builds a list of falling puyo, sometimes overwrites entries with
''' values 6 to 9, drops them into the start field and settles it. It then empties rows 0 to 2 of
''' columns 2 to 4, saves that board as the new start field, fills the order and rewinds. Because
''' every helper shares the hash, adding, removing or reordering a Next call can change every draw
''' after it.
''' </summary>
Public Class CHashSimuData


    Public Shared Function CreateSimuData(ByVal text As String) As CSimuData
        Dim simuData As New CSimuData()
        Dim hash As New CHash(text)

        Dim usePuyoList As List(Of Integer) = GetUsePuyoList(hash)
        Dim useColorCount As Integer = GetUseColorCount(hash, 4)
        ' Defaults to the field's count, so the order can use a different number of colors only
        ' when this draw returns 0 to 2 and the forced count differs.
        Dim orderColorCount As Integer = GetUseColorCount(hash, useColorCount)

        Dim fallPuyoList As List(Of Integer) = GetFallPuyoList(hash, usePuyoList, useColorCount)

        ' ChangeFallPuyoList draws further values only when a branch is taken, so each outcome
        ' shifts all later draws.
        If (hash.Next(30) = 0) Then
            'ジュゲム
            ChangeFallPuyoList(hash, fallPuyoList, 7, 1)
        End If

        If (hash.Next(30) = 0) Then
            'カエル
            ChangeFallPuyoList(hash, fallPuyoList, 8, 1)
        End If

        If (hash.Next(30) = 0) Then
            'タイマー
            ChangeFallPuyoList(hash, fallPuyoList, 9, 3)
        End If

        If (hash.Next(7) = 0) Then
            'イベントジャマ
            ChangeFallPuyoList(hash, fallPuyoList, 6, 3)
        End If


        If (hash.Next(30) = 0) Then
            'クリアジャマぷよ
            ChangeFallPuyoList(hash, fallPuyoList, 6, 3)
        End If

        SetField(hash, simuData.StartField, fallPuyoList)

        ' Replays from StartField to the final state so the clearing below works on the settled
        ' board. Copying Field back into StartField afterwards makes that cleared board the start.
        simuData.MoveFirst()
        simuData.MoveLast()  '最終状態まで進める

        With simuData.Field
            For col As Integer = 2 To 4
                For row As Integer = 0 To 2
                    .Items(col, row) = 0
                Next row
            Next col
        End With

        simuData.StartField = simuData.Field.Copy


        SetOrder(hash, simuData.Order, usePuyoList, orderColorCount)
        simuData.MoveFirst()  '先頭の状態に戻す


        Return simuData
    End Function

    ''' <summary>
    ''' Draws without replacement, so the result is a permutation of 1 to 5; e.g. draws 2, 0, 2, 1,
    ''' 0 give 3, 1, 5, 4, 2.
    ''' </summary>
    Private Shared Function GetUsePuyoList(ByVal hash As CHash) As List(Of Integer)
        Dim useList As New List(Of Integer)
        useList.Add(1)
        useList.Add(2)
        useList.Add(3)
        useList.Add(4)
        useList.Add(5)

        Dim newlist As New List(Of Integer)
        While (1 <= useList.Count)
            Dim index As Integer = hash.Next(useList.Count)
            newlist.Add(useList(index))
            useList.RemoveAt(index)
        End While

        Return newlist
    End Function

    Private Shared Function GetUseColorCount(ByVal hash As CHash, ByVal defaultColorCount As Integer) As Integer
        Select Case hash.Next(30)
            Case 0 : Return 3
            Case 1 : Return 4
            Case 2 : Return 5
            Case Else : Return defaultColorCount
        End Select
    End Function

    ''' <summary>
    ''' The count is the sum of two Next(0, 7) draws plus up to three rare bonuses; e.g. 3 and 4
    ''' give 7, and a first bonus of Next(13) = 5 makes 12. Entries come from the first
    ''' useColorCount slots of usePuyoList, so with 3, 1, 5, 4, 2 and three colors only 3, 1 and 5
    ''' appear.
    ''' </summary>
    Private Shared Function GetFallPuyoList(ByVal hash As CHash, ByVal usePuyoList As List(Of Integer), ByVal useColorCount As Integer) As List(Of Integer)
        Dim newlist As New List(Of Integer)

        Dim count As Integer = hash.Next(0, 7) + hash.Next(0, 7)
        If (hash.Next(7) = 0) Then 'AP60%UP
            count += hash.Next(13)
        End If
        If (hash.Next(30) = 0) Then 'AP167%UP
            count += hash.Next(25)
        End If
        If (hash.Next(100) = 0) Then 'AP245%UP
            count += hash.Next(61)
        End If


        For i As Integer = 0 To count - 1
            newlist.Add(usePuyoList(hash.Next(useColorCount)))
        Next

        Return newlist
    End Function

    ''' <summary>
    ''' An empty list returns before any draw. Otherwise Next(maxCount) + 1 entries are overwritten
    ''' at drawn positions, and in 1 of 30 cases maxCount is widened to the whole list. A position
    ''' can repeat, so fewer distinct entries may change.
    ''' </summary>
    Private Shared Sub ChangeFallPuyoList(ByVal hash As CHash, ByVal fallPuyoList As List(Of Integer), ByVal puyo As Integer, ByVal maxCount As Integer)
        If (fallPuyoList.Count = 0) Then
            Exit Sub
        End If

        If (hash.Next(30) = 0) Then
            maxCount = fallPuyoList.Count
        End If

        Dim anoten As Integer = hash.Next(maxCount) + 1

        For i2 As Integer = 0 To anoten - 1
            fallPuyoList(hash.Next(fallPuyoList.Count)) = puyo
        Next i2
    End Sub

    ''' <summary>
    ''' Each entry, in list order, is dropped through CField.ActionFallPuyo into a column from
    ''' Next(1, 7).
    ''' </summary>
    Private Shared Sub SetField(ByVal hash As CHash, ByVal field As CField, ByVal fallPuyoList As List(Of Integer))
        For Each puyo As Integer In fallPuyoList
            Dim col As Integer = hash.Next(1, 6 + 1)

            field.ActionFallPuyo(puyo, col)
        Next
    End Sub

    ''' <summary>
    ''' Makes 14 pairs, or Next(10, 17) pairs in 1 of 4 cases, with colors from the first
    ''' useColorCount entries of usePuyoList. It then gives three 1-in-50 chances to turn a row into
    ''' a value-6 row that keeps its drawn Puyo2.
    ''' </summary>
    Private Shared Sub SetOrder(ByVal hash As CHash, ByVal order As COrder, ByVal usePuyoList As List(Of Integer), ByVal useColorCount As Integer)
        Dim count As Integer
        Select Case hash.Next(4)
            Case 0 : count = hash.Next(10, 17)
            Case Else : count = 14
        End Select

        For rowIndex As Integer = 0 To count - 1
            Dim o As New COrderData()

            With o
                .Puyo1 = usePuyoList(hash.Next(useColorCount))
                .Puyo2 = usePuyoList(hash.Next(useColorCount))
            End With

            order.Add(o)
        Next rowIndex


        Dim jyamaList As New List(Of Integer)
        For i As Integer = 0 To 2
            If (hash.Next(50) = 0) Then
                ' Row 0 is never picked. A row within one of an earlier pick is discarded without
                ' a retry; e.g. after 5, a draw of 4, 5 or 6 is dropped.
                Dim row As Integer = hash.Next(1, order.Count - 1)

                For Each before As Integer In jyamaList
                    If (before - 1 <= row) AndAlso (row <= before + 1) Then
                        row = -1
                    End If
                Next

                If (0 < row) Then
                    Dim o As COrderData = order.Item(row)
                    With o
                        .Puyo1 = 6
                        ' BaseCount is 0 in 8 of 10 cases, 1 in one case, and Next(0, 4) in the
                        ' remaining case.
                        Select Case hash.Next(10)
                            Case 0 : .BaseCount = hash.Next(0, 3 + 1)
                            Case 1 : .BaseCount = 1
                            Case Else : .BaseCount = 0
                        End Select
                        .AddValue = hash.Next(1, 64)
                    End With

                    jyamaList.Add(row)
                End If
            End If
        Next
    End Sub


End Class
