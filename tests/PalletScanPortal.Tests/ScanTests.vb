Imports System.Drawing

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ScanTests
    ''' <summary>
    ''' This field line is not built by Station.Tag. Together with Z 4 it makes the two unexpected
    ''' tags asserted below, yet the bad tag grid lists only the Z tag.
    ''' </summary>
    Const FOREIGN As String = "300833B2DDD9014000000001 E2801160200074CF085B0001"

    Private Shared Function Row(Main As frmMain2, Item As String) As DataGridViewRow
        ' First throws if no row has this item in column 0, so a missing pallet line fails the
        ' test here.
        Return Main.dgvCartContents.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = Item)
    End Function

    Private Shared Function Scanned(Main As frmMain2, Item As String) As String
        ' Column 4 holds the scanned count. Convert.ToString turns an empty cell into "", which
        ' never equals a number, so WaitFor keeps polling.
        Return Convert.ToString(Row(Main, Item).Cells(4).Value)
    End Function

    <Test>
    Public Sub ScanCountsEachTagAgainstItsLineAndEndsByTheOverageRules()
        ' An eight-second scan lets the timeout end the scan within the ten-second wait further
        ' down.
        Station.Prepare(ScanSeconds:=8)
        Station.WritePallet("W1234567", "A,2", "B,1", "C,1")
        ' Against A 2, B 1 and C 1, this field gives A 2 and B 1, leaves C one short, and adds the
        ' Z tag and the foreign line as extras.
        Station.SetField(Station.Tag("A", 1), Station.Tag("A", 2), Station.Tag("B", 3), Station.Tag("Z", 4), FOREIGN)
        Dim Main = Ui.LoadMainForm()
        Try
            Assert.That(Ui.WaitFor(Function() Main.lblReaderStatus.Text = "Reader: Connected"), [Is].True)
            Assert.That(Main.lblReaderStatus.BackColor, [Is].EqualTo(Color.LimeGreen))
            Assert.That(Main.txtPortalPalletId.Enabled, [Is].True)
            Ui.EnterPallet(Main, "W1234567")
            Assert.That(Main.btnPortalStartScan.Enabled, [Is].True)

            Ui.Click(Main.btnPortalStartScan)
            Assert.That(Main.btnPortalStartScan.Text, [Is].EqualTo("Stop Scanning"))
            Assert.That(Ui.WaitFor(Function() Scanned(Main, "A") = "2" AndAlso Scanned(Main, "B") = "1" AndAlso Main.lblCurUnexpectedTags.Text = "2"), [Is].True)
            Assert.That(Row(Main, "A").DefaultCellStyle.BackColor, [Is].EqualTo(Color.LimeGreen))
            Assert.That(Row(Main, "B").DefaultCellStyle.BackColor, [Is].EqualTo(Color.LimeGreen))
            Assert.That(Row(Main, "C").DefaultCellStyle.BackColor, [Is].EqualTo(Color.Red))
            Assert.That(Main.dgvCartContents.Rows(0).Cells(0).Value, [Is].EqualTo("C"), "shortages sort first")
            ' The expected total is 2+1+1 = 4. C is the one shortage, and there are no item
            ' overages because A and B match exactly.
            Assert.That({Main.lblExpectedQty.Text, Main.lblCurShorts.Text, Main.lblCurOverages.Text}, [Is].EqualTo({"4", "1", "0"}))
            Assert.That(Main.dgvBadTags.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)), [Is].EqualTo({"Z SN 4 (Finished)"}))

            ' C 5 is appended while the scan runs, which shows the field file is read again during
            ' scanning.
            Station.AddToField(Station.Tag("C", 5))
            Assert.That(Ui.WaitFor(Function() Scanned(Main, "C") = "1"), [Is].True, "a tag added during the scan is counted")
            Assert.That(Main.lblCurShorts.Text, [Is].EqualTo("0"))

            Main.chkIssuesOnly.Checked = True
            ' Once C is found every line matches, so the issues-only filter leaves no visible row.
            Assert.That(Main.dgvCartContents.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Visible), [Is].EqualTo(0), "issues only hides the matched lines")

            Assert.That(Ui.WaitFor(Function() Main.lblScanTimeRemainingValue.Text = "End of Scan", 10000), [Is].True, "the timeout ends the scan")
            ' Prepare set the pallet overage to 0, so two unexpected tags block completion.
            Assert.That(Main.btnPrint.Enabled AndAlso Main.btnPrint.Text = "Print Exceptions", [Is].True, "two unexpected tags exceed a pallet overage of 0")
            Assert.That(Main.btnCompletePallet.Enabled, [Is].False)

            ' The new limit is only applied by a fresh scan, so the button starts one, waits, and
            ' then stops it.
            App.Configuration.MaxOverage_Pallet = 2
            Ui.Click(Main.btnPortalStartScan)
            Ui.Pump(1500)
            Ui.Click(Main.btnPortalStartScan)
            Assert.That(Main.lblScanTimeRemainingValue.Text, [Is].EqualTo("End of Scan"), "Stop Scanning ends the scan")
            Assert.That(Main.btnCompletePallet.Enabled, [Is].True, "within a pallet overage of 2 the pallet can be completed")
        Finally
            Ui.Close(Main)
        End Try
    End Sub

    <Test>
    Public Sub ReaderAtAnotherAddressIsNotConnected()
        Station.Prepare()
        App.Configuration.ReaderIPAdrs = "192.0.2.1"
        Dim Main = Ui.LoadMainForm()
        Try
            ' The test asserts the absence of a connection, so it pumps for a fixed time instead
            ' of waiting for a condition.
            Ui.Pump(1500)
            Assert.That(Main.lblReaderStatus.Text, [Is].EqualTo("Reader: Not Connected"))
            Assert.That(Main.lblReaderStatus.BackColor, [Is].EqualTo(Color.Red))
            Assert.That(Main.txtPortalPalletId.Enabled, [Is].False)
        Finally
            Ui.Close(Main)
        End Try
    End Sub

End Class
