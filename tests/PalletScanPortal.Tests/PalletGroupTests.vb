Imports NorthernApex.CabineTRACK.AWC
Imports NorthernApex.RFID.EPCglobal.TDS

<TestFixture>
Public Class PalletGroupTests

    ''' <summary>
    ''' Each line is "item,quantity" for pallet W1234567; Station.Prepare runs first, so every test
    ''' starts from the same prepared configuration.
    ''' </summary>
    Private Shared Function Group(ParamArray Lines As String()) As PalletGroup
        Station.Prepare()
        Dim G As New PalletGroup("W1234567", TimeSpan.FromSeconds(20))
        For Each Line In Lines
            G.AddPalletItem(New PalletLineItem(Line.Split(","c)(0), Nothing, CInt(Line.Split(","c)(1))))
        Next
        Return G
    End Function

    ''' <summary>
    ''' Wraps the hex, with an optional TID, in a tag activity using fixed values -50 and 1, and
    ''' returns AddTag's result, discarding the outputs.
    ''' </summary>
    Private Shared Function Read(G As PalletGroup, Hex As String, Optional TID As String = "") As Boolean
        Dim Status As String = Nothing, Item As String = Nothing, Data As PortalTagData = Nothing
        Return G.AddTag(New LLRPControl.TagActivity(EPCEncodingFactory.ParseHex(Hex), -50, 1, TID), Status, Item, Data)
    End Function

    <Test>
    Public Sub ValidateTagGivesTheCodeOfEachKindOfTag()
        Dim G = Group("A,1")
        Dim Duplicate As Boolean
        ' An AWC96 for item A built from explicit field values; it must validate to code 2.
        Dim Mismatch = New AWC96("A", 2, AWC96.ProcessCodes.Stained, AWC96.ProcessCodes.Finished, AWC96.FilterValues.Component, 1, 1, 1).GetHexStringFull()
        Dim Cases = {Station.Tag("A", 1), Mismatch, Station.Tag("Q", 3), "300833B2DDD9014000000001"}
        Dim Codes = Cases.Select(Function(Hex)
                                     Dim T As New PortalTagData(Hex, "")
                                     G.ValidateTag(T, True, Duplicate)
                                     Return T.ErrorCode
                                 End Function)
        ' Codes in order: expected A tag 0, the built A tag 2, item Q not on the pallet 3, and the
        ' last hex string 4.
        Assert.That(Codes, [Is].EqualTo({0, 2, 3, 4}))
        Assert.That(PalletGroup.ErrorCodeLookUp(3), [Is].EqualTo("Unexpected Item"))
    End Sub

    <Test>
    Public Sub ATagReadTwiceCountsOnceAndABadTagIsListedOnce()
        Dim G = Group("A,2")
        Assert.That(Read(G, Station.Tag("A", 1)), [Is].True)
        ' A second read of the same tag still returns True, but Scanned_Qty stays 1.
        Assert.That(Read(G, Station.Tag("A", 1)), [Is].True)
        Assert.That(Read(G, Station.Tag("Q", 3)), [Is].False)
        Assert.That(Read(G, Station.Tag("Q", 3)), [Is].False)
        Assert.That(Read(G, "300833B2DDD9014000000001", "E2A11832C95FE61BF0005F2D"), [Is].False)
        Assert.That(G.PalletLineItems("A").Scanned_Qty, [Is].EqualTo(1))
        Read(G, Station.Tag("A", 2))
        ' A1 and A2 have been read, giving 2; removing A2 with location "L1" leaves 1.
        Assert.That(G.Remove(DirectCast(EPCEncodingFactory.ParseHex(Station.Tag("A", 2)), AWC96), "L1"), [Is].True)
        Assert.That(G.PalletLineItems("A").Scanned_Qty, [Is].EqualTo(1), "removing a tag takes it off its line")
        ' Q3 is listed by its hex, the tag read with a TID by that TID, and each appears once.
        Assert.That(G.BadTagList.Keys, [Is].EquivalentTo({Station.Tag("Q", 3), "E2A11832C95FE61BF0005F2D"}))
        Dim Duplicate As Boolean
        G.ValidateTag(New PortalTagData(Station.Tag("Q", 3), ""), True, Duplicate)
        Assert.That(Duplicate, [Is].True, "a rejected tag is also a duplicate")
    End Sub

    <Test>
    Public Sub IsValidAppliesTheItemAndPalletOverageLimits()
        ' A and B are both expected once. Trace: after A only, B is short; two B reads put B over
        ' by 1 with limits 0; limits of 1 and 1 allow it; Q4 raises the pallet overage to 2, over
        ' the pallet limit of 1; with the pallet limit at 3, B5 gives a pallet total of 3
        ' (allowed) but puts B over by 2, past the item limit of 1.
        Dim G = Group("A,1", "B,1")
        Read(G, Station.Tag("A", 1))
        Assert.That(G.IsValid, [Is].False, "B is short")
        Read(G, Station.Tag("B", 2))
        Read(G, Station.Tag("B", 3))
        Assert.That(G.IsValid, [Is].False, "B over by 1 with no overage allowed")
        App.Configuration.MaxOverage_Item = 1
        App.Configuration.MaxOverage_Pallet = 1
        Assert.That(G.IsValid, [Is].True, "over by 1 within both limits")
        Read(G, Station.Tag("Q", 4))
        Assert.That(G.IsValid, [Is].False, "an unexpected tag adds to the pallet overage")
        App.Configuration.MaxOverage_Pallet = 3
        Read(G, Station.Tag("B", 5))
        Assert.That(G.IsValid, [Is].False, "B over by 2 exceeds the item limit")
        Assert.That(G.PalletLineItems("B").IsValid, [Is].False)
    End Sub

End Class
