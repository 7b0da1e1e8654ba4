Imports PELDEVO_PROFIT

' Reports › Transfer In / Transfer Out (overall and complete views) and the Production report, on the shared documents (ReportData).
Public Class TransferReportsTests
    Public Sub New()
        ' Each test gets freshly loaded shared documents.
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub TransferInOverallViewListsTheEntriesAndPrintsThem()
        Dim screen = Open(New TransferInAcc, March1)
        ' A row starts with a View link cell, then serial, date, branch and the entry's two
        ' numbers.
        Assert.Equal({"View", "1", "13-Mar-2026 12:00:00 AM", "Branch 2", "26000001", "2026000001"}, Row(screen, 0))
        Assert.Contains("1 | 13-Mar-2026 12:00:00 AM | Branch 2 | 26000001", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub TransferOutOverallViewListsTheEntriesAndPrintsThem()
        Dim screen = Open(New TransferOutAcc, March1)
        ' Transfer Out lays out its row the same way as Transfer In.
        Assert.Equal({"View", "1", "13-Mar-2026 12:00:00 AM", "Branch 2", "26000001", "2026000001"}, Row(screen, 0))
        Assert.Contains("1 | 13-Mar-2026 12:00:00 AM | Branch 2 | 26000001", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub TransferInCompleteView()
        Dim screen = Open(New TransferInComplete, March1)
        Assert.Equal({"Book A4"}, Column(screen, 3))
        ' 4 units, with 600.00 and 800.00 in the last two columns. The print carries the second as
        ' TotRSale.
        Assert.Equal({"", "", "", "Total :", "4.000", "", "", "600.00", "800.00"}, Footer(screen))
        Assert.Contains("TotRSale = 800.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub TransferOutCompleteView()
        Dim screen = Open(New TransferOutComplete, March1)
        ' The complete view shows the entry number with its TO prefix.
        Assert.Equal({"TO26000001"}, Column(screen, 1))
        Assert.Equal({"", "", "", "Total :", "5.000", "", "", "200.00"}, Footer(screen))
        Assert.Contains("TotQty = 5.000", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ProductionReportListsTheEntriesUnderItsOwnTitle()
        Dim screen = Open(New ProductionAcc, March1)
        ' Skip(3) passes the first three cells, leaving entry, code, name, spec, an empty cell, 5
        ' units, unit and state.
        Assert.Equal({"PR26000001", "B1", "Book", "A4", "", "5.000", "Nos", "Started"}, Row(screen, 0).Skip(3).Take(8).ToArray())
        ' The print names the report PRODUCTION REPORT in its BillType field.
        Assert.Contains("BillType = PRODUCTION REPORT", Printed(screen))
        screen.Close()
    End Sub
End Class
