Imports PELDEVO_PROFIT

' Reports › Estimate, Sales Order / Job Order and Purchase Order reports, on the shared documents (ReportData).
Public Class OrderReportsTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub EstimateOverallView()
        Dim screen = Open(New EstimateAcc, March1)
        Assert.Equal({"EST26000001"}, Column(screen, 1))
        Assert.Equal({"", "", "Total :", "0.00", "24.00", "224.00"}, Footer(screen))
        Assert.Contains("total = 224.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub EstimateCompleteView()
        Dim screen = Open(New EstimateComplete, March1)
        Assert.Equal({"Pen Blue"}, Column(screen, 3))
        Assert.Equal({"", "", "", "Total :", "4.000", "", "", "200.00", "0.00", "24.00", "224.00"}, Footer(screen))
        Assert.Contains("total = 224.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SalesOrderOverallView()
        Dim screen = Open(New OrderSalesAcc, March1)
        Assert.Equal({"SO26000001"}, Column(screen, 1))
        Assert.Equal({"", "", "Total :", "0.00", "18.00", "168.00"}, Footer(screen))
        Assert.Contains("total = 168.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SalesOrderCompleteView()
        Dim screen = Open(New OrderSalesComplete, March1)
        Assert.Equal({"Pen Blue"}, Column(screen, 3))
        Assert.Equal({"", "", "", "Total :", "3.000", "", "", "150.00", "0.00", "18.00", "168.00"}, Footer(screen))
        Assert.Contains("total = 168.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SalesOrderStockMovementTakesTheOrdersFromStock()
        Dim screen = Open(New OrderSalesStock, March1)
        Assert.Equal({"P1", "Pen Blue", "3.000", "100.000", "97.000"}, Row(screen, 0))
        Assert.Contains("DebitTotal = 3.000", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseOrderOverallView()
        Dim screen = Open(New OrderPurchaseAcc, March1)
        Assert.Equal({"PO26000001"}, Column(screen, 1))
        Assert.Equal({"", "", "Total :", "0.00", "15.00", "315.00"}, Footer(screen))
        Assert.Contains("total = 315.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseOrderCompleteView()
        Dim screen = Open(New OrderPurchaseComplete, March1)
        Assert.Equal({"Book A4"}, Column(screen, 3))
        Assert.Equal({"", "", "", "Total :", "2.000", "", "", "300.00", "0.00", "15.00", "315.00", "400.00"}, Footer(screen))
        Assert.Contains("total = 315.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseOrderStockMovementAddsTheOrdersToStock()
        Dim screen = Open(New OrderPurchaseStock, March1)
        Assert.Equal({"B1", "Book A4", "2.000", "50.000", "52.000"}, Row(screen, 0))
        Assert.Contains("DebitTotal = 2.000", Printed(screen))
        screen.Close()
    End Sub
End Class
