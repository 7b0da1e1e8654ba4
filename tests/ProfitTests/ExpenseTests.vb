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
        Stockroom.Cell(screen.dgItem, 4, 2)
        Key(screen.dgItem, ChrW(13))
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Saved|Entry saved successfully."}, shown)
        Assert.Equal(210.0, CDbl(TestDb.Scalar("PROFITSTORAGE", "SELECT Total FROM EXPENSE")))

        ' Save and Print is offered for an entry opened again (or after New Entry), as the designer has it.
        CloseScreen(screen)
        FrAcNum = CStr(TestDb.Scalar("PROFITSTORAGE", "SELECT ExpNumber FROM EXPENSE"))
        screen = New Expense
        screen.Show()
        Assert.Equal("City Transport", screen.cmbname.Text)
        Dim bill = Viewed(Sub() screen.menuPSave.PerformClick())
        Assert.Contains("Freight", bill)
    End Sub

    <Fact>
    Public Sub RefusesAnExpenseWithNoParty()
        Dim screen As New Expense
        screen.Show()
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() screen.menuSave.PerformClick())
        Assert.Equal({"Empty List|The entry contains no particulars in the list. Are you still want to continue?", "Validation|*Don't leave necessory Customer detail fields blank."}, shown)
    End Sub
End Class
