Imports PELDEVO_PROFIT

' What the report screens share: a reversed date range is read from the earlier date (the shared ReportView and the
' screens with their own code alike), a range with no documents shows an empty list with zero totals, and the search
' box keeps the matching documents until Refresh.
Public Class ReportViewTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub AReversedRangeIsReadFromTheEarlierDate()
        Dim screen = Open(New SalesAcc, March31, March1)
        Assert.Equal("378.00", Footer(screen)(5))
        Assert.Contains("fromdate = From Date : 01 March 2026", Printed(screen))
        Assert.Equal("A PELDEVO PRODUCT", screen.lblckey.Text)
        screen.Close()

        Dim columns = Open(New VATColSales, March31, March1)
        Assert.Equal("378.00", Footer(columns)(10))
        columns.Close()
    End Sub

    <Fact>
    Public Sub ARangeWithNoDocumentsShowsZeroTotals()
        Dim screen = Open(New SalesAcc, New Date(2026, 4, 1), New Date(2026, 4, 30))
        Assert.Empty(Column(screen, 1))
        Assert.Equal({"", "", "Total :", "0.00", "0.00", "0.00", "0.00", "0.00", "0.00"}, Footer(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub SearchKeepsTheMatchingDocumentsUntilRefresh()
        Dim screen = Open(New SalesAcc, March1)
        screen.txtSearch.Text = "ravi"
        Dialogs.Press(screen.cmdGen)
        Assert.Equal({"INV26000001"}, Column(screen, 1))
        Assert.Equal("322.00", Footer(screen)(5))
        Dialogs.Press(screen.cmdRefresh)
        Assert.Equal({"INV26000001", "INV26000002"}, Column(screen, 1))
        screen.Close()
    End Sub
End Class
