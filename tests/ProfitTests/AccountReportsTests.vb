Imports PELDEVO_PROFIT

' Accounts: expenses, receipts, payments, debtors, creditors, cash book, day book and bank statement, on the
' shared documents (ReportData).
Public Class AccountReportsTests
    Public Sub New()
        ReportData.Fresh()
    End Sub

    <Fact>
    Public Sub ExpenseOverallView()
        Dim screen = Open(New ExpenseAcc, March1)
        Assert.Equal({"E-9"}, Column(screen, 1))
        Assert.Equal({"", "", "Total :", "18.00", "118.00", "118.00", "0.00", "0.00"}, Footer(screen))
        Assert.Contains("total = 118.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ExpenseCompleteView()
        Dim screen = Open(New ExpenseComplete, March1)
        Assert.Equal({"Electricity March"}, Column(screen, 3))
        Assert.Equal({"", "", "", "Total :", "1.000", "", "", "100.00", "0.00", "18.00", "118.00"}, Footer(screen))
        Assert.Contains("total = 118.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub ReceiptsReport()
        Dim screen = Open(New ReceiptAcc, March1)
        Assert.Equal({"RC25000001"}, Column(screen, 1))
        Assert.Equal({"", "", "", "", "Total :", "12.00", "0.00"}, Footer(screen))
        Assert.Contains("total = 12.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub PaymentsReport()
        Dim screen = Open(New PaymentAcc, March1)
        Assert.Equal({"PY25000001"}, Column(screen, 1))
        Assert.Equal({"", "", "", "", "Total :", "100.00", "0.00"}, Footer(screen))
        Assert.Contains("total = 100.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub DebtorsAreTheCustomersWhoStillOweAndAreSentTheirDue()
        Dim screen = Open(PELDEVO_PROFIT.My.MyProject.Forms.DebtorPerson)
        Assert.Equal({"0", "1", "Ravi", "9845000001", "10.00"}, Row(screen, 0))
        Assert.Equal("10.00", Footer(screen)(4))
        Assert.Contains("BillType = DEBTORS REPORT AS ON 31 March 2026", Printed(screen))
        ' Send SMS lies in the row of Print and Search, where a click reaches it. Without the SMS add-on it asks for
        ' the add-on; with it on (as its activation leaves AllowSMS), the sending screen takes the debtor ticked by a
        ' click (its timer shows 0.00% of one message) and answers that it is offline.
        Assert.Equal(screen.cmdprint.Top, screen.cmdSMS.Top)
        Assert.True(Uncovered(screen.cmdSMS))
        Dialogs.Tick(screen.dgDue, 0, 0)
        ' A click on Send SMS takes the focus from the grid, which ends the tick's edit.
        Dialogs.Raise(screen.dgDue, "OnLeave", EventArgs.Empty)
        Assert.Equal({"Package activation|Packages cannot be activated unless the software is registered."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSMS)))
        Dim sending As SMSSendingDue = Nothing
        AllowSMS = True
        Dim shown = Dialogs.Answer(DialogResult.OK,
            Sub()
                Dialogs.Press(screen.cmdSMS)
                sending = PELDEVO_PROFIT.My.MyProject.Forms.SMSSendingDue
                ' One tick of its timer (here the screen is done before the first one comes).
                Dialogs.Raise(sending.Timer, "OnTick", EventArgs.Empty)
                Dim waited = Stopwatch.StartNew()
                While Not sending.IsDisposed AndAlso waited.ElapsedMilliseconds < 10000
                    Application.DoEvents()
                End While
            End Sub)
        AllowSMS = False
        Assert.Equal({"Internet Connection Failed|Check for a proper internet connection."}, shown)
        Assert.Equal("0.00%", sending.lblPercent.Text)
        screen.Close()
    End Sub

    <Fact>
    Public Sub CreditorsAreTheDistributorsStillOwed()
        Dim screen = Open(New Creditors)
        Assert.Equal({"Supplier A", "9845000002", "100.00"}, Row(screen, 0))
        Assert.Contains("total = 100.00", Printed(screen))
        screen.Close()
    End Sub

    <Fact>
    Public Sub CashBookRunsTheCashBalance()
        Dim screen = Open(New CashBook, March1)
        Assert.Equal(11, Column(screen, 0).Length)
        Assert.Equal({"11", "17-Mar-2026", "Deposited to Bank", "0.00", "500.00", "290.80", "Counter"}, Row(screen, 10))
        Assert.Equal({"", "", "Total :", "1,312.80", "1,022.00", "", ""}, Footer(screen))
        Dim report = Printed(screen)
        Assert.Contains("DebitTotal = 1312.80", report)
        Assert.Contains("11 | 17-Mar-2026 | Deposited to Bank | 0.00 | 500.00 | 290.80 | Counter", report)
        screen.Close()
    End Sub

    <Fact>
    Public Sub DayBookBalancesTheDaysEntries()
        Dim screen = Open(New DayBook, March1)
        Assert.Equal({"3", "05-Mar-2026", "Supplier A", "", "Purchase", "SA-77", "400.00", "0.00"}, Row(screen, 2))
        Assert.Equal({"24", "31-Mar-2026", "Balance C/F", "", "", "", "0.00", "610.00"}, Row(screen, 23))
        Dim report = Printed(screen)
        Assert.Contains("DebitTotal = 2,016.80", report)
        Assert.Contains("CreditTotal = 2,016.80", report)
        screen.Close()
    End Sub

    <Fact>
    Public Sub DayBookBringsEarlierCapitalForwardOnTheDebitSide()
        ' Capital put in before the period opens it as cash received (a debit), as the day's listing shows it.
        TestDb.Execute(Db, "INSERT INTO CASH VALUES('2026-02-20 00:00:00','Capital',500,1,'Opening')")
        Dim screen = Open(New DayBook, March1)
        Assert.Equal({"1", "01-Mar-2026", "Balance B/F", "", "", "", "500.00", "0.00"}, Row(screen, 0))
        screen.Close()
    End Sub

    <Fact>
    Public Sub BankStatementListsWhatWentThroughTheBank()
        ' Power Co's expense was paid in cash; a cancelled expense paid by bank before March leaves the opening at 0.
        TestDb.Execute(Db, "INSERT INTO EXPENSE VALUES('2026000002','2026-02-15 00:00:00','Power Co','','','29-Karnataka','','City','E-8',0,0,0,70,0,0,0,0,70,'',0)")
        Dim screen = Open(New BankReport, March1)
        Assert.Equal({"Opening Balance", "Received from Ravi", "Deposit", "Closing Balance"}, Column(screen, 2, "DgOther"))
        Assert.Equal({"1", "01-Mar-2026", "Opening Balance", "0.00", "0.00", "", ""}, Row(screen, 0, "DgOther"))
        Assert.Equal({"4", "31-Mar-2026", "Closing Balance", "0.00", "600.00", "", ""}, Row(screen, 3, "DgOther"))
        Assert.Contains("DebitTotal = 600.00", Printed(screen, "cmdPrint"))
        screen.Close()
    End Sub

    <Fact>
    Public Sub BankStatementDatesItsOpeningOnTheEarlierDateWhenFromIsAfterTo()
        Dim screen = Open(New BankReport, March31, March1)
        Assert.Equal({"01-Mar-2026", "Opening Balance"}, Row(screen, 0, "DgOther").Skip(1).Take(2))
        screen.Close()
    End Sub
End Class
