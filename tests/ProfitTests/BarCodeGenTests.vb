Imports PELDEVO_PROFIT

' Edit > Barcode Generation (Ctrl+F6): labels for chosen items, shown through the report viewer (PrintBill).
Public Class BarCodeGenTests
    ''' <summary>
    ''' Each test starts from a fresh PROFITSTORAGE copy holding two stocked items, so the label
    ''' grid lists exactly two rows.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(InvoiceTax), "PROFITSTORAGE")
        ServerName = "LocalHost" : DBName = "PROFITSTORAGE" : UserName = "Admin"
        Stockroom.Item("P1", "Pen", 10, 18, 0)
        Stockroom.Item("B1", "Book", 50, 12, 0)
    End Sub

    <Fact>
    Public Sub PrintsLabelsForTheChosenItems()
        Dim screen As New BarCodeGen
        screen.Show()
        Assert.Equal(2, screen.dgOld.Rows.Count)
        ' Clicking column 6 of row 1 moves that item into the print grid, and column 5 there holds
        ' its label count; setting 2 gives the two P1 labels checked below.
        ClickCell(screen.dgOld, 1, 6)
        screen.dgPrint.Rows(0).Cells(5).Value = 2
        Dim labels = Viewed(Sub() Dialogs.Press(screen.cmdprint))
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(labels, "!P1!").Count)
        Assert.Contains("MRP(Rs) : 20.00", labels)
        Assert.DoesNotContain("!B1!", labels)
    End Sub
End Class
