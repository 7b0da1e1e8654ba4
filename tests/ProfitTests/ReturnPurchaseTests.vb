Imports PELDEVO_PROFIT

' Transaction > Returns > Debit Note (F8): goods returned to a distributor leave the stock.
Public Class ReturnPurchaseTests
    ''' <summary>
    ''' Every test gets a new PROFITSTORAGE database, with the program's connection globals pointed
    ''' at it. Pen (P1) is the item the later tests buy back; the worked totals below take 10 and 18
    ''' as its rate and tax percent.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        Stockroom.Item("P1", "Pen", 10, 18, 0)
    End Sub

    <Fact>
    Public Sub AReturnLowersTheStock()
        ' An underscore in a code is a plain character: returning P_2 leaves PX2 alone.
        Stockroom.Item("P_2", "Pencil", 10, 18, 0)
        ' PX2 differs from P_2 only where the underscore stands. Its stock must still read 10
        ' after the pencils go back.
        Stockroom.Item("PX2", "Pad", 5, 0, 0)
        Dim screen As New ReturnPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        ' Four pencils go on the note, so 10 − 4 = 6 is left for P_2.
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pencil", 4, 0)
        ' Saving answered with OK must show one message and no other.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        Assert.Equal(6.0, Stockroom.Stock("P_2"))
        Assert.Equal(10.0, Stockroom.Stock("PX2"))
        ' 4 × 10.00 = 40.00, plus 18% tax (7.20), is 47.20. The check allows two decimal places.
        Assert.Equal(47.2, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM RETURNPURCHASEITEMS WHERE ItemCode = 'P_2'")), 2)

        ' Cancelling the saved note puts the goods back.
        shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuDelete.PerformClick())
        ' The cancel asks first, and the Yes answer lets it go through; the second message
        ' confirms it. The four pencils then return, bringing P_2 back to 10.
        Assert.Equal({"Cancel Confirmation|Are you sure want to cancel this entry?", "Cancelled|Debit Note cancelled successfully."}, shown)
        Assert.Equal(10.0, Stockroom.Stock("P_2"))
    End Sub

    ''' <summary>
    ''' Once a line is listed, URD cannot be ticked.
    ''' </summary>
    <Fact>
    Public Sub URDStaysWhileLinesAreListed()
        Dim screen As New ReturnPurchase
        screen.Show()
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 1, 0)
        ' Setting Checked runs the screen's own handler, which shows the alert and unticks the box
        ' again.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.chkURD.Checked = True)
        Assert.Equal({"Alert|The list contains some Particulars." & vbNewLine & "Remove all to change URD."}, shown)
        Assert.False(screen.chkURD.Checked)
    End Sub

    <Fact>
    Public Sub ReturnsAFeeAtItsRateAndTax()
        ' The FEES row is inserted by position, so it depends on the table's column order; 100 and
        ' 5 are the rate and tax percent used in the sum below.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO FEES VALUES('Freight', 'NOS', 100, 5, '9965')")
        Dim screen As New ReturnPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        screen.cmbSearch.Text = "Freight"
        ' Enter in the search box finds the fee, and Enter on the found grid adds it as a line. No
        ' cell click is used here, unlike SalesDocs.AddItem.
        Key(screen.cmbSearch, ChrW(13))
        Key(screen.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 100 + 5% GST = 105.00
        Assert.Equal(5.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT VAT FROM RETURNPURCHASEITEMS WHERE Category = 'Freight'")))
        ' One fee at 100.00 with 5% tax is stored as 105.00.
        Assert.Equal(105.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM RETURNPURCHASEITEMS WHERE Category = 'Freight'")))
    End Sub

    <Fact>
    Public Sub APercentDiscountFollowsTheLinesAdded()
        Dim screen As New ReturnPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        ' The percent is typed before any line exists, so the discount must be worked out again
        ' when the pen line is added.
        screen.txtDiscAllPercent.Text = "10"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        ' Column 6 of the found grid holds the quantity, as in SalesDocs.AddItem; here it is set
        ' to 4.
        Stockroom.Cell(screen.dgItem, 6, 4)
        Key(screen.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 47.20 less 10% of the 40.00 taxable value is 43.20, rounded off to 43
        Assert.Equal(43.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM RETURNPURCHASE")))
    End Sub
End Class
