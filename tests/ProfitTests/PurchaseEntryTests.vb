Imports System.Reflection
Imports PELDEVO_PROFIT

' Transaction > Purchase Entry (F6): a purchase from a distributor raises the stock.
Public Class PurchaseEntryTests
    Public Sub New()
        ' The folder that TestDb.Fresh returns is not needed here, since these tests export
        ' nothing.
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        ' Pen: rate 10, 18% GST and a 5% discount; Book: rate 50, 12%, no discount; each starts
        ' with a stock of 10.
        Stockroom.Item("P1", "Pen", 10, 18, 5)
        Stockroom.Item("B1", "Book", 50, 12, 0)
    End Sub

    <Fact>
    Public Sub PurchasesSeveralItemsWithGstAndDiscount()
        Dim screen As New PurchaseEntry
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        ' Buy takes the quantity first, then the discount percent typed into the line.
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 10, 5)
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Book", 4, 0)
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        ' Stock rises by the quantity bought: 10 + 10 = 20 Pens and 10 + 4 = 14 Books.
        Assert.Equal(20.0, Stockroom.Stock("P1"))
        Assert.Equal(14.0, Stockroom.Stock("B1"))
        ' 10 x 10 less 5% = 95 + 18% GST = 112.10; 4 x 50 = 200 + 12% = 224
        Assert.Equal(112.1, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM PURCHASEITEMS WHERE ItemCode = 'P1'")), 2)
        ' The lines add up to 112.10 + 224 = 336.10, yet the saved total is 336.
        Assert.Equal(336.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM PURCHASE")))

        ' New Entry starts the resale total afresh: one Book resells at 75 + 12% = 84.
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        ' The distributor is typed again for the new entry before its line is bought.
        screen.cmbname.Text = "Asha Traders"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Book", 1, 0)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' Total = 56 picks out the second entry, one Book: 50 + 12% = 56.
        Assert.Equal(84.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT ResaleValue FROM PURCHASE WHERE Total = 56")), 2)
    End Sub

    <Fact>
    Public Sub SavesAndPrintsAndSendsTheItemsBoughtToBarcodeLabels()
        Dim screen As New PurchaseEntry
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 3, 0)
        ' Viewed runs the click and returns the text that the report viewer showed for the printed
        ' bill.
        Dim bill = Viewed(Sub() screen.menuPSave.PerformClick())
        Assert.Contains("1 | Pen	Blue /  | 3.000 | NOS | 10.00 | 0.00 | 18.00 | 5.40 | 35.40", bill)
        ' The bill's grand total shows 35.00 against the line's 35.40.
        Assert.Contains("GrdTotal = 35.00", bill)
        ' Save and Print still books the stock: 10 + 3 = 13.
        Assert.Equal(13.0, Stockroom.Stock("P1"))

        screen.menuBarCode.PerformClick()
        ' Opened finds the BarCodeGen form that the menu opened, carrying the items just bought.
        Dim barcodes = Opened(Of BarCodeGen)()
        Assert.Equal("P1", barcodes.dgPrint.Rows(0).Cells(2).Value)
        Dim labels = Viewed(Sub() Dialogs.Press(barcodes.cmdprint))
        ' One "!P1!" label is printed for each of the 3 Pens bought.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(labels, "!P1!").Count)
    End Sub

    <Fact>
    Public Sub NumbersAnEntryInItsFinancialYearAndAsksBeforeOverpaying()
        Dim screen As New PurchaseEntry
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 1, 0)
        screen.txtAmountPaid.Text = "500"
        ' Paying 500 against a bill of about 11.80 raises the overpay alert, and No stops the
        ' save.
        Dim shown = Dialogs.Answer(DialogResult.No, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Alert|The input of Amount Paid is more than the Grand Total. Are you sure want to continue?"}, shown)
        ' Nothing is written to PURCHASE after the refusal.
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM PURCHASE")))

        ' January to March belong to the financial year that began the April before.
        screen.txtAmountPaid.Text = ""
        ' A February date falls in the financial year that began the April before, so the entry
        ' number starts with the year before the date's own year, followed by 000001.
        screen.dtDate.Value = New Date(Today.Year - 1, 2, 15)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal((Today.Year - 2) & "000001", TestDb.Scalar("PROFITSTORAGE", "SELECT PurchaseNumber FROM PURCHASE"))
    End Sub

    <Fact>
    Public Sub RefusesAPurchaseWithNoDistributor()
        Dim screen As New PurchaseEntry
        screen.Show()
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 1, 0)
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Validation|*Don't leave necessory Distributor detail fields blank."}, shown)
        ' The refused save leaves the Pen's stock at 10.
        Assert.Equal(10.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub LoadsEditsAndCancelsASavedPurchase()
        ' An underscore in a code is a plain character: buying P_2 leaves PX2 alone, saved or modified.
        Stockroom.Item("P_2", "Pencil", 5, 0, 0)
        ' PX2 differs from P_2 only where the underscore stands, so a LIKE-style match on P_2
        ' would also take it in.
        Stockroom.Item("PX2", "Pad", 5, 0, 0)
        Dim screen As New PurchaseEntry
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pencil", 10, 0)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 10 + 10 Pencils = 20, while the Pad stays at 10.
        Assert.Equal(20.0, Stockroom.Stock("P_2"))
        Assert.Equal(10.0, Stockroom.Stock("PX2"))
        CloseScreen(screen)

        ' With FrAcNum set to the saved number, the next PurchaseEntry opens that entry; the
        ' distributor check below confirms it loaded.
        FrAcNum = CStr(TestDb.Scalar("PROFITSTORAGE", "SELECT PurchaseNumber FROM PURCHASE"))
        screen = New PurchaseEntry
        screen.Show()
        Assert.Equal("Asha Traders", screen.cmbname.Text)
        screen.dgbill.CurrentCell = screen.dgbill.Rows(0).Cells(2)
        ' Raise calls the grid's protected OnCellDoubleClick, which brings the saved line back
        ' into the item grid for editing.
        Raise(screen.dgbill, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
        ' Changing the quantity to 12 in column 6 replaces the earlier 10.
        Stockroom.Cell(screen.dgItem, 6, 12)
        Key(screen.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' The edit replaces the booked quantity rather than adding to it: 10 + 12 = 22, not 32.
        Assert.Equal(22.0, Stockroom.Stock("P_2"))
        Assert.Equal(10.0, Stockroom.Stock("PX2"))

        ' Cancelling asks first; Yes goes ahead and a confirmation follows.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuDelete.PerformClick())
        Assert.Equal({"Cancel Confirmation|Are you sure want to cancel this entry?", "Cancelled|Purchase Entry cancelled successfully."}, shown)
        ' The 12 Pencils come back out of stock, down to 10.
        Assert.Equal(10.0, Stockroom.Stock("P_2"))
        ' The cancelled purchase keeps its row, flagged with Present false.
        Assert.False(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Present FROM PURCHASE")))
    End Sub

    <Fact>
    Public Sub AScannedItemFromAnUnregisteredDealerKeepsItsTaxableValue()
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET OutputVATMethod = 'Inclusive'")
        Dim screen As New PurchaseEntry
        screen.Show()
        ' In Fast mode, Enter on a scanned code lists the line at once, without the quantity and
        ' discount steps that Buy goes through.
        screen.cmbBillMode.Text = "Fast"
        screen.chkURD.Checked = True
        screen.cmbSearch.Text = "P1"
        Key(screen.cmbSearch, ChrW(13))
        ' 10 less 5% is 9.50 taxable; URD leaves the 18% out of the amount.
        Assert.Equal("9.50", screen.dgbill.Rows(0).Cells(13).Value)
        Assert.Equal("9.50", screen.dgbill.Rows(0).Cells(18).Value)

        ' With a line listed URD stays as it is, after one alert.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.chkURD.Checked = False)
        Assert.Equal({"Alert|The list contains some Particulars." & vbCrLf & "Remove all to change URD."}, shown)
        Assert.True(screen.chkURD.Checked)
    End Sub

    <Fact>
    Public Sub APercentDiscountOnTaxInclusiveRatesFollowsTheLinesAdded()
        ' Inclusive input VAT treats purchase rates as already including the tax.
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET InputVATMethod = 'Inclusive'")
        Dim screen As New PurchaseEntry
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        ' The 10% is set before any line is added, so it applies to the lines added after it: 10%
        ' of 200 is 20.
        screen.txtDiscAllPercent.Text = "10"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Book", 4, 0)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 200.00, tax included, less 10% of it is 180
        Assert.Equal(180.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM PURCHASE")))
    End Sub
End Class

' Input steps shared by the purchase and stock screens' tests: typed keys, menu clicks, grid clicks, stock rows.
Friend Module Stockroom
    Friend Sub Item(code As String, name As String, rate As Double, gst As Double, discount As Double)
        ' Each item gets the given rate and GST, other rates of 1.5 and 2 times the rate, the
        ' given discount and a stock of 10.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO ITEMS VALUES('" & code & "','" & name & "','Blue','','9608','NOS'," & gst & ",0," & rate & "," & rate * 1.5 & "," & rate * 2 & "," & discount & ",10,0,0,0,1,'','" & code & "'," & rate * 1.5 & ",1,'')")
    End Sub

    Friend Function Stock(code As String) As Double
        ' Reads the stock straight from ITEMS, so it shows what a save actually wrote.
        Return CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Stock FROM ITEMS WHERE ItemCode = '" & code & "'"))
    End Function

    ''' <summary>Searches an item, types its quantity and discount percent and takes the row into the bill with Enter.</summary>
    Friend Sub Buy(search As ComboBox, grid As DataGridView, name As String, qty As Double, discountPercent As Double)
        search.Text = name
        ' Enter on the search fills the item grid; the next steps work on its first row, the top
        ' match.
        Key(search, ChrW(13))
        ' Column 6 holds the quantity and column 11 the discount percent.
        Cell(grid, 6, qty)
        Cell(grid, 11, discountPercent)
        Key(grid, ChrW(13))
    End Sub

    Friend Sub Cell(grid As DataGridView, col As Integer, value As Object)
        ' The current cell is moved first, so the Enter that follows acts on the edited row.
        grid.CurrentCell = grid.Rows(0).Cells(col)
        ' The value goes in as text, as typing would put it.
        grid.CurrentCell.Value = value.ToString()
    End Sub
End Module
