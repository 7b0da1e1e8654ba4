Imports PELDEVO_PROFIT

' Reports › VAT/GST column views (Alt+F1 to Alt+F4): one column pair per tax rate, on the shared documents (ReportData).
Public Class VATColumnViewTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub SalesColumnViewHasAColumnPairPerRate()
        Dim screen = Open(New VATColSales, March1)
        ' Skip(6) passes the fixed columns. Each rate found adds a sales column and a tax column,
        ' here 5% and then 12%.
        Assert.Equal({"Sales @ 5%", "Tax O/P - 5%", "Sales @ 12%", "Tax O/P - 12%"}, Headers(screen).Skip(6).Take(4).ToArray())
        ' 378.00 = 200 + 10 + 150 + 18, the sum of the rate columns.
        Assert.Equal({"", "", "Total(Rs) :", "", "", "", "200.00", "10.00", "150.00", "18.00", "378.00", ""}, Footer(screen))
        ' The totals row takes its room from the grid: Print and Search are clicked where they are.
        Assert.True(Uncovered(screen.cmdprint))
        Assert.True(Uncovered(screen.txtSearch))
        ' With two rate pairs the grand total is TotCol5. With one pair, as in the views below, it
        ' is TotCol3.
        Assert.Contains("TotCol5 = 378.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SalesColumnViewPrintsSixteenColumnsAndTakesSevenRates()
        ' Each line is one unit at 100 on bill 2026000002, coded S plus the rate. VAT equals the
        ' rate, Amount is 100 + rate, and unitValue 0 gives a line with no stock unit.
        Dim line = Sub(rate As Integer, unitValue As Integer) TestDb.Execute(Db, String.Format("INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000002','S{0}','Service','','','',1,'Nos',100,0,0,0,{0},{0},0,0,{1},{2},0,'Priced')", rate, 100 + rate, unitValue))
        ' Three rates, a service and an exempt line: 16 columns, all that the report takes.
        line(18, 1) : line(0, 0) : line(0, 1)
        Dim screen = Open(New VATColSales, March1)
        Assert.Equal(16, Headers(screen).Length)
        Dim report As String = Nothing
        ' Printing with 16 columns shows no message box, so Answer returns none.
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() report = Printed(screen)))
        ' 696.00 = 378 + 118 + 100 + 100, the earlier total plus the three new lines.
        Assert.Contains("TotCol9 = 696.00", report)
        ' Four rates more put the Amount column at index 22.
        line(1, 1) : line(2, 1) : line(3, 1) : line(4, 1)
        ' cmdGen reruns the report with the four new rates.
        Dialogs.Press(screen.cmdGen)
        ' 1,106.00 = 696 + 101 + 102 + 103 + 104.
        Assert.Equal("1,106.00", Footer(screen)(22))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PurchaseColumnView()
        Dim screen = Open(New VATColPurchase, March1)
        ' Purchases carry only the 12% rate, so a single pair follows the fixed columns.
        Assert.Equal({"Purchase @ 12%", "Tax I/P - 12%"}, Headers(screen).Skip(6).Take(2).ToArray())
        ' 400.00 + 48.00 = 448.00.
        Assert.Equal({"", "", "Total(Rs) :", "", "", "", "400.00", "48.00", "448.00", ""}, Footer(screen))
        Assert.Contains("TotCol3 = 448.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteColumnView()
        Dim screen = Open(New VATColReturnSales, March1)
        ' The credit note's number carries the [SR] tag.
        Assert.Equal({"26000001[SR]"}, Column(screen, 3))
        ' The credit note view has one fixed column more than sales, so 50.00 sits at index 7, and
        ' 50 + 6 = 56.
        Assert.Equal({"", "", "Total(Rs) :", "", "", "", "", "50.00", "6.00", "56.00", ""}, Footer(screen))
        Assert.Contains("TotCol3 = 56.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteColumnViewTakesATaxedLineWithNoStockUnit()
        ' A returned repair at 18% (UnitValue 0, no stock), a rate no other line has.
        TestDb.Execute(Db, "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('2026000001','','Repair','','','',1,'Nos',100,0,0,0,18,18,0,0,118,0,0,'Priced')")
        Dim screen = Open(New VATColReturnSales, March1)
        ' Skip(7) passes that extra fixed column, and the 18% pair exists only because of the
        ' repair line.
        Assert.Equal({"S/R @ 12%", "Tax O/P - 12%", "S/R @ 18%", "Tax O/P - 18%"}, Headers(screen).Skip(7).Take(4).ToArray())
        ' The repair's 100 and 18 form the 18% pair even though its UnitValue is 0: 50 + 6 + 100 +
        ' 18 = 174.
        Assert.Equal({"50.00", "6.00", "100.00", "18.00", "174.00"}, Footer(screen).Skip(7).Take(5).ToArray())
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebitNoteColumnView()
        Dim screen = Open(New VATColReturnPurchase, March1)
        ' 40.00 + 4.80 = 44.80, printed as TotCol3.
        Assert.Equal({"", "", "Total(Rs) :", "", "", "", "40.00", "4.80", "44.80", ""}, Footer(screen))
        Assert.Contains("TotCol3 = 44.80", Printed(screen))
        screen.Close()
    End Sub

    Private Function Headers(screen As Form) As String()
        ' The report grid is the control named dgacc, looked up by that name.
        Return ReportData.Find(Of DataGridView)(screen, "dgacc").Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray()
    End Function
End Class
