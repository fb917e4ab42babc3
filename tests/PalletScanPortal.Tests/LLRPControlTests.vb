Imports System.Collections.Concurrent
Imports NorthernApex.RFID.EPCglobal.TDS

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class LLRPControlTests
    ''' <summary>
    ''' One reader control per test; Station.SetField sets which tags the reader reports.
    ''' </summary>
    Private mReader As LLRPControl
    Private mResponses As ConcurrentQueue(Of String)

    <SetUp>
    Public Sub StartReader()
        Station.Prepare()
        mResponses = New ConcurrentQueue(Of String)
        mReader = New LLRPControl("127.0.0.1")
        mReader.SetAntennaConfiguration(0, 30, -70)
        ' Write and kill results share one queue as single strings, "written" or "killed" plus the
        ' tag hex on success or the failure message otherwise, so each test compares one value.
        AddHandler mReader.WriteDataResponse, Sub(s, Ok, Data, Msg) mResponses.Enqueue(If(Ok, "written " & Data.GetHexStringFull(), Msg))
        AddHandler mReader.KillTagResponse, Sub(s, Tag, Ok, Msg) mResponses.Enqueue(If(Ok, "killed " & Tag.GetHexStringFull(), Msg))
        mReader.Start()
        ' Setup fails unless the reader connects.
        Assert.That(Ui.WaitFor(Function() mReader.IsConnected), [Is].True)
    End Sub

    <TearDown>
    Public Sub StopReader()
        ' The wait for shutdown is bounded by 5000.
        mReader.ShutdownWithWait(5000)
    End Sub

    ''' <summary>
    ''' Waits up to 10000 for the next queued result and returns Nothing on timeout, so the
    ''' comparison that follows fails instead of hanging.
    ''' </summary>
    Private Function NextResponse() As String
        Dim Response As String = Nothing
        Ui.WaitFor(Function() mResponses.TryDequeue(Response), 10000)
        Return Response
    End Function

    <Test>
    Public Sub ReadTagReportsTheTagsInTheField()
        ' The second field entry carries an extra hex value after a space; only the two EPCs may
        ' be reported, each decoded as AWC96.
        Station.SetField(Station.Tag("A", 1), Station.Tag("B", 2) & " E2801160200074CF085B0002")
        Dim Read As List(Of LLRPControl.TagActivity) = Nothing
        AddHandler mReader.RFIDTagsRead, Sub(s, Tags) Read = Tags
        mReader.ReadTag(500)
        Assert.That(Ui.WaitFor(Function() Read IsNot Nothing), [Is].True)
        Assert.That(Read.Select(Function(t) t.TagData.GetHexStringFull()), [Is].EquivalentTo({Station.Tag("A", 1), Station.Tag("B", 2)}))
        Assert.That(Read.All(Function(t) TypeOf t.TagData Is NorthernApex.CabineTRACK.AWC.AWC96), [Is].True)
    End Sub

    <Test>
    Public Sub InventoryRaisesATagAgainOnlyAfterItWasGoneLongerThanTheTimeout()
        Station.SetField(Station.Tag("A", 1))
        Dim Reads As New ConcurrentQueue(Of String)
        Dim States As New ConcurrentQueue(Of LLRPControl.CtrlState)
        AddHandler mReader.InventoryTagRead, Sub(s, Ta) Reads.Enqueue(Ta.TagData.GetHexStringFull())
        AddHandler mReader.StatusChange, Sub(s, State) States.Enqueue(State)
        ' Timeout 1000, traced below: a tag present for 1500 is raised once, one gone for 400 and
        ' back is not raised again, and one gone for 1500 and back is raised a second time.
        mReader.StartInventory(1000)
        Assert.That(Ui.WaitFor(Function() Reads.Count = 1), [Is].True)
        Assert.That(States.Last(), [Is].EqualTo(LLRPControl.CtrlState.Inventory), "listeners are told the new state")
        Ui.Pump(1500)
        Assert.That(Reads.Count, [Is].EqualTo(1), "a tag that stays is raised once")
        Station.SetField()
        Ui.Pump(400)
        Station.SetField(Station.Tag("A", 1))
        Ui.Pump(1000)
        Assert.That(Reads.Count, [Is].EqualTo(1), "gone for less than the timeout")
        Station.SetField()
        Ui.Pump(1500)
        Station.SetField(Station.Tag("A", 1))
        Assert.That(Ui.WaitFor(Function() Reads.Count = 2), [Is].True, "gone for longer than the timeout")
        mReader.StopInventory()
    End Sub

    <Test>
    Public Sub WriteAndRewriteChangeTheOneTagPresent()
        Station.SetField(Station.Tag("A", 1))
        ' With exactly one tag in the field, its EPC is replaced, and afterwards the field holds
        ' only B7.
        mReader.StartWriteTag(1, 2000, EPCEncodingFactory.ParseHex(Station.Tag("B", 7)))
        Assert.That(NextResponse(), [Is].EqualTo("written " & Station.Tag("B", 7)))
        Assert.That(Station.Field(), [Is].EqualTo({Station.Tag("B", 7)}))

        mReader.StartReWriteTag(1, 2000, EPCEncodingFactory.ParseHex(Station.Tag("C", 9)))
        ' A rewrite replaces only the first 12 hex characters: the result is C9's first 12
        ' followed by the rest of B7.
        Dim Expected = Station.Tag("C", 9).Substring(0, 12) & Station.Tag("B", 7).Substring(12)
        Assert.That(NextResponse(), [Is].EqualTo("written " & Expected))
        Assert.That(Station.Field(), [Is].EqualTo({Expected}))
        ' After a further 500, no extra result may be queued: each write gives exactly one.
        Ui.Pump(500)
        Assert.That(mResponses, [Is].Empty, "one response a write")
    End Sub

    <Test>
    Public Sub WriteNeedsExactlyOneTag()
        ' With two tags present the write is refused, and with none it is refused with a different
        ' message.
        Station.SetField(Station.Tag("A", 1), Station.Tag("A", 2))
        mReader.StartWriteTag(1, 2000, EPCEncodingFactory.ParseHex(Station.Tag("B", 7)))
        Assert.That(NextResponse(), [Is].EqualTo("Multiple tags present"))
        Station.SetField()
        mReader.StartWriteTag(1, 2000, EPCEncodingFactory.ParseHex(Station.Tag("B", 7)))
        Assert.That(NextResponse(), [Is].EqualTo("No tags present"))
    End Sub

    <Test>
    Public Sub KillRemovesTheTagAndFailsWithoutIt()
        Station.SetField(Station.Tag("A", 1), Station.Tag("B", 2))
        ' The kill names A1 while B2 is also present; only A1 disappears.
        mReader.StartKillTag(1000, EPCEncodingFactory.ParseHex(Station.Tag("A", 1)))
        Assert.That(NextResponse(), [Is].EqualTo("killed " & Station.Tag("A", 1)))
        Assert.That(Station.Field(), [Is].EqualTo({Station.Tag("B", 2)}))
        Station.SetField()
        ' With the field empty, the same kill reports "No tags present".
        mReader.StartKillTag(1000, EPCEncodingFactory.ParseHex(Station.Tag("A", 1)))
        Assert.That(NextResponse(), [Is].EqualTo("No tags present"))
    End Sub

End Class
