Imports PELDEVO_PROFIT

' Reports › Stock: stock in hand, opening and closing stock, quantities in and out, movement, adjustments and
' losses, on the shared documents (ReportData).
Public Class StockReportsTests
    Public Sub New()
        ' xUnit builds a new instance for each test, so each test starts from freshly loaded
        ' shared documents, and the ItemSpec updates below stay within their own test.
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub StockInHandValuesTheItems()
        Dim screen = Open(New Stock, generate:="")
        Assert.Equal({"B1", "P1"}, Column(screen, 0))
        ' Footer cells line up with the grid's columns: 180 units, 13,800.00 and 18,000.00 with
        ' thousands separators. The print carries 13800.00 without them.
        Assert.Equal({"", "", "Total :", "180.000", "", "", "13,800.00", "", "18,000.00"}, Footer(screen))
        Assert.Contains("PSVTotal = 13800.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub OpeningStock()
        Dim screen = Open(New StockOpening, generate:="")
        ' The opening stock is 30 units worth 2,300.00, printed unformatted as ValueTotal.
        Assert.Equal({"", "", "Total :", "30.000", "", "", "2,300.00"}, Footer(screen))
        Assert.Contains("ValueTotal = 2300.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ClosingStockCountsEveryMovementUpToTheDate()
        Dim screen = Open(New StockClosing)
        ' Column 4 of dgStock holds each item's closing quantity, 16 books and 20 pens, which the
        ' footer adds to 36.
        Assert.Equal({"16.000", "20.000"}, Column(screen, 4, "dgStock"))
        ' 3,200.00 + 216.00 + 0.00 gives the 3,416.00 that the print shows as totTotal.
        Assert.Equal({"", "", "", "", "36.000", "", "3,200.00", "", "216.00", "", "0.00", "3,416.00"}, Footer(screen, "dgStock"))
        Assert.Contains("totTotal = 3416.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub QuantityInAndOutFromTheOpening()
        Dim screen = Open(New StockQtyInOut, March1)
        ' A row reads serial, code, description, an empty cell, then opening, in, out and closing:
        ' 10 + 7 - 1 = 16 books.
        Assert.Equal({"1", "B1", "Book A4", "", "10.000", "7.000", "1.000", "16.000"}, Row(screen, 0))
        ' The pen's 20 + 11 in - 11 out closes where it opened, at 20.
        Assert.Equal({"2", "P1", "Pen Blue", "", "20.000", "11.000", "11.000", "20.000"}, Row(screen, 1))
        ' ClStock sums the closing column: 16 + 20 = 36.
        Assert.Contains("ClStock = 36.000", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub StockMovementRunsEachItemsBalanceFromItsStock()
        ' A document line's ItemSpec is the item's spec, a line break and the line's description, as the screens write it.
        For Each t In {"TAXINVOICEITEMS", "PURCHASEITEMS", "RETURNSALESITEMS", "RETURNPURCHASEITEMS", "TRANSFERINITEMS", "TRANSFEROUTITEMS"}
            ' Each line gets its item's spec and a line break with an empty description after it:
            ' Blue for the pen and A4 for the others.
            TestDb.Execute(Db, "UPDATE " & t & " SET ItemSpec=(CASE WHEN ItemCode='P1' THEN 'Blue' ELSE 'A4' END)||'" & vbCrLf & "'")
        Next
        ' The lines of sales bill 2026000002 get the description Gift after the break, and their
        ' movements still show among the pen's rows.
        TestDb.Execute(Db, "UPDATE TAXINVOICEITEMS SET ItemSpec='Blue" & vbCrLf & "Gift' WHERE BillNumber='2026000002'")
        Dim screen = Open(New StockQtyMovement, March1)
        ' Column 1 names each movement's document, the book's three first and then the pen's
        ' seven.
        Assert.Equal({"Sales", "Stock Adjustment", "Transfer In", "Purchase", "Sales", "Sales", "Loss of Stock", "Credit Note", "Debit Note", "Transfer Out"}, Column(screen, 1))
        ' Balances run per item. The book goes 10 - 1 = 9, + 3 = 12, + 4 = 16. The pen goes 20 +
        ' 10 = 30, then 28, 27, 25, 26, 25 and 20 after the 5 sent out.
        Assert.Equal({"9.000", "12.000", "16.000", "30.000", "28.000", "27.000", "25.000", "26.000", "25.000", "20.000"}, Column(screen, 6))
        ' In totals 7 + 11 = 18 and out totals 1 + 11 = 12.
        Assert.Equal({"", "", "", "Total :", "18.000", "12.000", ""}, Footer(screen))
        ' InStock is the two closing balances, 16 + 20.
        Assert.Contains("InStock = 36.000", Printed(screen))
        ' From 11 March: Book starts at 10 - 1 = 9, Pen at 20 + 10 - 2 - 1 = 27.
        Find(Of DateTimePicker)(screen, "dtFrom").Value = New Date(2026, 3, 11)
        ' Pressing Generate reruns the report over the new range.
        Dialogs.Press(Find(Of Control)(screen, "cmdGen"))
        ' The book's sale, the pen's purchase and both of the pen's sales fall before 11 March and
        ' drop out.
        Assert.Equal({"Stock Adjustment", "Transfer In", "Loss of Stock", "Credit Note", "Debit Note", "Transfer Out"}, Column(screen, 1))
        ' The remaining balances match the full run's, since the later movements start from the
        ' later opening.
        Assert.Equal({"12.000", "16.000", "25.000", "26.000", "25.000", "20.000"}, Column(screen, 6))
        screen.Close()
    End Sub

    <Fact>
    Public Sub StockAdjustmentReport()
        Dim screen = Open(New StockAdjustmentAcc, March1)
        ' The description cell joins the item name and its spec.
        Assert.Equal({"1", "11 March 2026", "B1", "Book   A4", "Add", "3.000", "Nos"}, Row(screen, 0))
        ' The print lays the same row out as cells joined by " | ".
        Assert.Contains("1 | 11 March 2026 | B1 | Book   A4 | Add | 3.000 | Nos", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub LossOfStockReport()
        Dim screen = Open(New StockLossAc, March1)
        ' Column 3 shows the reason recorded with the loss.
        Assert.Equal({"Damaged"}, Column(screen, 3))
        ' Two pieces lost, worth 80.00, which the print carries as total.
        Assert.Equal({"", "", "", "Total :", "2.000", "", "80.00"}, Footer(screen))
        Assert.Contains("total = 80.00", Printed(screen))
        screen.Close()
    End Sub
End Class
