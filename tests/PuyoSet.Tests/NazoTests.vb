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

        Dim answers As New List(Of COrder)
        Dim progress As CNazoCheckAnswerThread.ProgressEventArgs = Nothing
        Dim done As New ManualResetEvent(False)
        Using search As New CNazoCheckAnswerThread(data)
            AddHandler search.AnswerOrderFound, Sub(sender, e) answers.Add(e.Order)
            AddHandler search.ProgressValueChanged, Sub(sender, e) progress = e
            AddHandler search.Completed, Sub(sender, e) done.Set()
            search.Start()
            Assert.True(done.WaitOne(60000))
        End Using

        Assert.Equal(progress.Maximum, progress.Value)
        Assert.NotEmpty(answers)
        Dim replay As CSimuData = data.Copy()
        replay.Order.Clear()
        replay.Order.AddRange(answers(0))
        replay.MoveFirst()
        replay.MoveLast()
        Assert.True(replay.Nazo.CompleteFlag)
    End Sub

End Class
