Imports System.IO

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PalletLoadTests

    Private Shared Function Grid(Main As frmMain2) As String()
        ' Joins the first five cells of every grid row with spaces.
        Return Main.dgvCartContents.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell)().Take(5).Select(Function(c) c.Value))).ToArray()
    End Function

    <Test>
    Public Sub LoadingMergesAnItemsLinesSkipsOtherPalletsAndReportsABadQuantity()
        Station.Prepare()
        Dim FilePath = Station.WritePallet("W1234567", "A,2", "A,3", "B,1", "C,x")
        File.AppendAllLines(FilePath, {"W7654321,SN,PWA,PW desc,D,Desc D,4,H,P,1,1,op"})
        Dim Main = Ui.WaitingForPallet()
        Try
            Ui.EnterPallet(Main, "W1234567")
            Assert.That(Grid(Main), [Is].EqualTo({"A Desc A 5 / 0", "B Desc B 1 / 0"}))
            Assert.That(Main.dgvCartContents.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Height), [Is].All.EqualTo(Main.dgvCartContents.RowTemplate.Height))
            ' Expected quantity 5 + 1 = 6, and nothing is scanned yet, so shorts are also 6.
            Assert.That({Main.lblExpectedQty.Text, Main.lblCurShorts.Text}, [Is].EqualTo({"6", "6"}))
            Assert.That(Ui.Boxes, [Is].EqualTo({"Input Error: Invalid Item Count in the following Lines: Invalid Item Count in Line: 4, Item Num: C"}))
            ' A loaded pallet locks pallet entry and enables Start Scan.
            Assert.That(Main.txtPortalPalletId.Enabled, [Is].False)
            Assert.That(Main.btnPortalStartScan.Enabled, [Is].True)

            ' Clear Screen empties both grids, sets the expected quantity to 0, deletes the pallet
            ' file and re-enables an empty pallet entry.
            Ui.Click(Main.btnClearScreen)
            Assert.That(Main.dgvCartContents.Rows.Count + Main.dgvBadTags.Rows.Count, [Is].EqualTo(0))
            Assert.That(Main.lblExpectedQty.Text, [Is].EqualTo("0"))
            Assert.That(File.Exists(FilePath), [Is].False, "Clear Screen deletes the pallet file")
            Assert.That(Main.txtPortalPalletId.Enabled AndAlso Main.txtPortalPalletId.Text = "", [Is].True)
        Finally
            Ui.Close(Main)
        End Try
    End Sub

    <Test>
    Public Sub AnEmptyIdAMissingFileAndAFileWithoutThePalletEachSayWhy()
        Station.Prepare()
        Station.WritePallet("W1111111", "A,1")
        ' The file named for W2222222 holds W1111111's lines, so it is found but lists no items
        ' for that pallet.
        File.Move(Path.Combine(Station.Folder, "Pallet_W1111111.txt"), Path.Combine(Station.Folder, "Pallet_W2222222.txt"))
        Dim Main = Ui.WaitingForPallet()
        Try
            Ui.EnterPallet(Main, " ")
            Ui.EnterPallet(Main, "W3333333")
            Ui.EnterPallet(Main, "W2222222")
            ' Blank id, missing file and a file without the pallet each give one box, in that
            ' order, and pallet entry stays enabled.
            Assert.That(Ui.Boxes, [Is].EqualTo({"Input Required: Please enter a Pallet Id to continue.",
                                                "No data: The Pallet Build file could not be located!",
                                                "No data: No Items Found on Pallet."}))
            Assert.That(Main.txtPortalPalletId.Enabled, [Is].True)
        Finally
            Ui.Close(Main)
        End Try
    End Sub

    <Test>
    Public Sub TheKeypadLoadsAFiveDigitPalletAndRefusesOtherLengths()
        Station.Prepare()
        Station.WritePallet("12345", "A,1")
        Dim Main = Ui.WaitingForPallet()
        Dim Digits As String = Nothing
        ' Presses the keypad button for each digit by its text, then OK.
        Ui.DialogHandler = Sub(d)
                               For Each c In Digits
                                   Ui.Click(d.Controls.OfType(Of Button)().First(Function(b) b.Text = c))
                               Next
                               Ui.Click(d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK"))
                           End Sub
        Try
            Digits = "1234"
            Ui.Click(Main.btnKeyPad)
            ' Four digits are refused with the 5-or-6 message, and the keypad stays enabled.
            Assert.That(Ui.Boxes.Single(), Does.StartWith("Pallet Id Invalid: Pallet Id's must be 5 or 6 Digits."))
            Assert.That(Main.btnKeyPad.Enabled, [Is].True)
            Digits = "12345"
            Ui.Click(Main.btnKeyPad)
            Assert.That(Grid(Main), [Is].EqualTo({"A Desc A 1 / 0"}))
            ' Once 12345 is loaded, the keypad is disabled.
            Assert.That(Main.btnKeyPad.Enabled, [Is].False, "no other pallet is keyed in over a loaded one")
        Finally
            Ui.Close(Main)
        End Try
    End Sub

End Class
