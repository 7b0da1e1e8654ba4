Imports PELDEVO_PROFIT

' Reports › Profit: profit status, partial profit and the profit and loss account, on the shared documents (ReportData).
Public Class ProfitReportsTests
    Public Sub New()
        ' Each test gets a new database holding ReportData's March documents.
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub ProfitStatusSetsCostAgainstSales()
        ' Open generates from 1 March to its default To Date of 31 March.
        Dim screen = Open(New ProfitStatus, March1)
        Assert.Equal({"INV26000001", "INV26000002"}, Column(screen, 1))
        ' Sales before VAT are 2 x 50 + 200 + 50 = 350, and cost is the lines' ProductAmount, 80 +
        ' 150 + 40 = 270, leaving 80 profit.
        Assert.Equal({"", "", "Total :", "270.00", "350.00", "80.00"}, Footer(screen))
        Assert.Contains("CreditTotal = 350.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PartialProfitByItem()
        Dim screen = Open(New PartialProfit, March1)
        ' Each line's profit is its Amount less its ProductAmount: 112 - 80 = 32, 210 - 150 = 60,
        ' 56 - 40 = 16.
        Assert.Equal({"32.00", "60.00", "16.00"}, Column(screen, 8))
        ' The label carries a caption and thousands separators, so the commas are stripped and the
        ' last word is compared: 32 + 60 + 16 = 108.
        Assert.Equal("108.00", screen.lblProfitTotal.Text.Replace(",", "").Split(" "c).Last())
        Assert.Contains("ProfitTotal = 108.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub TransactionChartPlotsTheYearsMonthlyTotals()
        Dim screen As New TransactionChart
        screen.Show()
        screen.dtDate.Value = March1
        Dialogs.Press(screen.cmdGen)
        Dim chart = screen.ChartView.Series
        Assert.Equal({"March"}, chart("Sales").Points.Select(Function(p) p.AxisLabel).ToArray())
        ' March totals include VAT: sales 322 + 56 = 378, purchase 448, sales return 56, purchase
        ' return 44.80.
        Assert.Equal({378.0, 448.0, 56.0, 44.8}, {"Sales", "Purchase", "Sales Return", "Purchase Return"}.Select(Function(s) chart(s).Points(0).YValues(0)).ToArray())
        screen.cmbChartType.Text = "Bar"
        ' Changing the chart type box restyles the series at once, without generating again.
        Assert.Equal("Bar", chart("Purchase Return").ChartType.ToString())
        Application.DoEvents()
        screen.Close()
    End Sub

    <Fact>
    Public Sub ProfitAndLossCountsTheStockAtCost()
        Dim screen = Open(New ProfitAndLoss, March1)
        ' Opening stock is valued at cost: 20 Pens x 40 + 10 Books x 150 = 2,300.
        Assert.Equal({"Opening Stock", "2,300.00", "0.00"}, Row(screen, 0))
        Assert.Equal({"Closing Stock", "0.00", "3,200.00"}, Row(screen, 6))
        Assert.Equal({"Net Profit", "740.00", "0.00"}, Row(screen, 7))
        Assert.Equal({"Total :", "3,590.00", "3,590.00"}, Footer(screen))
        Assert.Contains("DebitTotal = 3590.00", Printed(screen))
        screen.Close()
    End Sub
End Class
