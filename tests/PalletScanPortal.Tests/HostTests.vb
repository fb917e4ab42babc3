Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Drawing

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class HostTests
    ''' <summary>
    ''' The server thread adds lines while the test thread reads them, so a concurrent queue is
    ''' used.
    ''' </summary>
    Private mLines As ConcurrentQueue(Of String)
    Private mListener As TcpListener
    Private mPort As Integer

    <SetUp>
    Public Sub PickPort()
        mLines = New ConcurrentQueue(Of String)
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        mPort = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
    End Sub

    <TearDown>
    Public Sub StopServer()
        ' Only StartServer creates the listener, so a test that never starts one leaves it
        ' Nothing.
        If mListener IsNot Nothing Then mListener.Stop()
    End Sub

    Private Sub StartServer()
        mListener = New TcpListener(IPAddress.Loopback, mPort)
        mListener.Start()
        ' The background thread cannot keep the test process alive; Serve passes each received
        ' line to the queue.
        Dim Server As New Threading.Thread(Sub() HostServer.Serve(mListener, Sub(l) mLines.Enqueue(l))) With {.IsBackground = True}
        Server.Start()
    End Sub

    ''' <summary>Loads pallet W1234567 (A x1), scans two A tags and one unexpected tag, and stops the scan.</summary>
    Private Function ScannedPallet() As frmMain2
        Station.Prepare()
        ' The station runs connected to the host; with an item limit of 1 and a pallet limit of 2,
        ' one extra A plus one unexpected tag add up to a pallet overage of 2, which is still
        ' allowed, so Complete becomes enabled.
        App.Configuration.HostPort = mPort
        App.Configuration.StationName = "Dock 4"
        App.Configuration.RunSystemStandAlone = False
        App.Configuration.MaxOverage_Item = 1
        App.Configuration.MaxOverage_Pallet = 2
        Station.WritePallet("W1234567", "A,1")
        Station.SetField(Station.Tag("A", 1), Station.Tag("A", 2), Station.Tag("Q", 3))
        Dim Main = Ui.WaitingForPallet()
        Ui.EnterPallet(Main, "W1234567")
        Ui.Click(Main.btnPortalStartScan)
        ' Waits until the scan has counted the second A as an overage and the Q tag as unexpected.
        Assert.That(Ui.WaitFor(Function() Main.lblCurOverages.Text = "1" AndAlso Main.lblCurUnexpectedTags.Text = "1"), [Is].True)
        ' A second click on the same button stops the scan.
        Ui.Click(Main.btnPortalStartScan)
        Assert.That(Main.btnCompletePallet.Enabled, [Is].True)
        Return Main
    End Function

    Private Function Observations() As List(Of String())
        ' Observation lines are split on "|", with "OBS" in field 0.
        Return mLines.Where(Function(l) l.StartsWith("OBS|")).Select(Function(l) l.Split("|"c)).ToList()
    End Function

    <Test>
    Public Sub CompletePalletSendsOneObservationATagAndResetsTheScreen()
        StartServer()
        Dim Main = ScannedPallet()
        Try
            Assert.That(Ui.WaitFor(Function() Main.lblHostStatus.Text = "Host: Connected"), [Is].True)
            Assert.That(Main.lblHostStatus.BackColor, [Is].EqualTo(Color.LimeGreen))
            Assert.That(Ui.WaitFor(Function() mLines.Contains("STATUS|True|True|True")), [Is].True, "Start Scanning sends the station status")
            Ui.Click(Main.btnCompletePallet)
            Assert.That(Ui.WaitFor(Function() Observations().Count = 3), [Is].True)
            Dim Obs = Observations()
            ' Field 4 is the tag hex and field 8 its message: the first A has an empty message,
            ' the second is over the quantity, and Q is a bad tag.
            Assert.That(Obs.Select(Function(o) o(4) & " " & o(8)), [Is].EquivalentTo({Station.Tag("A", 1) & " ", Station.Tag("A", 2) & " Too many scanned!", Station.Tag("Q", 3) & " Error: Bad Tag Listing!"}))
            ' Fields 1 to 3 must be the same on all three observations.
            Assert.That(Obs.Select(Function(o) o(1) & o(2) & o(3)).Distinct().Count(), [Is].EqualTo(1), "one time, station and pallet")
            Assert.That(Obs(0)(2) & " " & Obs(0)(3), [Is].EqualTo("Dock 4 W1234567"))
            ' Completing the pallet deletes its file and re-enables pallet entry.
            Assert.That(File.Exists(Path.Combine(Station.Folder, "Pallet_W1234567.txt")), [Is].False)
            Assert.That(Main.txtPortalPalletId.Enabled, [Is].True)
            Main.mnuExit.PerformClick()
            ' Exit sends an all-False status, and it must be the last line the host receives.
            Assert.That(Ui.WaitFor(Function() mLines.Last() = "STATUS|False|False|False"), [Is].True, "Exit resets the station status")
        Finally
            Ui.Close(Main)
        End Try
    End Sub

    <Test>
    Public Sub ObservationsAreStoredWhileTheHostIsDownAndSentWhenItIsUp()
        ' No server is running yet, so the label shows not connected in red, and after Complete it
        ' counts the three observations held back; once the server starts they arrive without
        ' another Complete and the label returns to "Host: Connected".
        Dim Main = ScannedPallet()
        Try
            Assert.That(Main.lblHostStatus.Text, [Is].EqualTo("Host: Not Connected"))
            Assert.That(Main.lblHostStatus.BackColor, [Is].EqualTo(Color.Red))
            Ui.Click(Main.btnCompletePallet)
            Assert.That(Ui.WaitFor(Function() Main.lblHostStatus.Text = "Host: Not Connected, Tag Obs: 3"), [Is].True)
            StartServer()
            Assert.That(Ui.WaitFor(Function() Observations().Count = 3), [Is].True)
            Assert.That(Ui.WaitFor(Function() Main.lblHostStatus.Text = "Host: Connected"), [Is].True)
        Finally
            Ui.Close(Main)
        End Try
    End Sub

End Class
