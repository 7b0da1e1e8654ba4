Imports PELDEVO_PROFIT

' Reports › Sales Report (overall view, complete view, receipts) and the credit notes, on the shared documents (ReportData).
Public Class SalesReportsTests
    ''' <summary>
    ''' Each test reads the same shared documents, made afresh.
    ''' </summary>
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub OverallViewListsTheInvoicesAndPrintsTheirTotals()
        Dim screen = Open(New SalesAcc, March1)
        Assert.Equal({"INV26000001", "INV26000002"}, Column(screen, 1))
        ' The last three footer cells add up to the total: 256.00 + 100.00 + 22.00 = 378.00. The
        ' 22.00 is also the printed CreditTotal.
        Assert.Equal({"", "", "Total :", "0.00", "28.00", "378.00", "256.00", "100.00", "22.00"}, Footer(screen))
        Dim report = Printed(screen)
        Assert.Contains("total = 378.00", report)
        Assert.Contains("CreditTotal = 22.00", report)
        screen.Close()
    End Sub

    <Fact>
    Public Sub CompleteViewListsTheItems()
        Dim screen = Open(New SalesComplete, March1)
        Assert.Equal({"Pen Blue", "Book A4", "Pen Blue"}, Column(screen, 3))
        ' 350.00 + 28.00 tax = 378.00, the same total as the overall view.
        Assert.Equal({"", "", "", "Total :", "4.000", "", "", "350.00", "0.00", "28.00", "378.00"}, Footer(screen))
        Assert.Contains("TotQty = 4.000", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ReceiptsViewSetsSalesAgainstWhatWasReceived()
        Dim screen = Open(New SalesReceipt, March1)
        Assert.Equal({"Sales", "Sales", "Credit Note", "Receipt"}, Column(screen, 1))
        ' The Due printed below is the sales column less the received column: 434.00 − 424.00 =
        ' 10.00.
        Assert.Equal({"", "", "", "Total :", "434.00", "424.00"}, Footer(screen))
        Assert.Contains("Due = 10.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteOverallView()
        Dim screen = Open(New ReturnSalesAcc, March1)
        Assert.Equal({"SR26000001"}, Column(screen, 1))
        ' There is one credit note worth 56.00, including 6.00 of tax.
        Assert.Equal({"", "", "Total :", "0.00", "6.00", "56.00", "56.00", "0.00", "0.00"}, Footer(screen))
        Assert.Contains("total = 56.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteCompleteView()
        Dim screen = Open(New ReturnSalesComplete, March1)
        Assert.Equal({"Pen Blue"}, Column(screen, 3))
        ' One pen returned: 50.00 + 6.00 tax = 56.00, as in the overall view.
        Assert.Equal({"", "", "", "Total :", "1.000", "", "", "50.00", "0.00", "6.00", "56.00"}, Footer(screen))
        Assert.Contains("total = 56.00", Printed(screen))
        screen.Close()
    End Sub
End Class
