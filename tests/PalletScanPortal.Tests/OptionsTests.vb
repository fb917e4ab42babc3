Imports System.IO
Imports System.Reflection

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class OptionsTests
    ''' <summary>
    ''' The dialog handler reads the password and action through these fields; mOpened counts how
    ''' often the options dialog actually appeared.
    ''' </summary>
    Private mPassword As String
    Private mOnOptions As Action(Of frmOptions)
    Private mOpened As Integer

    ''' <summary>Opens menu > Options with the password, runs the action on the dialog (which must close it).</summary>
    Private Sub OpenOptions(Main As frmMain2, Password As String, Action As Action(Of frmOptions))
        mPassword = Password
        mOnOptions = Action
        Ui.DialogHandler = Sub(d)
                               If TypeOf d Is frmEnterPassword Then
                                   DirectCast(d, frmEnterPassword).txtPassword.Text = mPassword
                                   ' A Nothing password cancels the prompt instead of confirming
                                   ' it.
                                   d.DialogResult = If(mPassword Is Nothing, DialogResult.Cancel, DialogResult.OK)
                               ElseIf TypeOf d Is frmOptions Then
                                   mOpened += 1
                                   mOnOptions(DirectCast(d, frmOptions))
                                   ' The action may already have closed the dialog with OK;
                                   ' otherwise it is cancelled, because the menu click returns
                                   ' only after every dialog it opened is closed.
                                   If d.Visible Then d.DialogResult = DialogResult.Cancel
                               End If
                           End Sub
        Main.mnuOptions.PerformClick()
    End Sub

    <Test>
    Public Sub AWrongPasswordOpensViewOnlyAndCancelSkips()
        Station.Prepare()
        mOpened = 0
        Dim Form = Ui.WaitingForPallet()
        Try
            Dim Editable As Boolean = True
            ' A wrong password shows a box and still opens Options, but view-only, with the
            ' General tab disabled.
            OpenOptions(Form, "wrong", Sub(o) Editable = o.tabGeneral.Enabled)
            Assert.That(Ui.Boxes, [Is].EqualTo({"Incorrect Password Entered: Incorrect password entered!  Please try again."}))
            Assert.That(Editable, [Is].False)
            ' Cancelling the password prompt skips the dialog, so mOpened stays at 1.
            OpenOptions(Form, Nothing, Sub(o) Assert.Fail("cancel skips the options"))
            Assert.That(mOpened, [Is].EqualTo(1))
        Finally
            Ui.Close(Form)
        End Try
    End Sub

    <Test>
    Public Sub SavedOptionsAreWrittenShownAgainAndApplied()
        Station.Prepare()
        Dim Form = Ui.WaitingForPallet()
        Dim Port As String = Nothing
        Try
            OpenOptions(Form, "portal", Sub(o)
                                            o.txtStationName.Text = "Dock 9"
                                            o.nudScanTime.Value = 45
                                            o.nudMaxItemOvr.Value = 2
                                            o.txtRFIDPower.Text = "25"
                                            o.txtSpeedwayIPAddressValue.Text = "192.0.2.1"
                                            o.txtHostPort.Text = "5151"
                                            o.dtpShift1StartTime.Value = Today.AddHours(5)
                                            o.txtMfrCode.Text = "3"
                                            ' The filter is chosen by its text; it is saved as 2
                                            ' but shown again as "Kit".
                                            o.cboFilterValue.Text = "Kit"
                                            ' The ports listed depend on the machine, so the last
                                            ' entry is picked and its text kept for comparison.
                                            o.cboZebraPrinterPort.SelectedIndex = o.cboZebraPrinterPort.Items.Count - 1
                                            Port = o.cboZebraPrinterPort.Text
                                            Ui.Click(o.btnOK)
                                        End Sub)
            ' Load reads what OK saved rather than the settings in memory.
            Dim Saved = PortalConfiguration.Load()
            Assert.That({Saved.StationName, Saved.ReaderIPAdrs, CStr(Saved.HostPort), CStr(Saved.ReaderTxPower_dBm), CStr(Saved.MaxOverage_Item), CStr(Saved.AWC96_MfrCode), CStr(Saved.AWC96_FilterValue), Saved.Zebra_Com},
                        [Is].EqualTo({"Dock 9", "192.0.2.1", "5151", "25", "2", "3", "2", Port}))
            ' A scan time of 45 shows as 0:00:45 on the main form straight after OK.
            Assert.That(Form.lblScanTimeRemainingValue.Text, [Is].EqualTo("0:00:45"), "the new scan time shows")
            ' The expected label is computed with shift 1 at 5:00 and the other starts at 12:00
            ' and 20:00, for the current time.
            Dim Shift = New NorthernApex.CabineTRACK.Primewood.ShiftManager(TimeSpan.FromHours(5), TimeSpan.FromHours(12), TimeSpan.FromHours(20)).StartAt(Now)
            Assert.That(Form.lblCurrentShift.Text, [Is].EqualTo(String.Format("Shift: {0}  |  Starting: {1}", Shift.Key, Shift.Value)), "the new shift times apply")
            ' The reader address changed to one where no reader answers, so the restarted reader
            ' shows not connected.
            Assert.That(Ui.WaitFor(Function() Form.lblReaderStatus.Text = "Reader: Not Connected"), [Is].True, "the reader restarts at the new address")

            Dim Shown As String() = Nothing
            ' Reopening the dialog must show the saved values, with the shift start as 05:00.
            OpenOptions(Form, "portal", Sub(o) Shown = {o.txtStationName.Text, CStr(o.nudScanTime.Value), o.txtHostPort.Text, o.dtpShift1StartTime.Value.ToString("HH:mm"), o.txtMfrCode.Text, o.cboFilterValue.Text, o.cboZebraPrinterPort.Text})
            Assert.That(Shown, [Is].EqualTo({"Dock 9", "45", "5151", "05:00", "3", "Kit", Port}))
        Finally
            Ui.Close(Form)
        End Try
    End Sub

    <Test>
    Public Sub TheHostControlReconnectsAtANewHostAddress()
        Station.Prepare()
        ' The host listens on a free loopback port, while the configuration starts at a different
        ' address where nothing listens.
        Dim Host As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Host.Start()
        App.Configuration.HostPort = CType(Host.LocalEndpoint, Net.IPEndPoint).Port
        App.Configuration.HostIPAddress = "127.0.0.2"
        App.Configuration.RunSystemStandAlone = False
        Dim Form = Ui.WaitingForPallet()
        Try
            Assert.That(Form.lblHostStatus.Text, [Is].EqualTo("Host: Not Connected"))
            OpenOptions(Form, "portal", Sub(o)
                                            o.txtHostIPAddress.Text = "127.0.0.1"
                                            Ui.Click(o.btnOK)
                                        End Sub)
            ' Changing only the host address in Options and pressing OK must reconnect without
            ' restarting the form.
            Assert.That(Ui.WaitFor(Function() Form.lblHostStatus.Text = "Host: Connected"), [Is].True)
        Finally
            Ui.Close(Form)
            Host.Stop()
        End Try
    End Sub

    <Test>
    Public Sub SaveStopsAtAnInvalidFieldAndShowsItsPage()
        Station.Prepare()
        Dim Form = Ui.WaitingForPallet()
        Try
            Dim Pages As New List(Of String)
            OpenOptions(Form, "portal", Sub(o)
                                            ' Sets one field to a bad value, clicks OK, records
                                            ' the tab the dialog switched to, then restores the
                                            ' good value so the next check fails on its own field
                                            ' only; the dialog stays open after each refusal and
                                            ' is reused.
                                            Dim Try1 = Sub(Ctrl As TextBox, Bad As String)
                                                           Dim Good = Ctrl.Text
                                                           Ctrl.Text = Bad
                                                           Ui.Click(o.btnOK)
                                                           Pages.Add(o.tbcPanels.SelectedTab.Name)
                                                           Ctrl.Text = Good
                                                       End Sub
                                            ' Empty station name, an address octet over 255, port
                                            ' "5" and a missing folder map to General, XPortal,
                                            ' Database and General.
                                            Try1(o.txtStationName, "")
                                            Try1(o.txtSpeedwayIPAddressValue, "300.1.1.1")
                                            Try1(o.txtHostPort, "5")
                                            Try1(o.txtFileLocation, Path.Combine(Station.Folder, "missing"))
                                        End Sub)
            Assert.That(Ui.Boxes, [Is].EqualTo({"Invalid Data: " & MsgWhatAreStationName, "Invalid Data: " & MsgWhatAreSpeedwayAddress,
                                                "Invalid Data: " & MsgWhatArePort, "Invalid Data: " & MsgWhereIsFolder}))
            Assert.That(Pages, [Is].EqualTo({"tabGeneral", "tabXPortal", "tabDatabase", "tabGeneral"}))
            ' Nothing was saved, so the stored station name is still not empty.
            Assert.That(PortalConfiguration.Load().StationName, [Is].Not.EqualTo(""))
        Finally
            Ui.Close(Form)
        End Try
    End Sub

    <Test>
    Public Sub ANewPasswordNeedsTheCurrentOneAndTwoEqualEntries()
        Station.Prepare()
        Dim Form = Ui.WaitingForPallet()
        Try
            OpenOptions(Form, "portal", Sub(o)
                                            ' Three attempts: wrong current password, mismatched
                                            ' new entries, then a valid change; only the last
                                            ' succeeds, leaving two refusal boxes.
                                            For Each Entry In {({"nope", "dock", "dock"}), ({"portal", "dock", "dick"}), ({"portal", "dock", "dock"})}
                                                o.txtCurrentPassword.Text = Entry(0)
                                                o.txtNewPassword1.Text = Entry(1)
                                                o.txtNewPassword2.Text = Entry(2)
                                                Ui.Click(o.btnSetNewPassword)
                                            Next
                                        End Sub)
            Assert.That(Ui.Boxes.Count, [Is].EqualTo(2), "the wrong current password and the differing entries are refused")
            ' The new password is kept as EncryptStringSHA256 of its text, both in memory and in
            ' the saved configuration.
            Assert.That(App.Configuration.InstalledResourceCode, [Is].EqualTo(NorthernApex.Security.EncryptStringSHA256("dock")))
            Assert.That(PortalConfiguration.Load().InstalledResourceCode, [Is].EqualTo(NorthernApex.Security.EncryptStringSHA256("dock")))
        Finally
            Ui.Close(Form)
        End Try
    End Sub

    <Test>
    Public Sub TestPingAndTestSqlConnectionReportTheirResult()
        Station.Prepare()
        App.Configuration.VerboseLoggingEnabled = True
        Dim Form = Ui.WaitingForPallet()
        Try
            OpenOptions(Form, "portal", Sub(o)
                                            ' The ping goes to a loopback address and must
                                            ' succeed; the SQL string points at port 1 with a
                                            ' 2-second timeout and must fail.
                                            o.txtSpeedwayIPAddressValue.Text = "127.0.0.1"
                                            Ui.Click(o.btnRFIDPing)
                                            o.txtSQLConnectionString.Text = "Server=127.0.0.1,1;Database=none;User Id=sa;Password=x;Connect Timeout=2"
                                            Ui.Click(o.btnSQLTest)
                                        End Sub)
            Assert.That(Ui.Boxes(0), [Is].EqualTo("Ok!: Connection Success!"))
            ' The failure box has an empty caption, so its text starts with ": " followed by the
            ' error.
            Assert.That(Ui.Boxes(1), Does.StartWith(": ").And.Length.GreaterThan(2), "the failure message of the SQL connection")
        Finally
            Ui.Close(Form)
        End Try
    End Sub

End Class
