Imports PELDEVO_PROFIT

' Transaction > Loss of Stock Entry (F10) and Stock Adjustment (F11).
Public Class StockTests
    Public Sub New()
        ' GetType(InvoiceTax) only tells TestDb which assembly holds the program whose globals it
        ' resets.
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ' These globals are set after Fresh, because Fresh puts every module field back to its
        ' value at load.
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin"
        ' Pen P1 starts with 10 in stock, the figure each assertion counts from.
        Stockroom.Item("P1", "Pen", 10, 18, 0)
    End Sub

    <Fact>
    Public Sub ALossLowersTheStockWithItsReason()
        Dim screen As New StockLoss
        screen.Show()
        screen.txtBarCode.Text = "P1"
        ' ChrW(13) is Enter, which looks the code up and fills the item, as the next line checks.
        Key(screen.txtBarCode, ChrW(13))
        Assert.Equal("Pen", screen.cmbcat.Text)
        screen.cmbReason.Text = "Damaged"
        screen.txtQty.Text = "3"
        screen.cmbUnit.Text = "NOS"
        screen.txtamt.Text = "30"
        ' Add saves the loss at once, with no separate Save step.
        Dialogs.Press(screen.cmdAdd)
        ' 10 - 3 lost = 7.
        Assert.Equal(7.0, Stockroom.Stock("P1"))
        Assert.Equal("Damaged", TestDb.Scalar("PROFITSTORAGE", "SELECT Reason FROM STOCKLOSS WHERE ItemCode = 'P1'"))

        ' Deleting the entry puts the stock back.
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(screen.dgPay, 0, 1))
        ' Clicking column 1 of the entry's row and confirming with Yes put the 3 back.
        Assert.Equal(10.0, Stockroom.Stock("P1"))
        ' The STOCKLOSS row is removed as well.
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM STOCKLOSS")))
    End Sub

    <Fact>
    Public Sub ALossNeedsAQuantity()
        Dim screen As New StockLoss
        screen.Show()
        screen.txtBarCode.Text = "P1"
        Key(screen.txtBarCode, ChrW(13))
        ' Each shown box comes back as title|text. Only the validation box appears.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdAdd))
        Assert.Equal({"Validation|Don't leave the Quantity field blank."}, shown)
        ' Stock is unchanged at 10, so nothing was saved.
        Assert.Equal(10.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub AnAdjustmentAddsOrDeductsWithItsNote()
        Dim screen As New StockAdjustment
        screen.Show()
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        ' Column 5 takes the direction, 6 the quantity and 9 the note, and Enter on the grid saves
        ' the line.
        Stockroom.Cell(screen.dgItem, 5, "Deduct")
        Stockroom.Cell(screen.dgItem, 6, 4)
        Stockroom.Cell(screen.dgItem, 9, "Count")
        Key(screen.dgItem, ChrW(13))
        ' Deducting 4 from 10 gives 6.
        Assert.Equal(6.0, Stockroom.Stock("P1"))
        ' The adjustment is dated today at midnight.
        Assert.Equal("Count|" & Today.ToString("yyyy-MM-dd 00:00:00"), TestDb.Scalar("PROFITSTORAGE", "SELECT Note||'|'||AdjustDate FROM STOCKADJUST WHERE ItemCode = 'P1'"))
        ' Closed and opened again, the screen lists the day's entry; deleting it gives the 4 back.
        screen.Close()
        ' A closed form is disposed, so a new instance is opened.
        screen = New StockAdjustment
        screen.Show()
        ' Column 1 holds the item code and column 10 the note.
        Assert.Equal("P1|Count", screen.dgPay.Rows(0).Cells(1).Value & "|" & screen.dgPay.Rows(0).Cells(10).Value)
        Dialogs.Answer(DialogResult.Yes, Sub() ClickCell(screen.dgPay, 0, 0))
        Assert.Equal(10.0, Stockroom.Stock("P1"))

        ' Add on the second item found adds that item.
        Stockroom.Item("P2", "Pencil", 5, 18, 0)
        ' Searching Pen again now lists both Pen and Pencil.
        screen.cmbSearch.Text = "Pen"
        Key(screen.cmbSearch, ChrW(13))
        ' Column 0 of row 1 is the button cell of the second match, Pencil.
        ClickButtonCell(screen.dgItem, 1, 0)
        ' Only Pencil changes, from 5 to 11, while the pen stays at 10.
        Assert.Equal(11.0, Stockroom.Stock("P2"))
        Assert.Equal(10.0, Stockroom.Stock("P1"))
    End Sub

    <Fact>
    Public Sub EnterWithNoItemListedSavesNothing()
        ' Type-and-search: Enter in the search box when nothing matched.
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET TypeAndSearch = 1")
        Dim screen As New StockAdjustment
        screen.Show()
        screen.cmbSearch.Text = "Zebra"
        ' Enter with no match lists nothing and adds nothing.
        Key(screen.cmbSearch, ChrW(13))
        ' Normal mode empties the item grid after an Add; Enter in it then saves nothing.
        screen.cmbBillMode.Text = "Normal"
        screen.cmbSearch.Text = "Pen"
        ' Enter in the grid in Normal mode adds the pen once and then empties the grid.
        Key(screen.dgItem, ChrW(13))
        Assert.Equal(0, screen.dgItem.Rows.Count)
        ' KeyDown and then KeyPress of Enter on the emptied grid add no row.
        KeyDown(screen.dgItem, Keys.Enter)
        Key(screen.dgItem, ChrW(13))
        ' A single add of one: 10 + 1 = 11, with one STOCKADJUST row.
        Assert.Equal(11.0, Stockroom.Stock("P1"))
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM STOCKADJUST")))
    End Sub
End Class
