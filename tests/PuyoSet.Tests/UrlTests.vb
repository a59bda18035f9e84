''' <summary>
''' Encodes a CSimuData for each site with EncodeURL, decodes it with DecodeURL and compares what
''' that format can hold. SampleData puts values 1 to 6 on the start field and adds one move.
''' AssertSame always compares start fields but compares moves only when withOrder is True, so
''' field-only formats and puyop's colour-only moves pass False.
''' </summary>
Public Class UrlTests

    ' 5色とおじゃま、1手
    Private Shared Function SampleData() As CSimuData
        Dim data As New CSimuData()
        data.StartField = MakeField("123456", "54321.", "6.....")
        data.Order.Add(MakePair(1, 3, 4, 1))
        data.MoveFirst()
        Return data
    End Function

    Private Shared Sub AssertSame(ByVal data As CSimuData, ByVal decoded As CSimuData, ByVal withOrder As Boolean)
        Assert.True(data.StartField.Equal(decoded.StartField))
        If withOrder Then Assert.True(data.Order.Equal(decoded.Order))
    End Sub

    <Fact>
    Public Sub IpsKeepsFieldOrderAndEraseCount()
        Dim data As CSimuData = SampleData()
        data.EraseCount = 3
        Dim decoded As CSimuData = CUrlIpsKarouJp.DecodeURL(CUrlIpsKarouJp.EncodeURL(data, 999))
        AssertSame(data, decoded, True)
        Assert.Equal(3, decoded.EraseCount)
    End Sub

    <Fact>
    Public Sub PuyopKeepsFieldOrderAndNazoWithoutMoves()
        Dim data As CSimuData = SampleData()
        ' この形式の手順は色だけを持つ
        Dim decoded As CSimuData = CUrlPuyopCom.DecodeURL(CUrlPuyopCom.EncodeURL(data, 999))
        AssertSame(data, decoded, False)
        ' The puyop move comes back with its colours only, so only the move count and Puyo2 = 3
        ' are checked.
        Assert.Equal(1, decoded.Order.Count)
        Assert.Equal(3, decoded.Order(0).Puyo2)
        data.Order.Clear()
        data.Nazo.NazoIndex = 31
        data.Nazo.NazoCount = 2
        ' With the moves cleared, the nazo settings alone must survive encoding.
        decoded = CUrlPuyopCom.DecodeURL(CUrlPuyopCom.EncodeURL(data, 999))
        AssertSame(data, decoded, False)
        Assert.True(data.Nazo.Equal(decoded.Nazo))
    End Sub

    <Fact>
    Public Sub PuyoSimuNetKeepsFieldAndOrder()
        Dim data As CSimuData = SampleData()
        AssertSame(data, CUrlPuyoSimuNet.DecodeURL(CUrlPuyoSimuNet.EncodeURL(data, 999)), True)
    End Sub

    <Fact>
    Public Sub FieldOnlySitesKeepField()
        Dim data As CSimuData = SampleData()
        AssertSame(data, CUrlInosendoCom.DecodeURL(CUrlInosendoCom.EncodeURL(data)), False)
        AssertSame(data, CUrlMattulwan.DecodeURL(CUrlMattulwan.EncodeURL(data)), False)
        AssertSame(data, CUrlV61aqPuyoNet.DecodeURL(CUrlV61aqPuyoNet.EncodeURL(data)), False)
        ' inosendo の 9 は 9 のぷよ（最下段の 5列目）、4 は赤（6列目）
        Dim field As CField = CUrlInosendoCom.DecodeURL("http://www.inosendo.com/puyo/rensim/??94").StartField
        Assert.Equal(EPuyo.SameColor, CType(field(5, field.Rows), EPuyo))
        Assert.Equal(EPuyo.Red, CType(field(6, field.Rows), EPuyo))
    End Sub

    <Fact>
    Public Sub V61aqAddressWithoutQueryIsEmptyField()
        ' As the test name says, an empty CSimuData gives an address with no query, and that
        ' address must decode to an empty field.
        Dim decoded As CSimuData = CUrlV61aqPuyoNet.DecodeURL(CUrlV61aqPuyoNet.EncodeURL(New CSimuData()))
        Assert.True(New CField().Equal(decoded.StartField))
    End Sub

End Class
