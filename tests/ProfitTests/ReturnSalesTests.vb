Imports PELDEVO_PROFIT

' Transaction > Returns > Credit Note (F9): goods returned against a bill.
Public Class ReturnSalesTests
    Const Db = "PROFITSTORAGE"

    Public Sub New()
        TestDb.Fresh(GetType(ReturnSales), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin"
        SalesDocs.Seed()
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No'")
    End Sub

    <Fact>
    Public Sub ReturnsGoodsOfABillToStockAndPrintsTheNote()
        Dim bill As New InvoiceTax
        bill.Show()
        bill.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(bill, bill.cmbSearch, bill.dgItem, "Pen", 3)
        SalesDocs.AddItem(bill, bill.cmbSearch, bill.dgItem, "Notebook", 2)
        Dialogs.Answer(DialogResult.OK, Sub() bill.menuSave.PerformClick())
        CloseScreen(bill)

        Dim screen As New ReturnSales
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        Dialogs.Press(screen.cmdBillSearch)
        ' The pick list lies over the main panel, where a click reaches it.
        Assert.Same(screen.grpInvoice, screen.GetChildAtPoint(New Drawing.Point(screen.grpInvoice.Left + screen.grpInvoice.Width \ 2, screen.grpInvoice.Top + screen.grpInvoice.Height \ 2)))
        screen.dtFrom.Value = Today.AddDays(-1)
        screen.dtTo.Value = Today
        Dialogs.Press(screen.cmdGen)
        Dialogs.ClickCell(screen.dgacc, 0, 0)
        Assert.Equal(bill.lblbillno.Text, screen.txtBillNumber.Text)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 2)
        Assert.Equal(1, screen.dgbill.Rows.Count)
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick()))
        Assert.Equal(99.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(24.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM RETURNSALES")))
        Assert.Equal(CStr(TestDb.Scalar(Db, "SELECT BillNumber FROM TAXINVOICE")), TestDb.Scalar(Db, "SELECT InvoiceNumber FROM RETURNSALES"))
        Assert.Contains("Twenty Four Rupees", SalesDocs.LastPrinted())
        Assert.Contains("billno = Entry Number : ", SalesDocs.LastPrinted())
    End Sub
End Class
