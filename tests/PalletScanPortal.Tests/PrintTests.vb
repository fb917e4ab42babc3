Imports System.IO

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PrintTests

    <Test>
    Public Sub PrintExceptionsPrintsEachInvalidLineAndEachBadTag()
        Station.Prepare()
        Dim PrintDir = Path.Combine(Station.Folder, "prints")
        ' Prepare has just deleted and recreated Station.Folder, so this prints folder starts
        ' empty, and the test can read back the single file that appears in it after Print is
        ' clicked.
        Environment.SetEnvironmentVariable("PALLETSCAN_PRINT_DIR", PrintDir)
        App.Configuration.StationName = "Dock 4"
        ' With one extra allowed per item, B (expected 1, tags 2 to 5, so 4 scanned) is still
        ' over, and its printed row expects 2, which is the excess of 3 less this allowance.
        App.Configuration.MaxOverage_Item = 1
        Station.WritePallet("W1234567", "A,3", "B,1")
        Station.SetField(Station.Tag("A", 1), Station.Tag("B", 2), Station.Tag("B", 3), Station.Tag("B", 4), Station.Tag("B", 5), Station.Tag("Q", 6))
        Dim Main = Ui.WaitingForPallet()
        Try
            Ui.EnterPallet(Main, "W1234567")
            Ui.Click(Main.btnPortalStartScan)
            ' Overages of 3 come from B's four tags against one expected, and the one unexpected
            ' tag is Q 6, which has no pallet line.
            Assert.That(Ui.WaitFor(Function() Main.lblCurOverages.Text = "3" AndAlso Main.lblCurUnexpectedTags.Text = "1"), [Is].True)
            ' A second click on the same button stops the scan before printing.
            Ui.Click(Main.btnPortalStartScan)
            Assert.That(Main.btnPrint.Text, [Is].EqualTo("Print Exceptions"))
            Ui.Click(Main.btnPrint)
            Dim Printed = File.ReadAllLines(Directory.GetFiles(PrintDir).Single())
            Assert.That(Printed(0), Does.Match("^Pallet Exceptions\t\S+"))
            ' Data rows begin on the third line, after the title line checked above and the line
            ' that follows it.
            Dim Rows = Printed.Skip(2).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
            Assert.That(Rows.Select(Function(r) String.Join(" ", r(0), r(1), r(2), r(8), r(9), r(10), r(11))),
                        [Is].EqualTo({"W1234567 Dock 4 A Shortage 3 1 2", "W1234567 Dock 4 B OverPack 1 4 2",
                                      "W1234567 Dock 4 " & Station.Tag("Q", 6) & " Unexpected Item 0 1 1"}))
        Finally
            Ui.Close(Main)
        End Try
    End Sub

End Class
