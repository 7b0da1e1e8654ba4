Imports PELDEVO_PROFIT

' Reports › Sales Report: the overall and complete views and the receipts, on the shared documents (ReportData).
Public Class SalesReportsTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub OverallViewListsTheInvoicesAndPrintsTheirTotals()
        Dim screen = Open(New SalesAcc, March1)
        Assert.Equal({"INV26000001", "INV26000002"}, Column(screen, 1))
        Assert.Equal({"", "", "Total :", "0.00", "28.00", "378.00", "256.00", "100.00", "22.00"}, Footer(screen))
        Dim report = Printed(screen)
        Assert.Contains("total = 378.00", report)
        Assert.Contains("CreditTotal = 22.00", report)
        screen.Close()
    End Sub
End Class
