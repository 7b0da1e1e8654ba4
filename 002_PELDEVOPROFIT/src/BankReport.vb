' Builds a bank statement for a chosen date range from the bank-paid amounts on sales, purchases,
' returns and expenses, plus receipts, payments and direct bank entries. It shows the statement in
' a grid and can print it through a Crystal report. The two date pickers keep fromDate and toDate
' in order. BalanceCalculator fills the grid from those two fields, and printer copies the
' finished grid into the report. Because printer reads the grid, the grid must be generated before
' printing. The currency code read once at load labels the grid, the totals and the printed
' report.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class BankReport
    ''' <summary>
    ''' Currency code read from the first FORMAT row; stays Nothing if that table is empty, which
    ''' leaves empty parentheses in the headers.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' fromDate and toDate are written only by the picker ValueChanged handlers, always with
    ''' fromDate not later than toDate.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date

    Private Sub receipts_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            ' Ctrl+P prints whatever the grid currently holds, without regenerating it first.
            cmdPrint_Click(sender, e)
        End If
    End Sub
    Private Sub Bank_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Bank_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Unlike the constructor, this assigns the MDI parent without checking whether MDIMain is
        ' visible.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Runs before the first generation so the Debit and Credit headers carry the currency when
        ' the rows appear.
        currncy()
        Me.dtTo.Value = Today
        ' Sets the start to the first day of the current month. This and the previous line raise
        ' the pickers' ValueChanged handlers, which set fromDate and toDate before cmdGen_Click
        ' uses them.
        Me.dtFrom.Value = "1-" + MonthName(Today.Month) + "-" + CStr(Today.Year)
        cmdGen_Click(sender, e)
    End Sub
    Private Sub currncy()
        Dim myConnection As New SqlConnection
        myConnection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<db-user>;Password='<db-password>'"
        myConnection.Open()
        Dim myCommand As SqlCommand = myConnection.CreateCommand
        ' Only the first row's Currency column is used.
        myCommand.CommandText = "SELECT * FROM FORMAT"
        Dim myReader As SqlDataReader = myCommand.ExecuteReader
        myCommand.Dispose()
        If myReader.Read Then
            cr = myReader.Item("Currency").ToString
        End If
        myReader.Close()
        myConnection.Close()
        Me.lblTotBar.Text = "Total(" + cr + ") :"
        ' Grid columns 3 and 4 hold bank debits (money in) and bank credits (money out).
        Me.DgOther.Columns(3).HeaderText = "Debit(" + cr + ")"
        Me.DgOther.Columns(4).HeaderText = "Credit(" + cr + ")"
    End Sub
    ''' <summary>
    ''' Rebuilds the grid. It writes an opening balance row, then one row per bank movement in the
    ''' range with a running balance, then a balancing closing row, and sets the two total labels.
    ''' </summary>
    Private Sub BalanceCalculator()
        Dim myConnection As New SqlConnection
        Dim openBal, deposit, withdrawal As Double
        withdrawal = 0
        deposit = 0
        openBal = 0
        myConnection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<db-user>;Password='<db-password>'"
        myConnection.Open()
        Dim myCommand As SqlCommand = myConnection.CreateCommand
        Dim sqlView, strSql1, strSql2, strSql3, strSql4, strSql5, strSql6, strSql7, strSql8, strSql9 As String
        ' First query: everything dated before fromDate, summed into total withdrawals and total
        ' deposits. ISNULL turns an empty history into 0 rather than NULL.
        sqlView = "SELECT ISNULL(SUM(Withdrawal),0) AS WithTot, ISNULL(SUM(Deposit),0) AS DepTot FROM("
        ' Sales and purchase returns count as money in; purchases, sales returns and expenses
        ' count as money out. Only rows with Present=1 count.
        strSql1 = "SELECT 0 AS Withdrawal, BankPaid AS Deposit FROM TAXINVOICE WHERE BillTime<@fromDate AND Present=1 UNION ALL "
        strSql2 = "SELECT BankPaid AS Withdrawal, 0 AS Deposit FROM PURCHASE WHERE BillTime<@fromDate AND Present=1 UNION ALL "
        strSql3 = "SELECT 0 AS Withdrawal, BankPaid AS Deposit FROM RETURNPURCHASE WHERE BillTime<@fromDate AND Present=1 UNION ALL "
        strSql4 = "SELECT BankPaid AS Withdrawal, 0 AS Deposit FROM RETURNSALES WHERE BillTime<@fromDate AND Present=1 UNION ALL "
        ' Receipts and payments count only when Mode is Bank. A Debit entry is money in and a
        ' Credit entry is money out, for both tables.
        strSql5 = "SELECT 0 AS Withdrawal, Amount AS Deposit FROM RECEIPT WHERE ReceiptDate<@fromDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Debit' UNION ALL " +
            "SELECT Amount AS Withdrawal, 0 AS Deposit FROM RECEIPT WHERE ReceiptDate<@fromDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Credit' UNION ALL "
        strSql9 = "SELECT Amount AS Withdrawal, 0 AS Deposit FROM PAYMENT WHERE PaymentDate<@fromDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Credit' UNION ALL " +
            "SELECT 0 AS Withdrawal, Amount AS Deposit FROM PAYMENT WHERE PaymentDate<@fromDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Debit' UNION ALL "
        strSql6 = "SELECT BankPaid AS Withdrawal, 0 AS Deposit FROM EXPENSE WHERE BillTime<@fromDate AND Present=1 UNION ALL "
        strSql7 = "SELECT Amount AS Withdrawal, 0 AS Deposit FROM BANK WHERE BankDate<@fromDate AND TransType LIKE 'Withdrawal' UNION ALL "
        ' Only the Deposit and Interest types of direct BANK entries add to the balance.
        strSql8 = "SELECT 0 AS Withdrawal, Amount AS Deposit FROM BANK WHERE BankDate<@fromDate AND (TransType LIKE 'Deposit' OR TransType LIKE 'Interest'))X"
        myCommand.CommandText = sqlView & strSql1 & strSql2 & strSql3 & strSql4 & strSql5 & strSql9 & strSql6 & strSql7 & strSql8
        myCommand.Parameters.AddWithValue("@fromDate", fromDate)
        ' Upper bound one day past toDate, used with < in the detail query so entries timed later
        ' on the toDate day still fall inside the range.
        myCommand.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        Dim myReader As SqlDataReader
        myReader = myCommand.ExecuteReader()
        myCommand.Dispose()
        If myReader.Read Then
            withdrawal = myReader.Item("WithTot")
            deposit = myReader.Item("DepTot")
        End If
        myReader.Close()
        openBal = deposit - withdrawal
        Me.DgOther.Rows.Clear()
        Dim wtot, dtot As Double
        wtot = 0
        dtot = 0
        Dim i As Integer = 1
        openBal = deposit - withdrawal
        ' A net overdrawn opening goes in the Credit column, a positive one in the Debit column,
        ' so that side's total starts from it. Example: 1000 in and 400 out before fromDate gives
        ' 600 under Debit, and dtot starts at 600.
        If withdrawal > deposit Then
            Me.DgOther.Rows.Add(i, fromDate.ToString("dd-MMM-yyyy"), "Opening Balance", "0.00", FormatNumber(withdrawal - deposit, 2), "", "")
            wtot = wtot + (withdrawal - deposit)
        Else
            Me.DgOther.Rows.Add(i, fromDate.ToString("dd-MMM-yyyy"), "Opening Balance", FormatNumber(deposit - withdrawal, 2), "0.00", "", "")
            dtot = dtot + (deposit - withdrawal)
        End If
        i = i + 1
        ' Second query lists each movement in [fromDate, toDate+1 day). Bill rows with no bank
        ' amount are skipped by BankPaid>0. ID is 0 except for direct BANK entries.
        sqlView = "SELECT BkDate, Particular, Withdrawal, Deposit, BankNote, ID FROM("
        strSql1 = "SELECT BillTime AS BkDate, 'Received from '+Name AS Particular, 0 AS Withdrawal, BankPaid AS Deposit, BankNote, 0 AS ID FROM TAXINVOICE WHERE BillTime>=@fromDate AND BillTime<@toDate AND BankPaid>0 AND Present=1 UNION ALL "
        strSql2 = "SELECT BillTime AS BkDate, 'Paid to '+Name AS Particular, BankPaid AS Withdrawal, 0 AS Deposit, BankNote, 0 AS ID FROM PURCHASE WHERE BillTime>=@fromDate AND BillTime<@toDate AND BankPaid>0 AND Present=1 UNION ALL "
        strSql3 = "SELECT BillTime AS BkDate, 'Received from '+Name AS Particular, 0 AS Withdrawal, BankPaid AS Deposit, BankNote, 0 AS ID FROM RETURNPURCHASE WHERE BillTime>=@fromDate AND BillTime<@toDate AND BankPaid>0 AND Present=1 UNION ALL "
        strSql4 = "SELECT BillTime AS BkDate, 'Paid to '+Name AS Particular, BankPaid AS Withdrawal, 0 AS Deposit, BankNote, 0 AS ID FROM RETURNSALES WHERE BillTime>=@fromDate AND BillTime<@toDate AND BankPaid>0 AND Present=1 UNION ALL "
        strSql5 = "SELECT ReceiptDate AS BkDate, 'Received from '+ClientName AS Particular, 0 AS Withdrawal, Amount AS Deposit, BankNote, 0 AS ID FROM RECEIPT WHERE ReceiptDate>=@fromDate AND ReceiptDate<@toDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Debit' UNION ALL " +
            "SELECT ReceiptDate AS BkDate, 'Paid to '+ClientName AS Particular, Amount AS Withdrawal, 0 AS Deposit, BankNote, 0 AS ID FROM RECEIPT WHERE ReceiptDate>=@fromDate AND ReceiptDate<@toDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Credit' UNION ALL "
        strSql9 = "SELECT PaymentDate AS BkDate, 'Paid to '+DistributorName AS Particular, Amount AS Withdrawal, 0 AS Deposit, BankNote, 0 AS ID FROM PAYMENT WHERE PaymentDate>=@fromDate AND PaymentDate<@toDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Credit' UNION ALL " +
            "SELECT PaymentDate AS BkDate, 'Received from '+DistributorName AS Particular, 0 AS Withdrawal, Amount AS Deposit, BankNote, 0 AS ID FROM PAYMENT WHERE PaymentDate>=@fromDate AND PaymentDate<@toDate AND Mode LIKE 'Bank' AND CrDr LIKE 'Debit' UNION ALL "
        strSql6 = "SELECT BillTime AS BkDate, 'Paid to '+Name AS Particular, BankPaid AS Withdrawal, 0 AS Deposit, BankNote, 0 AS ID FROM EXPENSE WHERE BillTime>=@fromDate AND BillTime<@toDate AND BankPaid>0 AND Present=1 UNION ALL "
        strSql7 = "SELECT BankDate AS BkDate, TransType AS Particular, Amount AS Withdrawal, 0 AS Deposit, BankNote, ID AS ID FROM BANK WHERE BankDate>=@fromDate AND BankDate<@toDate AND TransType LIKE 'Withdrawal' UNION ALL "
        ' Sorting by date makes the running balance accumulate in chronological order.
        strSql8 = "SELECT BankDate AS BkDate, TransType AS Particular, 0 AS Withdrawal, Amount AS Deposit, BankNote, ID AS ID FROM BANK WHERE BankDate>=@fromDate AND BankDate<@toDate AND (TransType LIKE 'Deposit' OR TransType LIKE 'Interest'))X ORDER BY BkDate"
        myCommand.CommandText = sqlView & strSql1 & strSql2 & strSql3 & strSql4 & strSql5 & strSql9 & strSql6 & strSql7 & strSql8
        ' Reuses the same command, whose @fromDate and @toDate parameters are still attached from
        ' the first query.
        myReader = myCommand.ExecuteReader()
        myCommand.Dispose()
        While myReader.Read
            ' Running balance starts from the net opening amount. Continuing the example, a 200
            ' deposit shows 800, then a 300 withdrawal shows 500.
            openBal = openBal + myReader.Item("Deposit") - myReader.Item("Withdrawal")
            ' Each row has a zero on one side, so this picks the column that shows the amount.
            If myReader.Item("Withdrawal") > myReader.Item("Deposit") Then
                Me.DgOther.Rows.Add(i, Date.Parse(myReader.Item("BkDate")).ToString("dd-MMM-yyyy"), myReader.Item("Particular"), "0.00", FormatNumber(myReader.Item("Withdrawal"), 2), FormatNumber(openBal, 2), myReader.Item("BankNote"))
            Else
                Me.DgOther.Rows.Add(i, Date.Parse(myReader.Item("BkDate")).ToString("dd-MMM-yyyy"), myReader.Item("Particular"), FormatNumber(myReader.Item("Deposit"), 2), "0.00", FormatNumber(openBal, 2), myReader.Item("BankNote"))
            End If
            i = i + 1
            wtot = wtot + myReader.Item("Withdrawal")
            dtot = dtot + myReader.Item("Deposit")
        End While
        ' The closing figure goes on the smaller side so both columns add to the same total, and
        ' both labels then show that larger total. In the example, out is 300 and in is 800, so
        ' 500 goes under Credit and both labels read 800.
        If wtot > dtot Then
            Me.DgOther.Rows.Add(i, toDate.ToString("dd-MMM-yyyy"), "Closing Balance", FormatNumber(wtot - dtot, -1), "0.00", "", "")
            Me.lblWithdrawal.Text = FormatNumber(wtot, 2)
            Me.lblDeposit.Text = FormatNumber(wtot, 2)
        Else
            Me.DgOther.Rows.Add(i, toDate.ToString("dd-MMM-yyyy"), "Closing Balance", "0.00", FormatNumber(dtot - wtot, -1), "", "")
            Me.lblWithdrawal.Text = FormatNumber(dtot, 2)
            Me.lblDeposit.Text = FormatNumber(dtot, 2)
        End If
        myReader.Close()
        myConnection.Close()
    End Sub
    ''' <summary>
    ''' Prints the grid as it stands. It loads header lines and paper size from the first
    ''' FORMATPRINT row, copies every grid row into a seven-column table for the report, then shows
    ''' it modally.
    ''' </summary>
    Private Sub printer()
        Dim dTable As New DataTable()
        Dim myConnection As New SqlConnection
        myConnection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=<db-user>;Password='<db-password>'"
        myConnection.Open()
        Dim myCommand As SqlCommand = myConnection.CreateCommand
        myCommand.CommandText = "SELECT * FROM FORMATPRINT"
        Dim myReader As SqlDataReader = myCommand.ExecuteReader
        myCommand.Dispose()
        Dim line1, line2, line3, line4, line5, sizeProfit As String
        myReader.Read()
        ' When HeaderReport is 1 the five stored header lines print; otherwise the header
        ' parameters are blank.
        If myReader.Item("HeaderReport") = 1 Then
            line1 = myReader.Item("H1").ToString
            line2 = myReader.Item("H2").ToString
            line3 = myReader.Item("H3").ToString
            line4 = myReader.Item("H4").ToString
            line5 = myReader.Item("H5").ToString
        Else
            line1 = ""
            line2 = ""
            line3 = ""
            line4 = ""
            line5 = ""
        End If
        sizeProfit = myReader.Item("ReportSize")
        myReader.Close()
        myConnection.Close()
        With dTable
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
        End With
        Dim rows As DataGridViewRow
        ' Field0 to Field6 follow the grid's column order. Column 1 is parsed back from its
        ' dd-MMM-yyyy text only to be reformatted the same way.
        For Each rows In Me.DgOther.Rows
            dTable.Rows.Add(rows.Cells(0).Value.ToString, Date.Parse(rows.Cells(1).Value.ToString).ToString("dd-MMM-yyyy"), rows.Cells(2).Value.ToString, rows.Cells(3).Value.ToString, rows.Cells(4).Value.ToString, rows.Cells(5).Value.ToString, rows.Cells(6).Value.ToString)
        Next
        Dim report As New crBankStatement
        report.SetDataSource(dTable)
        report.SetParameterValue("line1", line1)
        report.SetParameterValue("line2", line2)
        report.SetParameterValue("line3", line3)
        report.SetParameterValue("line4", line4)
        report.SetParameterValue("line5", line5)
        report.SetParameterValue("cur", cr)
        report.SetParameterValue("fromdate", "From Date : " + fromDate.ToString("dd MMMM yyyy"))
        report.SetParameterValue("todate", "To Date : " + toDate.ToString("dd MMMM yyyy"))
        report.SetParameterValue("BillType", "BANK STATEMENT")
        ' The totals come from the labels BalanceCalculator set, so they match the grid only if no
        ' regeneration was skipped.
        report.SetParameterValue("DebitTotal", lblWithdrawal.Text)
        report.SetParameterValue("CreditTotal", lblDeposit.Text)
        ' A ReportSize value not listed here leaves the paper size already set in the report.
        If sizeProfit = "A4" Then
            report.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf sizeProfit = "A5" Then
            report.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf sizeProfit = "A6" Then
            report.PrintOptions.PaperSize = 31 'for A6 in crystal no constant exists
        ElseIf sizeProfit = "B5" Then
            report.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf sizeProfit = "Default" Then
            report.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = report
        PrintBill.ShowDialog()
        ' PrintBill is disposed after the dialog closes, so the next print works with a fresh
        ' instance.
        PrintBill.Dispose()
    End Sub
    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        printer()
    End Sub
    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs)
        BalanceCalculator()
    End Sub
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs)
        BalanceCalculator()
    End Sub
    Private Sub dtFrom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Enter in the start picker moves focus to the end picker instead of being passed on.
        If e.KeyChar = ChrW(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged
        ' Whichever picker is earlier becomes fromDate, so picking an end before the start swaps
        ' them rather than giving an empty range. Changing a date alone does not rebuild the grid.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub dtTo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter in the end picker regenerates the statement for the current range.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same ordering as the start picker handler, so either picker can be changed first.
    ''' </summary>
    Private Sub dtTo_ValueChanged(sender As Object, e As EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub cmdGen_Click(sender As Object, e As EventArgs) Handles cmdGen.Click
        BalanceCalculator()
    End Sub
End Class
