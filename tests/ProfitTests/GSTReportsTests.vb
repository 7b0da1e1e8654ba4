Imports System.IO
Imports PELDEVO_PROFIT

' Reports › GST: the overall and complete GST views, the VAT register, the GST register and GSTR-1 with its
' Excel workbook, on the shared documents (ReportData).
Public Class GSTReportsTests
    Public Sub New()
        ' xUnit makes a new instance of the class for each test, so every test starts from
        ' documents reset here. The GSTR-1 test's inserts and updates never reach the other tests.
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub SalesOverallViewSplitsTheTax()
        ' The footer sums two invoices. 350.00 taxable plus the two split taxes, 14.00 and 14.00,
        ' gives 378.00, with zero in the next two tax columns. The printed totvat is both splits
        ' together, 14.00 + 14.00 = 28.00.
        Dim screen = Open(New GSTSalesOverAll, March1)
        Assert.Equal({"INV26000001", "INV26000002"}, Column(screen, 1))
        Assert.Equal({"", "", "", "Total :", "350.00", "14.00", "14.00", "0.00", "0.00", "378.00"}, Footer(screen))
        Assert.Contains("totvat = 28.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SalesCompleteViewListsTheItemsByRate()
        Dim screen = Open(New GSTSales, March1)
        ' The complete view has one row per item line, not per invoice. So the two invoices give
        ' three rate rows, 12, 5 and 12, and their quantities add up to the 4.000 in the footer.
        Assert.Equal({"12", "5", "12"}, Column(screen, 8))
        Assert.Equal({"", "", "", "", "", "Total :", "4.000", "350.00", "", "14.00", "14.00", "0.00", "0.00", "378.00"}, Footer(screen))
        Assert.Contains("total = 378.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseOverallView()
        Dim screen = Open(New GSTPurchaseOverAll, March1)
        Assert.Equal({"SA-77"}, Column(screen, 1))
        ' The one purchase adds up as 400.00 + 24.00 + 24.00 = 448.00, and totvat is the two
        ' splits together, 48.00.
        Assert.Equal({"", "", "", "Total :", "400.00", "24.00", "24.00", "0.00", "0.00", "448.00"}, Footer(screen))
        Assert.Contains("totvat = 48.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseCompleteView()
        Dim screen = Open(New GSTPurchase, March1)
        Assert.Equal({"9608"}, Column(screen, 4))
        Assert.Equal({"", "", "", "", "", "Total :", "10.000", "400.00", "", "24.00", "24.00", "0.00", "0.00", "448.00"}, Footer(screen))
        Assert.Contains("total = 448.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebitNoteOverallView()
        Dim screen = Open(New GSTReturnPurchaseOverAll, March1)
        ' 40.00 + 2.40 + 2.40 = 44.80, and totvat 4.80 is both splits.
        Assert.Equal({"", "", "", "Total :", "40.00", "2.40", "2.40", "0.00", "0.00", "44.80"}, Footer(screen))
        Assert.Contains("totvat = 4.80", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebitNoteCompleteView()
        Dim screen = Open(New GSTReturnPurchase, March1)
        Assert.Equal({"", "", "", "", "", "Total :", "1.000", "40.00", "", "2.40", "2.40", "0.00", "0.00", "44.80"}, Footer(screen))
        Assert.Contains("total = 44.80", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteOverallView()
        Dim screen = Open(New GSTReturnSalesOverAll, March1)
        ' 50.00 + 3.00 + 3.00 = 56.00. This is the same 56.00 that GSTR-1 later shows as the note
        ' value.
        Assert.Equal({"", "", "", "Total :", "50.00", "3.00", "3.00", "0.00", "0.00", "56.00"}, Footer(screen))
        Assert.Contains("totvat = 6.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteCompleteView()
        Dim screen = Open(New GSTReturnSales, March1)
        Assert.Equal({"", "", "", "", "", "Total :", "1.000", "50.00", "", "3.00", "3.00", "0.00", "0.00", "56.00"}, Footer(screen))
        Assert.Contains("total = 56.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub VATRegisterSetsOutputAgainstInputByRate()
        Dim screen = Open(New VATRegister, March1)
        ' Row 1 holds rate 12 with two taxable-and-tax pairs. The printed figure is the footer's
        ' first tax total less its second: 22.00 - 43.20 = -21.20.
        Assert.Equal({"12", "100.00", "12.00", "360.00", "43.20"}, Row(screen, 1))
        Assert.Equal({"Total :", "300.00", "22.00", "360.00", "43.20"}, Footer(screen))
        Assert.Contains("VatPayable = -21.20", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub GSTRegisterForTheMonth()
        Dim screen = Open(New GSTRegister, March1)
        ' The footer's second tax pair less its first, (16.40 + 16.40) - (27.00 + 27.00) = -21.20,
        ' is the same figure the VAT register prints.
        Assert.Equal({"12.00", "450.00", "0.00", "27.00", "27.00", "190.00", "0.00", "11.40", "11.40"}, Row(screen, 1, "dgGST"))
        Assert.Equal({"", "450.00", "0.00", "27.00", "27.00", "390.00", "0.00", "16.40", "16.40"}, Footer(screen, "dgGST"))
        Assert.Contains("GSTTotal = -21.20", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub GSTR1FillsItsSheetsAndExportsThemToExcel()
        ' This adds a second credit note, against the cash-sale invoice INV26000002. GSTR-1 then
        ' has one note for a customer with a GSTIN and one for a customer without.
        TestDb.Execute(Db, "INSERT INTO RETURNSALES VALUES('2026000002','2026-03-12 00:00:00','Cash Sale','','',0,6,0,56,1,0,'',56,0,'','','',0,1,'City','INV26000002',0,'SR','29-Karnataka','2026000002','')")
        TestDb.Execute(Db, "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000002','P1','Pen','Blue','','9608',1,'Nos',50,60,0,0,12,6,0,0,56,1,40,'Priced')")
        ' Ravi's credit note names his invoice as the credit note screen writes it when the invoice is picked; both
        ' notes are closed (not open in a screen).
        TestDb.Execute(Db, "UPDATE RETURNSALES SET RefNumber='INV26000001' WHERE ReturnSalesNumber='2026000001'")
        TestDb.Execute(Db, "UPDATE RETURNSALES SET OpenFlag=0")
        Dim screen = Open(New GSTR1, March1)
        ' dgB2B has one row per rate of the GSTIN customer's invoice, 5 and 12, and its footer
        ' counts that invoice once.
        Assert.Equal({"5.00", "12.00"}, Column(screen, 10, "dgB2B"))
        Assert.Equal("1", Footer(screen, "dgB2B")(1))
        ' The CDNR row starts with the View cell and ends with the note's own number. 56.00 is the
        ' note value and 50.00 the taxable part at rate 12.
        Assert.Equal({"View", "29ABCDE1234F1Z5", "Ravi", "INV26000001", "10-Mar-2026", "SR26000001", "12-Mar-2026", "C", "01-Sales Return", "29-Karnataka", "56.00", "12.00", "50.00", "0.00", "N", "2026000001"}, Row(screen, 0, "dgCDNR"))
        Assert.Equal({"", "1", "", "1", "", "1", "", "", "", "", "56.00", "", "50.00", "0.00", "", ""}, Footer(screen, "dgCDNR"))
        ' Only cells 2, 5, 6, 9 and 11 are compared: note number, invoice number, invoice date,
        ' note value and taxable value of the note without a GSTIN.
        Assert.Equal({"SR26000002", "INV26000002", "10-Mar-2026", "56.00", "50.00"}, Row(screen, 0, "dgCDNUR").Where(Function(c, i) {2, 5, 6, 9, 11}.Contains(i)).ToArray())
        Assert.Equal({"", "", "1", "", "", "1", "", "", "", "56.00", "", "50.00", "0.00", "", ""}, Footer(screen, "dgCDNUR"))
        ' The cash sale has no GSTIN, so it lands in B2CS as 50.00 taxable at 12. With the 300.00
        ' in the B2B sheet this makes the 350.00 taxable in the HSN footer.
        Assert.Equal({"OE", "29-Karnataka", "12.00", "50.00", "0.00", ""}, Row(screen, 0, "dgB2CS"))
        Assert.Equal({"4820", "9608"}, Column(screen, 0, "dgHSN"))
        ' The HSN footer counts two codes and repeats the sales totals of the overall view: 378.00
        ' in all, 350.00 taxable, and 14.00 + 14.00 tax.
        Assert.Equal({"2", "", "", "", "378.00", "350.00", "0.00", "14.00", "14.00", "0.00"}, Footer(screen, "dgHSN"))
        ' View opens each credit note.
        Dialogs.ClickCell(screen.dgCDNR, 0, 0)
        Dialogs.ClickCell(screen.dgCDNUR, 0, 0)
        ' Each click opened its own ReturnSales form. OpenForms lists them in the order they
        ' opened, showing which note and customer each View loaded.
        Assert.Equal({"SR26000001|Ravi", "SR26000002|Cash Sale"}, Application.OpenForms.OfType(Of ReturnSales)().Select(Function(f) f.lblbillno.Text & "|" & f.cmbname.Text).ToArray())

        Dim hsnSheet = Path.Combine(Path.GetTempPath(), "Book1 hsn.csv")
        ' The old sheet is removed first, so the check below can only pass on a file written by
        ' this export.
        File.Delete(hsnSheet)
        ' cmdExcel is expected to write each sheet as a CSV named "Book1 <sheet>" in the temp
        ' folder, and the hsn and b2b files are read back.
        Dialogs.Press(screen.cmdExcel)
        Assert.Contains("9608", File.ReadAllText(hsnSheet))
        Assert.Contains("300.00", File.ReadAllText(Path.Combine(Path.GetTempPath(), "Book1 b2b.csv")))
        ' Both invoices made inter-state and over 2,50,000: Ravi's stays in B2B (he has a GSTIN), the cash sale (none)
        ' moves from B2CS to B2CL, whose View opens it.
        TestDb.Execute(Db, "UPDATE TAXINVOICE SET InterState=1, Total=354000, OpenFlag=0")
        ' cmdGen rebuilds the grids from the changed invoices. Without it the grids would still
        ' show the earlier split.
        Dialogs.Press(screen.cmdGen)
        ' The GSTIN customer's invoice stays in B2B with its two rate rows.
        Assert.Equal({"INV26000001", "INV26000001"}, Column(screen, 3, "dgB2B"))
        Assert.Equal({"View", "INV26000002", "354000.00"}, Row(screen, 0, "dgB2CL").Where(Function(c, i) {0, 1, 3}.Contains(i)).ToArray())
        ' B2CS is left empty once the cash sale has moved to B2CL.
        Assert.Empty(Column(screen, 1, "dgB2CS"))
        ' The View cell of B2CL opens the invoice in an InvoiceTax form, which is checked by bill
        ' number and customer.
        Dialogs.ClickCell(screen.dgB2CL, 0, 0)
        Assert.Equal({"INV26000002|Cash Sale"}, Application.OpenForms.OfType(Of InvoiceTax)().Select(Function(f) f.lblbillno.Text & "|" & f.cmbname.Text).ToArray())
        screen.Close()
    End Sub
End Class
