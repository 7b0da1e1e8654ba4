Imports PELDEVO_PROFIT

' Transaction > Order Entry > Purchase Order: an order to a distributor, which leaves the stock as it is.
Public Class OrderPurchaseTests
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        Stockroom.Item("P1", "Pen", 10, 18, 0)
    End Sub

    <Fact>
    Public Sub SavesAndPrintsAnOrder()
        Dim screen As New OrderPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 5, 10)
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Saved|Purchase Order saved successfully."}, shown)
        ' 5 x 10 less 10% = 45 + 18% GST = 53.10
        Assert.Equal(53.1, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM PURCHASEORDERITEMS WHERE ItemCode = 'P1'")), 2)
        Assert.Equal(10.0, Stockroom.Stock("P1"))

        Dim bill = Viewed(Sub() screen.menuPSave.PerformClick())
        Assert.Contains("billtype = PURCHASE ORDER", bill)
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM PURCHASEORDER")))
    End Sub

    <Fact>
    Public Sub RefusesAnOrderWithNoDistributor()
        Dim screen As New OrderPurchase
        screen.Show()
        Stockroom.Buy(screen.cmbSearch, screen.dgItem, "Pen", 5, 0)
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Validation|*Don't leave necessory Distributor detail fields blank."}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM PURCHASEORDER")))
    End Sub

    <Fact>
    Public Sub OrdersAFeeAtItsRateAndTax()
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO FEES VALUES('Freight', 'NOS', 100, 5, '9965')")
        Dim screen As New OrderPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        screen.cmbSearch.Text = "Freight"
        Key(screen.cmbSearch, ChrW(13))
        Key(screen.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 100 + 5% GST = 105.00
        Assert.Equal(5.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT VAT FROM PURCHASEORDERITEMS WHERE Category = 'Freight'")))
        Assert.Equal(105.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM PURCHASEORDERITEMS WHERE Category = 'Freight'")))
    End Sub

    <Fact>
    Public Sub AnAmountTypedWithQuantityOnRateGivesTheQuantity()
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET QtyOnRate=1")
        Dim screen As New OrderPurchase
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        Stockroom.Cell(screen.dgItem, 18, 50)
        Key(screen.dgItem, ChrW(13))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 50.00 at the tax-inclusive rate of 10.00 is 5 Pens.
        Assert.Equal(5.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Qty FROM PURCHASEORDERITEMS WHERE ItemCode = 'P1'")))
        Assert.Equal(50.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM PURCHASEORDERITEMS WHERE ItemCode = 'P1'")))
    End Sub
End Class
