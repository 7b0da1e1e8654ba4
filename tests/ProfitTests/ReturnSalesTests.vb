Imports PELDEVO_PROFIT

' Transaction > Returns > Credit Note (F9): goods returned against a bill.
Public Class ReturnSalesTests
    Const Db = "PROFITSTORAGE"

    ''' <summary>
    ''' Seed adds Pen (code '1', stock 100, sales price 10, 18%), Notebook and the customer Ravi
    ''' Traders. Print preview is turned off in FORMATPRINT, so printing does not stop at a preview.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(ReturnSales), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin" : FrAcNum = ""
        SalesDocs.Seed()
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No'")
    End Sub

    ''' <summary>
    ''' A bill of 3 pens and 2 notebooks is saved first; the credit note then returns 2 of those
    ''' pens against it.
    ''' </summary>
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
        ' The bill search opens the grpInvoice pick list; the next check makes sure the list is
        ' the control on top at its own centre.
        Dialogs.Press(screen.cmdBillSearch)
        ' The pick list lies over the main panel, where a click reaches it.
        Assert.Same(screen.grpInvoice, screen.GetChildAtPoint(New Drawing.Point(screen.grpInvoice.Left + screen.grpInvoice.Width \ 2, screen.grpInvoice.Top + screen.grpInvoice.Height \ 2)))
        ' The range from yesterday to today takes in the bill saved today.
        screen.dtFrom.Value = Today.AddDays(-1)
        screen.dtTo.Value = Today
        Dialogs.Press(screen.cmdGen)
        ' Clicking the first listed bill puts its number on the note.
        Dialogs.ClickCell(screen.dgacc, 0, 0)
        Assert.Equal(bill.lblbillno.Text, screen.txtBillNumber.Text)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 2)
        ' Only the returned pen is on the note, not the bill's two lines.
        Assert.Equal(1, screen.dgbill.Rows.Count)
        ' Save and Print shows no message box at all.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick()))
        ' 100 − 3 sold + 2 returned = 99.
        Assert.Equal(99.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        ' 2 × 10.00 = 20.00, plus 18% is 23.60, stored as 24, which matches the amount in words on
        ' the printed note.
        Assert.Equal(24.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM RETURNSALES")))
        Assert.Equal(CStr(TestDb.Scalar(Db, "SELECT BillNumber FROM TAXINVOICE")), TestDb.Scalar(Db, "SELECT InvoiceNumber FROM RETURNSALES"))
        Assert.Contains("Twenty Four Rupees", SalesDocs.LastPrinted())
        Assert.Contains("billno = Entry Number : ", SalesDocs.LastPrinted())
    End Sub

    ''' <summary>
    ''' P_20 starts with a stock of 50 and P-20 with 20.
    ''' </summary>
    <Fact>
    Public Sub SavingAndEditingANoteMoveTheStockOfItsOwnItemCodeOnly()
        ' Two items whose codes differ in one character, the first with an underscore.
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES('P_20','Pipe 20mm','','','3917','Nos',18,0,40,50,55,0,50,0,40,0,1,'','',45,0,''),('P-20','Pipe Bend 20mm','','','3917','Nos',18,0,10,15,16,0,20,0,10,0,1,'','',14,0,'')")
        Dim screen As New ReturnSales
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        ' 5 pipes returned: 50 + 5 = 55.
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pipe 20mm", 5)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(55.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P_20'")))
        Assert.Equal(20.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P-20'")))
        CloseScreen(screen)

        ' Setting FrAcNum to the saved note's number makes the next ReturnSales screen open that
        ' note for editing.
        FrAcNum = CStr(TestDb.Scalar(Db, "SELECT ReturnSalesNumber FROM RETURNSALES"))
        screen = New ReturnSales
        screen.Show()
        ' Only the one pipe added while editing moves the stock: 55 + 1 = 56, not the whole note
        ' counted again.
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pipe 20mm", 1)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(56.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P_20'")))
        Assert.Equal(20.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P-20'")))
        CloseScreen(screen)
    End Sub

    ''' <summary>
    ''' A note saved with an evening time must still open with its time and its lines.
    ''' </summary>
    <Fact>
    Public Sub OpensANoteTimedLaterInTheDay()
        Dim screen As New ReturnSales
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 1)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        CloseScreen(screen)
        ' A note made from an invoice's returns keeps the invoice's time of day.
        TestDb.Execute(Db, "UPDATE RETURNSALES SET BillTime='" & Today.ToString("yyyy-MM-dd") & " 18:30:00'")

        FrAcNum = CStr(TestDb.Scalar(Db, "SELECT ReturnSalesNumber FROM RETURNSALES"))
        screen = New ReturnSales
        screen.Show()
        ' Today.AddHours(18.5) is 18:30 today, the BillTime written above.
        Assert.Equal(Today.AddHours(18.5), screen.dtDate.Value)
        ' Cell 2 of the note's line grid holds the item name.
        Assert.Equal("Pen", screen.dgbill.Rows(0).Cells(2).Value)
        CloseScreen(screen)
    End Sub

    <Fact>
    Public Sub AnInclusiveNoteTakesItsPercentDiscountOffTheTotal()
        Dim screen As New ReturnSales
        screen.Show()
        ' The Inclusive method is chosen before the customer, the discount and the line.
        screen.cmbVATMethod.Text = "Inclusive"
        screen.cmbname.Text = "Ravi Traders"
        screen.txtDiscAllPercent.Text = "10"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 10)
        ' 10% of the 100.00 the customer paid, as typing the percent after the line gives.
        Assert.Equal("10.00", screen.txtDiscAll.Text)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 100.00 − 10.00 = 90.00.
        Assert.Equal(90.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM RETURNSALES")))
    End Sub
End Class
