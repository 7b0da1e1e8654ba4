Imports PELDEVO_PROFIT

' Reports › Purchase Report (overall view, complete view, payments) and the debit notes, on the shared documents (ReportData).
Public Class PurchaseReportsTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub OverallViewListsThePurchases()
        ' Purchases from 1 to 31 March: only bill SA-77 falls in range.
        Dim screen = Open(New PurchaseAcc, March1)
        Assert.Equal({"SA-77"}, Column(screen, 1))
        ' VAT 48, total 448 and 248 paid, which leaves 448 - 248 = 200 due.
        Assert.Equal({"", "", "Total :", "0.00", "48.00", "448.00", "248.00", "0.00", "200.00"}, Footer(screen))
        Assert.Contains("CreditTotal = 200.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CompleteViewListsTheItemsWithTheirSaleValue()
        Dim screen = Open(New PurchaseComplete, March1)
        Assert.Equal({"Pen Blue"}, Column(screen, 3))
        ' 10 Pens at 40 = 400, plus 48 VAT = 448; at the selling rate of 50 they would fetch 500.
        Assert.Equal({"", "", "", "Total :", "10.000", "", "", "400.00", "0.00", "48.00", "448.00", "500.00"}, Footer(screen))
        Assert.Contains("TotRSale = 500.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PaymentsViewSetsPurchasesAgainstWhatWasPaid()
        Dim screen = Open(New PurchasePayment, March1)
        ' The purchase, the debit note and the payment are each listed in their own row.
        Assert.Equal({"Purchase", "Debit Note", "Payment"}, Column(screen, 1))
        ' One side is the purchase plus the debit note, 448 + 44.80 = 492.80, and the other is 248
        ' + 100 paid + 44.80 = 392.80, which leaves 100 due.
        Assert.Equal({"", "", "", "Total :", "392.80", "492.80"}, Footer(screen))
        Assert.Contains("Due = 100.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebitNoteOverallView()
        Dim screen = Open(New ReturnPurchaseAcc, March1)
        Assert.Equal({"26000001"}, Column(screen, 1))
        ' One Pen returned: VAT 4.80 and total 44.80, all settled.
        Assert.Equal({"", "", "Total :", "0.00", "4.80", "44.80", "44.80", "0.00", "0.00"}, Footer(screen))
        Assert.Contains("total = 44.80", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebitNoteCompleteView()
        Dim screen = Open(New ReturnPurchaseComplete, March1)
        Assert.Equal({"Pen Blue"}, Column(screen, 3))
        ' One Pen at 40 plus 12% VAT, which is 4.80, comes to 44.80.
        Assert.Equal({"", "", "", "Total :", "1.000", "", "", "40.00", "0.00", "4.80", "44.80"}, Footer(screen))
        Assert.Contains("total = 44.80", Printed(screen))
        screen.Close()
    End Sub
End Class
