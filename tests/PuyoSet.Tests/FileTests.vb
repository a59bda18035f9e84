''' <summary>
''' Saves simulation data, score tables and move lists to temporary files and reads them back,
''' comparing with the types' own Equal methods or member by member. SampleData leaves column 1
''' empty and sets an erase count, two moves and a meta entry, so each saved section must carry
''' something.
''' </summary>
Public Class FileTests

    Private Shared Function SampleData() As CSimuData
        Dim data As New CSimuData()
        ' 1列目は空、2列目に積む
        data.StartField = MakeField(".12...", ".3....", ".4.5..")
        data.EraseCount = 3
        data.Order.Add(MakePair(1, 2, 3, 1))
        data.Order.Add(MakePair(4, 5, 6, 0))
        data.MetaList.Add(New CMeta("タイトル", "テスト"))
        Return data
    End Function

    <Fact>
    Public Sub TextFileReadsBackTheSameData()
        Dim data As CSimuData = SampleData()
        Dim filePath As String = Path.GetTempFileName()
        CFileText.SaveFile(filePath, data)
        Dim loaded As CSimuData = CFileText.OpenFile(filePath)
        Assert.True(data.Equal(loaded))
        Assert.Equal(2, loaded.Order.Count)
        ' Rows are given bottom first, so the 1 in the bottom row's second column is cell (2,
        ' Rows).
        Assert.Equal(1, loaded.StartField(2, loaded.StartField.Rows))
        ' 他のプログラムが読み込み用に開いていても読める
        Using held As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.Read)
            ' The holder allows only read sharing, so this second open succeeds only if OpenFile
            ' asks for read access alone.
            Assert.True(data.Equal(CFileText.OpenFile(filePath)))
        End Using
    End Sub

    <Fact>
    Public Sub PairListAfterBoardWithSpacedRowsBecomesMoves()
        ' 空きを空白で書いた盤面の行 "    rg" は組ぷよ1つにも見えるが、盤面の後の組ぷよ一覧が手順になる
        Dim data As CSimuData = CInputText.CreateSimuData(String.Join(vbLf, "    rg", "   r  ", "rg by yp"))
        ' The last line's pairs rg, by and yp become three moves, and the y of the third reads as
        ' Yellow.
        Assert.Equal(3, data.Order.Count)
        Assert.Equal(EPuyo.Yellow, CType(data.Order(2).Puyo1, EPuyo))
    End Sub

    <Fact>
    Public Sub ScoreBonusDatFileLoadsBack()
        Dim bonus As CScoreBonus = CScoreBonus.DefaultACPuyo2CPU()
        Dim filePath As String = Path.GetTempFileName()
        bonus.SaveFile(filePath)
        Dim loaded As New CScoreBonus()
        loaded.LoadFile(filePath)
        Assert.Equal(bonus.Title, loaded.Title)
        Assert.Equal(bonus.Rate, loaded.Rate)
        Assert.Equal(bonus.KataScore, loaded.KataScore)
        Assert.Equal(bonus.BonusA.DataText, loaded.BonusA.DataText)
        Assert.Equal(bonus.Yokoku.DataText, loaded.Yokoku.DataText)
    End Sub

    <Fact>
    Public Sub DpfFileKeepsPairsOjamaDropsAndEndFlag()
        Dim data As New CSimuData()
        data.Order.Add(MakePair(1, 3, 4, 2))
        Dim ojama As New COrderData()
        ojama.Puyo1 = EPuyo.Ojyama
        ojama.BaseCount = 2
        ojama.AddValue = 5
        data.Order.Add(ojama)
        Dim blank As New COrderData()
        blank.Puyo1 = EPuyo.Ojyama
        data.Order.Add(blank)
        Dim last As COrderData = MakePair(2, 2, 0, 0)
        last.EndFlag = 3
        data.Order.Add(last)

        Dim filePath As String = Path.GetTempFileName()
        CFileDpf.SaveFile(filePath, data)
        Dim loaded As CSimuData = CFileDpf.OpenFile(filePath)
        Assert.True(data.Order.Equal(loaded.Order))
        ' 保存できない場所は呼び出し元に伝わり、保存失敗として扱われる
        Assert.ThrowsAny(Of IOException)(Sub() CFileDpf.SaveFile(Path.Combine(filePath & "_nofolder", "a.dpf"), data))
    End Sub

End Class
