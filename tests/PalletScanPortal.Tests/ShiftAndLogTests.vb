Imports System.IO
Imports NorthernApex.CabineTRACK.Primewood
Imports NorthernApex.Logger

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ShiftAndLogTests

    <Test>
    Public Sub TheShiftIsTheLatestStartAtOrBeforeTheTime()
        Dim Shifts As New ShiftManager(TimeSpan.FromHours(4), TimeSpan.FromHours(12), TimeSpan.FromHours(20))
        Dim Day = New Date(2026, 12, 15)
        ' Each start is tested on its boundary and one minute before it. 03:59 and 00:00 precede
        ' the 04:00 start, so they fall in shift 3, which began at 20:00 the day before.
        Dim Cases = {"03:59", "04:00", "11:59", "12:00", "19:59", "20:00", "23:59", "00:00"}
        Dim Found = Cases.Select(Function(t)
                                     Dim S = Shifts.StartAt(Day.Add(TimeSpan.Parse(t)))
                                     ' Key is the shift number and Value is the start time,
                                     ' formatted as day, hour and minute, for example "3 14
                                     ' 20:00".
                                     Return S.Key & " " & S.Value.ToString("dd HH:mm")
                                 End Function)
        Assert.That(Found, [Is].EqualTo({"3 14 20:00", "1 15 04:00", "1 15 04:00", "2 15 12:00", "2 15 12:00", "3 15 20:00", "3 15 20:00", "3 14 20:00"}))
    End Sub

    <Test>
    Public Sub TheShiftLabelFollowsTheShiftsAndChangesWhenOneStarts()
        Station.Prepare()
        Dim Settings = Global.PalletScanPortal.My.MySettings.Default
        Dim Main = Ui.LoadMainForm()
        Try
            ' The expected label uses the same start times that Prepare wrote to the settings.
            Dim Expected = New ShiftManager(Settings.Shift1StartTime, Settings.Shift2StartTime, Settings.Shift3StartTime).StartAt(Now)
            Assert.That(Main.lblCurrentShift.Text, [Is].EqualTo(String.Format("Shift: {0}  |  Starting: {1}", Expected.Key, Expected.Value)))
        Finally
            Ui.Close(Main)
        End Try
        Dim Changes As Integer = 0
        ' Shift 1 is set to start two seconds from now. The five-second wait below leaves room for
        ' the manager to notice the change and raise its event once.
        Dim Soon As New ShiftManager(Now.TimeOfDay.Add(TimeSpan.FromSeconds(2)), TimeSpan.FromHours(12), TimeSpan.FromHours(20))
        AddHandler Soon.OnShiftChange, Sub(m) Changes += 1
        Assert.That(Ui.WaitFor(Function() Changes = 1, 5000), [Is].True, "a shift start raises OnShiftChange")
        Assert.That(Soon.CurrentShiftNum, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub ErrorsAreLoggedAndInformationOnlyWithVerboseLogging()
        Station.Prepare()
        ' The log is deleted first so that only lines written by this test are searched.
        If File.Exists(FileLogger.FilePath) Then File.Delete(FileLogger.FilePath)
        App.Configuration.VerboseLoggingEnabled = False
        Station.WritePallet("W1234567", "A,1")
        ' The CreateDate "notadate" cannot be read as a date, so entering this pallet logs an
        ' error even while verbose logging is off.
        File.WriteAllText(Path.Combine(Station.Folder, "Pallet_W1234567.txt"), Station.HEADER & vbNewLine & "W1234567,S,P,D,A,D,1,H,P,notadate,1,op")
        Dim Main = Ui.LoadMainForm()
        Try
            Ui.EnterPallet(Main, "W1234567")
            ' This information line is written while verbose logging is off, so the log must not
            ' contain it.
            AppLogger.LogMsg(LogLevel.Info, "information while quiet")
        Finally
            Ui.Close(Main)
        End Try
        App.Configuration.VerboseLoggingEnabled = True
        ' The form is loaded again after verbose logging is switched on, before the second
        ' information line is written.
        Main = Ui.LoadMainForm()
        AppLogger.LogMsg(LogLevel.Info, "information while verbose")
        Ui.Close(Main)
        App.Configuration.VerboseLoggingEnabled = False
        Dim Log = File.ReadAllText(FileLogger.FilePath)
        Assert.That(Log, Does.Contain("Error reading pallet build file."))
        Assert.That(Log, Does.Not.Contain("information while quiet"))
        Assert.That(Log, Does.Contain("information while verbose"))
    End Sub

End Class
