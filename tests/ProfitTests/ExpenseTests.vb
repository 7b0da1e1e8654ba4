Imports PELDEVO_PROFIT

' Transaction > Expense Entry (F5): expenses paid to a party, from the fee list.
Public Class ExpenseTests
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin" : FrAcNum = ""
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO FEES VALUES('Freight', 'NOS', 100, 5, '9965')")
    End Sub

    <Fact>
    Public Sub SavesAndPrintsAnExpense()
        Dim screen As New Expense
        screen.Show()
        screen.cmbname.Text = "City Transport"
        screen.cmbSearch.Text = "Freight"
        Key(screen.cmbSearch, ChrW(13))
        screen.txtBillNumber.Text = "CT-9"
        Stockroom.Cell(screen.dgItem, 4, 2)
        Key(screen.dgItem, ChrW(13))
        ' Save and Print is offered from the start; the totals are the expense grid's (2 x 100 + 5% GST).
        Dim bill = Viewed(Sub() screen.menuPSave.PerformClick())
        Assert.Contains("TotalRate = 200.00", bill)
        Assert.Contains("TotalDisc = 0.00", bill)
        Assert.Contains("TotalQty = 2.000", bill)
        Assert.Equal(210.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM EXPENSE")))
        ' Invoice Attributes "Roll Max" prints through PrintDocument (to the PDF printer) from the expense grid's
        ' own cells; the invoice grid's cells it read ended the program with ArgumentOutOfRangeException.
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMATPRINT SET Attributes='Roll Max', BillSize='S'")
        screen.menuPSave.PerformClick()

        ' New Entry leaves no party or invoice number behind.
        Dialogs.Answer(DialogResult.Yes, Sub() screen.menuRe.PerformClick())
        Assert.Equal("|", screen.cmbname.Text & "|" & screen.txtBillNumber.Text)

        CloseScreen(screen)
        FrAcNum = CStr(TestDb.Scalar("PROFITSTORAGE", "SELECT ExpNumber FROM EXPENSE"))
        screen = New Expense
        screen.Show()
        Assert.Equal("City Transport|CT-9", screen.cmbname.Text & "|" & screen.txtBillNumber.Text)
    End Sub

    <Fact>
    Public Sub RefusesAnExpenseWithNoParty()
        Dim screen As New Expense
        screen.Show()
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Empty List|The entry contains no particulars in the list. Are you still want to continue?", "Validation|*Don't leave necessory Customer detail fields blank."}, shown)
    End Sub

    <Fact>
    Public Sub SpreadsTheBillDiscountOverTheRowsAndDiscountResetTakesItBack()
        Dim screen As New Expense
        screen.Show()
        screen.cmbname.Text = "City Transport"
        screen.cmbSearch.Text = "Freight"
        Key(screen.cmbSearch, ChrW(13))
        Stockroom.Cell(screen.dgItem, 4, 2)
        Key(screen.dgItem, ChrW(13))
        ' 21 off the 210 bill (2 x 100 + 5% GST): the row takes 20 off its 200, so 180 taxable, 9 GST and 189 in all.
        screen.txtDiscAll.Text = "21"
        Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({20.0, 9.0, 189.0}, {CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Discount FROM EXPENSEITEMS")), CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT VAT FROM EXPENSEITEMS")), CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Amount FROM EXPENSEITEMS"))})
        Assert.Equal(189.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM EXPENSE")))
        ' Discount Reset gives the row its amount before the discount plus its tax again.
        Dialogs.Press(screen.cmdDiscountReset)
        Assert.Equal("210.00", CStr(screen.dgbill.Rows(0).Cells(12).Value))
        Assert.Equal("210.00", Footer(screen, "dgbill")(12))
    End Sub

    <Fact>
    Public Sub TakesADiscountPercentOffAnInclusiveRate()
        Dim screen As New Expense
        screen.Show()
        screen.cmbVATMethod.Text = "Inclusive"
        screen.cmbSearch.Text = "Freight"
        Key(screen.cmbSearch, ChrW(13))
        Stockroom.Cell(screen.dgItem, 4, 2)
        ' 10% off 2 x 100 with GST included leaves 180: 19.05 off the 190.48 taxable value, 171.43 and 8.57 GST.
        Stockroom.Cell(screen.dgItem, 7, 10)
        Assert.Equal({"19.05", "171.43", "8.57", "180.00"}, {8, 9, 11, 12}.Select(Function(c) CStr(screen.dgItem.Rows(0).Cells(c).Value)).ToArray())
    End Sub
End Class
