Imports PELDEVO_PROFIT

' Transaction > Estimate / Quotation (F3): save, print, and make an invoice or a sales order of it.
Public Class EstimateTests
    ''' <summary>
    ''' Database that every query in these tests reads and writes.
    ''' </summary>
    Const Db = "PROFITSTORAGE"

    Public Sub New()
        TestDb.Fresh(GetType(Estimate), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin"
        ' SalesDocs.Seed adds the customer and items used below.
        SalesDocs.Seed()
        ' With print preview off, Save and Print prints straight away, so LastPrinted can read
        ' what was printed.
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No'")
    End Sub

    <Fact>
    Public Sub SavesPrintsAndMakesAnInvoice()
        ' Item 2 gets a 1% cess so the cess footer and the tax carried into the invoice can be
        ' checked.
        TestDb.Execute(Db, "UPDATE ITEMS SET Cess=1 WHERE ItemCode='2'")
        Dim screen As New Estimate
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        ' Saving an estimate leaves stock alone: item 1 stays at 100 until the invoice below takes
        ' 3 off, leaving 97.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick()))
        Assert.Equal(148.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM ESTIMATE")))
        Assert.Equal(2L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM ESTIMATEITEMS")))
        Assert.Equal(100.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        ' The printed text carries the total in words, the QUOTATION bill type and the estimate
        ' number label.
        Dim printed = SalesDocs.LastPrinted()
        Assert.Contains("One Hundred Forty Eight Rupees", printed)
        Assert.Contains("billtype = QUOTATION", printed)
        Assert.Contains("billno = Est. No. : ", printed)

        screen.menuInvoice.PerformClick()
        ' menuInvoice opens a new InvoiceTax filled from the estimate; Last picks the form just
        ' opened.
        Dim invoice = Application.OpenForms.OfType(Of InvoiceTax)().Last()
        Assert.Equal("Ravi Traders", invoice.cmbname.Text)
        Assert.Equal(2, invoice.dgbill.Rows.Count)
        ' The MRP total (3 x 12 + 2 x 55) and the cess total (1% of 100) come over as a typed bill sums them.
        Assert.Equal({"146.00", "1.00"}, {Footer(invoice, "dgbill")(9), Footer(invoice, "dgbill")(16)})
        ' The saved invoice is recorded as fully paid, with AmountPaid equal to Total, and its
        ' pens leave stock.
        Dialogs.Answer(DialogResult.OK, Sub() invoice.menuSave.PerformClick())
        Assert.Equal(148.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
        Assert.Equal(17.4, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM TAXINVOICE")))
        Assert.Equal(148.0, CDbl(TestDb.Scalar(Db, "SELECT AmountPaid FROM TAXINVOICE")))
        Assert.Equal(97.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
    End Sub

    <Fact>
    Public Sub NewEntryStartsTheCessTotalAtZero()
        TestDb.Execute(Db, "UPDATE ITEMS SET Cess=1 WHERE ItemCode='2'")
        Dim screen As New Estimate
        screen.Show()
        ' Two notebooks at 1% cess put 1.00 in footer column 16.
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        Assert.Equal("1.00", Footer(screen, "dgbill")(16))
        ' Yes confirms New Entry, which clears the bill and must also put the cess total back to
        ' 0.00.
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        Assert.Equal("0.00", Footer(screen, "dgbill")(16))
    End Sub

    <Fact>
    Public Sub MakesASalesOrder()
        Dim screen As New Estimate
        screen.Show()
        ' With no customer name the sales order is refused and no OrderSales form opens.
        screen.cmbname.Text = ""
        Assert.Equal({"Validation|*Don't leave necessory Customer detail fields blank."}, Dialogs.Answer(DialogResult.OK, Sub() screen.menuSalesOrder.PerformClick()))
        Assert.Empty(Application.OpenForms.OfType(Of OrderSales)())
        screen.cmbname.Text = "Ravi Traders"
        ' The discount and cess are set before the row is added, so the row picks them up; they
        ' lead to the 1.95 cess footer and DiscountTotal 5 checked below.
        TestDb.Execute(Db, "UPDATE ITEMS SET DiscountPercent=10, Cess=1 WHERE ItemCode='2'")
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 4)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSalesOrder.PerformClick())
        Dim order = Application.OpenForms.OfType(Of OrderSales)().Last()
        Assert.Equal("Notebook", order.dgbill.Rows(0).Cells(2).Value)
        Assert.Equal("1.95", Footer(order, "dgbill")(16))
        ' One ESTIMATE row exists once the sales order is made, before the order itself is saved.
        Assert.Equal(1L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM ESTIMATE")))
        Dialogs.Answer(DialogResult.OK, Sub() order.menuSave.PerformClick())
        Assert.Equal(220.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM SALESORDER")))
        Assert.Equal(5.0, CDbl(TestDb.Scalar(Db, "SELECT DiscountTotal FROM SALESORDER")))
        Assert.Equal(23.4, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM SALESORDER")))
    End Sub
End Class
