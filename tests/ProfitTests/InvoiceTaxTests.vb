Imports System.Reflection
Imports PELDEVO_PROFIT

' Transaction > Invoice (F1): the tax invoice screen.
Public Class InvoiceTaxTests
    ''' <summary>
    ''' The database that every test here resets and queries.
    ''' </summary>
    Const Db = "PROFITSTORAGE"

    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), Db)
        ServerName = "LocalHost" : DBName = Db : UserName = "Admin"
        ' As the stock checks show, item 1 (Pen, 10 at 18%) starts with 100 in stock and item 2
        ' (Notebook, 50 at 12%) with 40.
        SalesDocs.Seed()
    End Sub

    <Fact>
    Public Sub BillsACustomerSeveralItemsAndLowersTheStock()
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        Assert.Equal(2, screen.dgbill.Rows.Count)
        ' Turns the print preview off and sets heading H1, which the printed bill must then carry.
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No', H1='PELDEVO STORES'")
        ' Saving and printing are expected to raise no message at all.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick())
        Assert.Empty(shown)
        ' Stock falls by the quantities billed: 100 - 3 = 97 and 40 - 2 = 38.
        Assert.Equal(97.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(38.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
        Assert.Equal(2L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM TAXINVOICEITEMS")))
        ' 3 x 10 + 18% = 35.40, 2 x 50 + 12% = 112.00: 147.40, rounded off to 147.
        Assert.Equal(147.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
        ' RoundOff is the rounded total less the exact one: 147 - 147.40 = -0.40, compared to two
        ' places.
        Assert.Equal(-0.4, CDbl(TestDb.Scalar(Db, "SELECT RoundOff FROM TAXINVOICE")), 2)
        Dim bill = SalesDocs.LastPrinted()
        Assert.Contains("PELDEVO STORES", bill)
        ' The amount in words follows the rounded total, not the exact one.
        Assert.Contains("One Hundred Forty Seven Rupees", bill)
        CloseScreen(screen)
    End Sub

    <Fact>
    Public Sub ExportsACashBillAsPdf()
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET Attributes='No VAT-Max'")
        Dim screen As New InvoiceTax
        screen.Show()
        ' A new bill starts with the cash customer name "Customer".
        Assert.Equal("Customer", screen.cmbname.Text)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 2)
        ' A fresh folder per run, so the single PDF found in it can only come from this export.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "peldevo-pdf-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        ' ChooseFolder answers the folder dialog with the new folder when menuExport asks for it.
        SalesDocs.ChooseFolder(screen.FolderExport, folder, Sub() screen.menuExport.PerformClick())
        Dim pdf = IO.Directory.GetFiles(folder).Single()
        ' The file name carries the bill number and the customer. The number's first two digits
        ' are the current year.
        Assert.Equal("INVOICE_26000001_Customer.pdf".Replace("26", Now.ToString("yy")), IO.Path.GetFileName(pdf))
        ' 2 x 10 + 18% = 23.60, written in words as twenty-four rupees. The export also lowers the
        ' stock, 100 - 2 = 98.
        Assert.Contains("Twenty Four Rupees", IO.File.ReadAllText(pdf))
        Assert.Equal(98.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        CloseScreen(screen)
    End Sub

    <Fact>
    Public Sub LoadsEditsAndCancelsASavedBill()
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Dim number = CStr(TestDb.Scalar(Db, "SELECT BillNumber FROM TAXINVOICE"))
        CloseScreen(screen)

        ' Setting FrAcNum before the screen is built makes the new screen load this saved bill
        ' instead of a blank one.
        FrAcNum = number
        screen = New InvoiceTax
        screen.Show()
        Assert.Equal("Ravi Traders", screen.cmbname.Text)
        Assert.Equal("Pen", screen.dgbill.Rows(0).Cells(2).Value)
        screen.dgbill.CurrentCell = screen.dgbill.Rows(0).Cells(0)
        ' A click on cell 0 of the first line is raised through the protected OnCellClick by
        ' reflection. Yes confirms the delete.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(screen.dgbill, {New DataGridViewCellEventArgs(0, 0)}))
        Assert.Equal({"Delete Record|Are you sure want to delete this record?"}, shown)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 1)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal("Notebook", TestDb.Scalar(Db, "SELECT Category FROM TAXINVOICEITEMS WHERE BillNumber='" & number & "'"))
        ' The edit gives back what the removed line took and takes what the new one needs. Pen
        ' returns to 100, Notebook falls to 40 - 1 = 39, and the total is one notebook, 50 + 12% =
        ' 56.
        Assert.Equal(100.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(39.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
        Assert.Equal(56.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
        ' Item 3 batch 3 is on the bill; item 33 with no batch joins to the same text "33" but is not.
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,Stock,OStock,MOQ,Present,Batch) VALUES('3','Ruler','',10,0,0,1,'3'),('33','Ink','',30,0,0,1,'')")
        ' The batch-3 Ruler is written straight into the saved bill's lines, so cancelling has to
        ' return its unit.
        TestDb.Execute(Db, "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Batch,Qty,UnitValue) VALUES('" & number & "','3','3',1,1)")

        shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuDelete.PerformClick())
        ' Yes answers the confirmation, and a second message then reports the cancel.
        Assert.Equal({"Cancel Confirmation|Are you sure want to cancel this invoice?", "Cancelled|Tax Invoice cancelled successfully."}, shown)
        ' Cancelling keeps the invoice row and sets its Present to 0.
        Assert.Equal(0L, CLng(TestDb.Scalar(Db, "SELECT Present FROM TAXINVOICE")))
        Assert.Equal(100.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='1'")))
        Assert.Equal(40.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
        ' Ruler goes from 10 to 11 with its one unit back, while Ink stays at 30.
        Assert.Equal("11,30", TestDb.Scalar(Db, "SELECT CAST(MIN(Stock) AS INT) || ',' || CAST(MAX(Stock) AS INT) FROM ITEMS WHERE ItemCode IN('3','33')"))
        CloseScreen(screen)
    End Sub

    <Fact>
    Public Sub SavingAndEditingABillMoveTheStockOfItsOwnItemCodeOnly()
        ' Two items whose codes differ in one character, the first with an underscore.
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES('P_20','Pipe 20mm','','','3917','Nos',18,0,40,50,55,0,50,0,40,0,1,'','',45,0,''),('P-20','Pipe Bend 20mm','','','3917','Nos',18,0,10,15,16,0,20,0,10,0,1,'','',14,0,'')")
        Dim screen As New InvoiceTax
        screen.Show()
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pipe 20mm", 5)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' P_20 falls to 50 - 5 = 45, while P-20 keeps its 20.
        Assert.Equal(45.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P_20'")))
        Assert.Equal(20.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P-20'")))
        Dim number = CStr(TestDb.Scalar(Db, "SELECT BillNumber FROM TAXINVOICE"))
        CloseScreen(screen)

        FrAcNum = number
        screen = New InvoiceTax
        screen.Show()
        ' Reopening the bill and adding one more pipe leaves the stock at 50 - 6 = 44, and P-20 is
        ' still untouched.
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pipe 20mm", 1)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal(44.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P_20'")))
        Assert.Equal(20.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='P-20'")))
        CloseScreen(screen)
    End Sub

    ' Rules the bills rest on: tax split, bill discount, stock alert, numbering, refusals.

    <Fact>
    Public Sub InterStateBillsChargeIgstAndIntraStateSplitsItIntoCgstAndSgst()
        TestDb.Execute(Db, "UPDATE FORMATPRINT SET PrintPreview='No'")
        Dim screen As New InvoiceTax
        screen.Show()
        screen.chkInterState.Checked = True
        ' Ten pens are 100 before tax, and 18% of it, 18, is all IGST on an inter-state bill.
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 10)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick())
        Dim bill = SalesDocs.LastPrinted()
        ' The newline keeps "18" from matching the start of a longer figure.
        Assert.Contains("totIGST = 18" & Environment.NewLine, bill)
        Assert.Contains("totCGST = 0", bill)
        Assert.Equal(1L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM TAXINVOICE WHERE InterState = 1")))

        ' The same screen, switched to intra state and printed again, splits the 18 into CGST 9
        ' and SGST 9 with IGST 0.
        screen.chkIntraState.Checked = True
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuPSave.PerformClick())
        bill = SalesDocs.LastPrinted()
        Assert.Contains("totIGST = 0", bill)
        Assert.Contains("totCGST = 9", bill)
        Assert.Contains("totSGST = 9", bill)
    End Sub

    <Fact>
    Public Sub ABillTooLongForOneSheetGoesOnToASecondPage()
        ' 35 lines on the sheet layout (Roll Max, size A4): rows step 25 down from 285, past the page's bottom margin.
        ' Then a print stopped after its first page, and one on roll size L (rows step 20 down from 265): that one
        ' starts at the first line and goes on too.
        SalesDocs.SeedLongBill()
        Dim screen As New InvoiceTax
        screen.Show()
        ' One page count per print of the long bill, and each print must run to two pages.
        Assert.Equal({2, 2}, SalesDocs.PagesOfALongBill(screen, screen.cmbSearch, screen.dgItem, screen.PrintDocumentBill, screen.menuPSave))
        CloseScreen(screen)
    End Sub

    <Fact>
    Public Sub InclusivePricesTakeTheTaxOutOfTheRate()
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbVATMethod.Text = "Inclusive"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' 3 x 10.00 with 18% inside: 25.42 before tax, 4.58 tax, 30.00 in all.
        Assert.Equal(4.58, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM TAXINVOICEITEMS")), 2)
        Assert.Equal(30.0, CDbl(TestDb.Scalar(Db, "SELECT Amount FROM TAXINVOICEITEMS")), 2)
        Assert.Equal(30.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
    End Sub

    <Fact>
    Public Sub ABillDiscountIsSpreadOverTheLinesBeforeTax()
        Dim screen As New InvoiceTax
        screen.Show()
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 10)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 2)
        ' 100 + 18% and 100 + 12% make 230; 23 off the grand total is 10% off each line before tax.
        screen.txtDiscAll.Text = "23"
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' The pen line's 100 takes a discount of 10, so tax is charged on 90. That gives 18% =
        ' 16.20 for the pen and 12% of 90 = 10.80 for the notebook.
        Assert.Equal(10.0, CDbl(TestDb.Scalar(Db, "SELECT Discount FROM TAXINVOICEITEMS WHERE ItemCode='1'")), 2)
        Assert.Equal(16.2, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM TAXINVOICEITEMS WHERE ItemCode='1'")), 2)
        Assert.Equal(10.8, CDbl(TestDb.Scalar(Db, "SELECT VAT FROM TAXINVOICEITEMS WHERE ItemCode='2'")), 2)
        ' 90 + 16.20 + 90 + 10.80 = 207, which is the 230 less the 23 given.
        Assert.Equal(207.0, CDbl(TestDb.Scalar(Db, "SELECT Total FROM TAXINVOICE")))
    End Sub

    <Fact>
    Public Sub FastModeBillsAScannedBarcodeAtOnce()
        Dim screen As New InvoiceTax
        screen.Show()
        ' In Fast mode, Enter in the search box bills the scanned code at once. Code 2 is the
        ' notebook.
        screen.cmbBillMode.Text = "Fast"
        screen.cmbSearch.Text = "2"
        Key(screen.cmbSearch, ChrW(13))
        Assert.Equal("Notebook", screen.dgbill.Rows(0).Cells(2).Value)
        ' One notebook: 50 + 12% = 56.00.
        Assert.Equal("56.00", screen.lblTotal.Text)
        Assert.Equal("55.00", Footer(screen, "dgbill")(9))
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        ' Once saved, the notebook stock is 40 - 1 = 39.
        Assert.Equal(39.0, CDbl(TestDb.Scalar(Db, "SELECT Stock FROM ITEMS WHERE ItemCode='2'")))
    End Sub

    <Fact>
    Public Sub AScannedItemAddsItsCessToTheFooterAndANewEntryClearsIt()
        ' Soda, barcode 3, sold at 100 with 12% tax and 12% cess.
        TestDb.Execute(Db, "INSERT INTO ITEMS(ItemCode,Name,ItemSpec,ItemGroup,HSN,Unit,VAT,Cess,PurchasePrice,SalesPrice,MRP,DiscountPercent,Stock,OStock,ORate,MOQ,Present,Batch,BarCode,WSPrice,GoodsType,Note) VALUES('3','Soda','','','2202','Nos',12,12,60,100,110,0,30,0,60,0,1,'','3',90,0,'')")
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbBillMode.Text = "Fast"
        screen.cmbSearch.Text = "3"
        Key(screen.cmbSearch, ChrW(13))
        ' 100 + 12% tax + 12% cess = 124.00, of which 12.00 is cess.
        Assert.Equal("124.00", screen.lblTotal.Text)
        ' Footer cell 16 holds the cess.
        Assert.Equal("12.00", Footer(screen, "dgbill")(16))
        ' menuRe, answered Yes, starts a new entry and brings the cess footer back to 0.00.
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        Assert.Equal("0.00", Footer(screen, "dgbill")(16))
    End Sub

    <Fact>
    Public Sub MoreThanTheStockAsksFirstAndNoLeavesTheLineOut()
        Dim screen As New InvoiceTax
        screen.Show()
        ' 41 is one more than the 40 in stock, and No leaves the grid empty.
        Dim shown = Dialogs.Answer(DialogResult.No, Sub() SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 41))
        Assert.Equal({"Not Enough Stock|Not enough stock available. Only 40.000 Nos is/are available." & vbCrLf & "Continue Anyway?"}, shown)
        Assert.Equal(0, screen.dgbill.Rows.Count)
        ' Yes adds the line anyway.
        Dialogs.Answer(DialogResult.Yes, Sub() SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Notebook", 41))
        Assert.Equal(1, screen.dgbill.Rows.Count)
    End Sub

    <Fact>
    Public Sub BillsAreNumberedWithinTheirFinancialYear()
        Dim screen As New InvoiceTax
        screen.Show()
        Dim numbers As New List(Of String)
        ' One bill dated 15 February and two dated today, each saved and then cleared with menuRe.
        For Each day In {New Date(Today.Year, 2, 15), Today, Today}
            screen.dtDate.Value = day
            SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 1)
            Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
            numbers.Add(screen.lblbillno.Text)
            Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        Next
        Dim y = Today.Year Mod 100
        ' The February bill is expected to carry the previous year's two digits and start at
        ' 000001. The two bills of today run 000001 then 000002 under this year's digits.
        Assert.Equal({(y - 1).ToString("00") & "000001", y.ToString("00") & "000001", y.ToString("00") & "000002"}, numbers)
    End Sub

    <Fact>
    Public Sub AnEmptyListOrABlankCustomerIsRefused()
        Dim screen As New InvoiceTax
        screen.Show()
        ' No to the empty-list question stops the save.
        Dim shown = Dialogs.Answer(DialogResult.No, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Empty List|The entry contains no particulars in the list. Are you still want to continue?"}, shown)
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 1)
        screen.cmbname.Text = ""
        ' A blank customer is refused with a validation message, and neither attempt writes an
        ' invoice row.
        shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Validation|*Don't leave necessory Customer detail fields blank."}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar(Db, "SELECT COUNT(*) FROM TAXINVOICE")))
    End Sub

    <Fact>
    Public Sub ATakenBackLineShowsTheCustomersLatestPrice()
        ' Ravi Traders bought 1 pen at 9, then 2 at 11.
        For Each bill In {"'2025000001','2025-06-10 10:00:00','1','9','10.62'", "'2025000002','2025-07-10 10:00:00','2','11','25.96'"}
            ' The fields are bill number, date, quantity, rate and amount. Each amount is quantity
            ' x rate + 18%: 1 x 9 gives 10.62, and 2 x 11 gives 25.96.
            Dim v = bill.Split(","c)
            TestDb.Execute(Db, "INSERT INTO TAXINVOICE VALUES(" & v(0) & "," & v(1) & ",'Ravi Traders','9845012345','MG Road','',0,0,0," & v(4) & ",1,0,'29ABCDE1234F1Z5',0,0,'','','','','',0,1,'City',0,'INV','29-Karnataka','')")
            TestDb.Execute(Db, "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(" & v(0) & ",'1','Pen','','','9608'," & v(2) & ",'Nos'," & v(3) & ",12,0,0,18,0,0,0," & v(4) & ",1,8,'Priced')")
        Next
        Dim screen As New InvoiceTax
        screen.Show()
        screen.cmbname.Text = "Ravi Traders"
        SalesDocs.AddItem(screen, screen.cmbSearch, screen.dgItem, "Pen", 3)
        screen.dgbill.CurrentCell = screen.dgbill.Rows(0).Cells(3)
        ' Double-clicking the line's cell 3 takes the line off the bill. lblStock then shows the
        ' customer's latest rate, 11 from the July bill, not 9.
        Raise(screen.dgbill, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, 0))
        Assert.Equal(0, screen.dgbill.Rows.Count)
        Assert.EndsWith("| Recent Price : 11", screen.lblStock.Text)
    End Sub

    <Fact>
    Public Sub TheOtherVersionsTaxInvoiceScreenSavesEachBillWithItsOwnNumberAndTotals()
        ' ZZZZ, the tax invoice screen of an earlier version that no menu opens: its settings still had this one.
        TestDb.Execute(Db, "ALTER TABLE FORMAT ADD DisplayPStatus VARCHAR(5) DEFAULT 'No'")
        Dim screen As New ZZZZ
        screen.Show()
        screen.chkCust.Checked = True
        ' Each pass bills one customer a single Delivery line of 100 at 18%, saves it and starts a
        ' new entry.
        For Each customer In {"Asha Stores", "Ravi Traders"}
            screen.cmbname.Text = customer
            screen.cmbcat.Text = "Delivery"
            screen.txtrate.Text = "100"
            screen.txtqty.Text = "1"
            screen.txtvat.Text = "18"
            Press(screen.cmdadd)
            Dialogs.Answer(DialogResult.OK, Sub() Press(screen.cmdsave))
            Dialogs.Answer(DialogResult.Yes, Sub() Press(screen.cmdre))
        Next
        ' Each bill: a delivery of 100 with 18% tax.
        Assert.Equal("2|2|2|36.0", TestDb.Scalar(Db, "SELECT COUNT(*) || '|' || COUNT(DISTINCT BillNumber) || '|' || (SELECT COUNT(DISTINCT BillNumber) FROM TAXINVOICEITEMS) || '|' || SUM(VAT) FROM TAXINVOICE"))
        ' Saving also added the first customer to CLIENTS.
        Assert.Equal("Asha Stores", TestDb.Scalar(Db, "SELECT Name FROM CLIENTS WHERE Name='Asha Stores'"))
        CloseScreen(screen)

        ' The lower number belongs to the first bill, which the next screen loads through FrAcNum.
        FrAcNum = CStr(TestDb.Scalar(Db, "SELECT MIN(BillNumber) FROM TAXINVOICE"))
        screen = New ZZZZ
        screen.Show()
        screen.cmbname.Text = "Asha Traders"
        ' Saving under the changed name updates that same bill, which keeps its 18 of tax.
        Dialogs.Answer(DialogResult.OK, Sub() Press(screen.cmdsave))
        Assert.Equal("Asha Traders|18.0", TestDb.Scalar(Db, "SELECT Name || '|' || VAT FROM TAXINVOICE WHERE BillNumber='" & FrAcNum & "'"))
        CloseScreen(screen)
    End Sub
End Class
