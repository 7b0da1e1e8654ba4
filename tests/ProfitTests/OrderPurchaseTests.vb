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
End Class
