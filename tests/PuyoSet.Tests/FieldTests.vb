''' <summary>
''' Builds small boards with MakeField and runs them through CField and CSimuData, checking erasure,
''' chain counts, scores and cell codes. Play loads the start field and moves, steps from MoveFirst
''' with MoveNext until no step is left, and keeps the last ChainText ending in 連鎖. The constructor
''' installs a fresh default App.ScoreBonus for each test, so the BonusD change made by one test
''' does not leak into the others.
''' </summary>
Public Class FieldTests

    Private mChainText As String = ""

    Public Sub New()
        UseDefaultScoreBonus()
    End Sub

    ' 1手ずつ進め、表示された最後の連鎖数テキストを残す
    Private Function Play(ByVal field As CField, ByVal ParamArray orders() As COrderData) As CSimuData
        Dim data As New CSimuData()
        data.StartField = field
        For Each od As COrderData In orders
            data.Order.Add(od)
        Next
        data.MoveFirst()
        Do
            Dim more As Boolean = data.MoveNext()
            If data.ChainText.EndsWith("連鎖") Then mChainText = data.ChainText
            If Not more Then Exit Do
        Loop
        Return data
    End Function

    <Fact>
    Public Sub PairCompletingFourErasesAndScoresOneChain()
        Dim data As CSimuData = Play(MakeField("1.....", "1....."), MakePair(1, 1, 1, 0))
        Assert.Equal("1連鎖", mChainText)
        ' Four reds with no chain bonus score 40 under the default table.
        Assert.Equal(40, data.Field.Score)
        For row As Integer = 1 To data.Field.Rows
            Assert.Equal(0, data.Field(1, row))
        Next
    End Sub

    <Fact>
    Public Sub FallingGroupMakesSecondChain()
        ' 赤4つが消えると上の緑が落ちて緑4つになる
        Dim data As CSimuData = Play(MakeField("22....", "12....", "1.....", "2....."), MakePair(1, 1, 2, 0))
        Assert.Equal("2連鎖", mChainText)
        ' The second chain of four greens adds 40 × 8, so 8 is the default second-chain bonus.
        Assert.Equal(40 + 40 * 8, data.Field.Score)
    End Sub

    <Fact>
    Public Sub IronStaysAndHardBecomesOjama()
        Dim field As CField = MakeField("18....", "19....", "1.....", "1.....")
        Assert.True(field.ActionErase(New CNazo()))
        field.ActionFall()
        ' As the test name says, value 8 stays next to the erased reds and value 9 turns into 6
        ' (Ojyama); the empty first column shows all four reds went.
        Assert.Equal(8, field(2, field.Rows))
        Assert.Equal(6, field(2, field.Rows - 1))
        Assert.Equal(0, field(1, field.Rows))
    End Sub

    <Fact>
    Public Sub PlaceBonusCountsGroupsErasedTogether()
        App.ScoreBonus.BonusD.DataText = "0,10"
        Dim field As CField = MakeField("1.3...", "1.3...", "1.3...", "1.3...")
        Assert.True(field.ActionErase(New CNazo()))
        ' 8個 x 10点 x (2色の3 + 2箇所の10)
        Assert.Equal(80 * 13, field.Score)
    End Sub

    <Fact>
    Public Sub UrlOjamaAndWallCharactersMapToCellCodes()
        Dim field As CField = CUrlIpsKarouJp.DecodeField("~ow", Nothing)
        Assert.Equal(EPuyo.Ojyama, CType(field(1, field.Rows), EPuyo))
        Assert.Equal(EPuyo.Wall, CType(field(2, field.Rows), EPuyo))
    End Sub

End Class
