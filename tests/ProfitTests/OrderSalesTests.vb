Imports PELDEVO_PROFIT

' Transaction > Order Entry > Sales Order / Job Order: save, print, and make an invoice of it.
Public Class OrderSalesTests
    Const Db = "PROFITSTORAGE"

    Public Sub New()
        TestDb.Fresh(GetType(OrderSales), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin"
        SalesDocs.Seed()
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No'")
    End Sub

    <Fact>
    Public Sub SavesPrintsAndMakesAnInvoice()
        TestDb.Execute(Db, "UPDATE ITEMS SET Cess=1 WHERE ItemCode='2'")
        Dim screen As New OrderSales
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick()))
        Assert.Equal(148.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM SALESORDER")))
        Assert.Equal(2L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM SALESORDERITEMS")))
        Dim printed = SalesDocs.LastPrinted()
        Assert.Contains("One Hundred Forty Eight Rupees", printed)
        Assert.Contains("billtype = SALES ORDER", printed)
        Assert.Contains("billno = SO Number : ", printed)

        screen.menuInvoice.PerformClick()
        Dim invoice = Application.OpenForms.OfType(Of InvoiceTax)().Last()
        Assert.Equal(screen.lblbillno.Text, invoice.txtOrderNumber.Text)
        Assert.Equal({"146.00", "1.00"}, {Footer(invoice, "dgbill")(9), Footer(invoice, "dgbill")(16)})
        Dialogs.Answer(DialogResult.OK, Sub() invoice.menuSave.PerformClick())
        Assert.Equal(screen.lblbillno.Text, TestDb.Scalar(Db, "SELECT OrderNumber FROM TAXINVOICE"))
        Assert.Equal(17.4, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM TAXINVOICE")))
        Assert.Equal(148.0, CDbl(TestDb.Scalar(Db, "SELECT AmountPaid FROM TAXINVOICE")))
        Assert.Equal(97.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(38.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
    End Sub

    <Fact>
    Public Sub APercentDiscountAfterNewEntryCountsOnlyTheNewLines()
        Dim screen As New OrderSales
        screen.Show()
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        screen.txtDiscAllPercent.Text = "10"
        ' 10% of the taxable 100.00; the Pens dropped by New Entry no longer count.
        Assert.Equal("10.00", screen.txtDiscAll.Text)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(102.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM SALESORDER")))
    End Sub

    <Fact>
    Public Sub MakeInvoiceWithNoCustomerStopsAtTheWarning()
        Dim screen As New OrderSales
        screen.Show()
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        screen.cmbname.Text = ""
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuInvoice.PerformClick())
        Assert.Equal({"Validation|*Don't leave necessory Customer detail fields blank."}, shown)
        Assert.Empty(Application.OpenForms.OfType(Of InvoiceTax)())
    End Sub

    <Fact>
    Public Sub AnOrderTooLongForOneSheetGoesOnToASecondPage()
        ' 35 lines on the sheet layout (Roll Max, size A4): rows step 25 down from 240, past the page's bottom margin.
        ' Then a print stopped after its first page, and one on roll size L (rows step 20 down from 225): that one
        ' starts at the first line and goes on too.
        SalesDocs.SeedLongBill()
        Dim screen As New OrderSales
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        Assert.Equal({2, 2}, SalesDocs.PagesOfALongBill(screen, screen.cmbSearch, screen.dgItem, screen.PrintDocumentBill, screen.menuPSave))
        CloseScreen(screen)
    End Sub
End Class
