Imports System.Threading

Public Class NazoTests

    Public Sub New()
        UseDefaultScoreBonus()
    End Sub

    <Fact>
    Public Sub AnswerSearchFindsOrderThatClearsNazo()
        ' 1連鎖以上する：赤2つの上に赤ぷよを置ければ解ける。読み込んだ手順が解けているので全解答を探す
        Dim data As New CSimuData()
        data.StartField = MakeField("1.....", "1.....")
        data.Nazo.NazoIndex = 31
        data.Nazo.NazoCount = 1
        data.Order.Add(MakePair(2, 3, 6, 0))
        ' おじゃまの手は探索せず、進捗の最大値にも数えない
        Dim ojama As New COrderData()
        ojama.Puyo1 = EPuyo.Ojyama
        data.Order.Add(ojama)
        data.Order.Add(MakePair(1, 1, 1, 0))
        data.Mode = CSimuData.EMode.Nazo

        Dim progress As CNazoCheckAnswerThread.ProgressEventArgs = Nothing
        Dim answers As List(Of COrder) = Search(data, progress)
        ' Progress ends at its maximum, which, as the comment above says, counts the two pairs but
        ' not the Ojyama entry.
        Assert.Equal(progress.Maximum, progress.Value)
        Assert.True(answers.Count > 1)
        AssertSolves(data, answers(0))

        ' 読み込んだ手順が解けていなければ、最初の解答だけを返す
        data.Order(2).Col = 6
        answers = Search(data, progress)
        Assert.Equal(1, answers.Count)
        AssertSolves(data, answers(0))
    End Sub

    ''' <summary>
    ''' Runs the search on a copy of data and collects answers and the latest progress through its
    ''' events. It waits up to 60 seconds for Completed, so a stalled search fails the test instead
    ''' of hanging it, and the results are read only after that wait.
    ''' </summary>
    Private Shared Function Search(ByVal data As CSimuData, ByRef progress As CNazoCheckAnswerThread.ProgressEventArgs) As List(Of COrder)
        Dim answers As New List(Of COrder)
        Dim last As CNazoCheckAnswerThread.ProgressEventArgs = Nothing
        Dim done As New ManualResetEvent(False)
        Using check As New CNazoCheckAnswerThread(data.Copy())
            AddHandler check.AnswerOrderFound, Sub(sender, e) answers.Add(e.Order)
            AddHandler check.ProgressValueChanged, Sub(sender, e) last = e
            AddHandler check.Completed, Sub(sender, e) done.Set()
            check.Start()
            Assert.True(done.WaitOne(60000))
        End Using
        progress = last
        Return answers
    End Function

    ''' <summary>
    ''' Replays the answer's moves from the start field to the end and requires the puzzle to be
    ''' marked complete.
    ''' </summary>
    Private Shared Sub AssertSolves(ByVal data As CSimuData, ByVal answer As COrder)
        Dim replay As CSimuData = data.Copy()
        replay.Order.Clear()
        replay.Order.AddRange(answer)
        replay.MoveFirst()
        replay.MoveLast()
        Assert.True(replay.Nazo.CompleteFlag)
    End Sub

End Class
