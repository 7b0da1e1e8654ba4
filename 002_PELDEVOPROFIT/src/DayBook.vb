' Builds a day book from the SQL Server database: an opening balance brought forward, every
' voucher dated in the chosen range split into its component rows, and a closing balance carried
' forward, all shown in the grid dgacc with matching debit and credit totals. Loading the form
' reads the currency label, sets the two date pickers and builds the book at once. The pickers'
' ValueChanged handlers are the only writers of the shared fromDate and toDate fields, and both
' the SQL parameters and the print headings read those fields. Printing never queries
' transactions; it copies the grid rows and the total labels into a Crystal report, so it reflects
' whatever DayBookDisplayer last produced.
Imports System.Data.SqlClient
Public Class DayBook
    ''' <summary>
    ''' fromDate and toDate are written only by the two ValueChanged handlers, which keep fromDate
    ''' no later than toDate.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency text read by currncy; used in the grid headers, the total caption and the report's
    ''' "cur" parameter. It stays unset when the FORMAT table has no rows.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Escape closes the form and Ctrl+P runs the same print path as the Print button.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        ElseIf (e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control) Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Assigned again here without checking visibility, so the form ends up an MDI child even
        ' when the constructor skipped the assignment.
        Me.MdiParent = MDIMain
        ' MinimizeBox follows the program-wide Minimizer value rather than a per-form setting.
        MinimizeBox = Minimizer
        currncy()
        ' Setting each picker raises its ValueChanged handler, which fills fromDate and toDate
        ' before cmdGen_Click reads them.
        dtTo.Value = Today
        ' Builds text such as "1-<month name>-<year>" for the first day of the current month,
        ' which the picker converts using the current culture.
        dtFrom.Value = "1-" & MonthName(Today.Month, False) & "-" & Year(Today)
        ' The book is generated immediately, so the form opens showing the month to date.
        cmdGen_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Takes the Currency column of the first FORMAT row and writes it into the total caption and
    ''' the headers of grid columns 6 and 7. Those are the debit and credit positions used by every
    ''' Rows.Add call in DayBookDisplayer.
    ''' </summary>
    Private Sub currncy()
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader
        Dim con As New SqlConnection
        ' The same connection string is built separately in currncy, DayBookDisplayer and printer,
        ' so a change to the server, database or login has to be made in all three.
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        con.Open()
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        reader = cmd.ExecuteReader
        ' The command is disposed straight after executing, and rows are then read through the
        ' reader on the still-open connection.
        cmd.Dispose()
        If (reader.Read) Then
            cr = reader("Currency").ToString
        End If
        reader.Close()
        con.Close()
        lbltotbar.Text = "Total(" & cr & ") :"
        dgacc.Columns(6).HeaderText = "Debit(" & cr & ")"
        dgacc.Columns(7).HeaderText = "Credit(" & cr & ")"
    End Sub

    ''' <summary>
    ''' Runs two queries through one command and one pair of parameters. The first folds everything
    ''' dated before fromDate into a single Debit/Credit row that becomes Balance B/F. The second
    ''' lists each voucher in the range. Each voucher is expanded into grid rows while debitTotal
    ''' and creditTotal accumulate. A final Balance C/F row brings the two totals level.
    ''' </summary>
    Private Sub DayBookDisplayer()
        Dim con As New SqlConnection
        ' Running row number shown in column 0; it goes up by one after every row added, including
        ' the balance rows.
        Dim serial As Integer = 1
        Dim query1, query2, query3, query4, query5, query6, query7, query8, query9, query10, query11, query12 As String
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader
        Dim crdrbool As String
        Dim debitTotal As Double = 0
        Dim creditTotal As Double = 0
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        con.Open()
        cmd = con.CreateCommand
        ' Both queries compare dates with these two parameters, so they must be added before
        ' either CommandText is set.
        cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' Range ends use a strict less-than against the day after toDate. When toDate carries
        ' midnight, a bill timed 18:30 on that last day still passes BillTime < @ToDate.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))

        ' Each inner SELECT wraps its SUM in ISNULL, so even with no earlier data the outer query
        ' returns exactly one row of zeros.
        query1 = "SELECT ISNULL(SUM(Debit),0) AS Debit, ISNULL(SUM(Credit),0) AS Credit FROM("
        ' Opening-balance sides by table: sales and debit notes put money received on the debit
        ' side and the bill total on the credit side, while purchases, credit notes and expenses
        ' do the reverse. Only rows with Present=1 count.
        query7 = "SELECT ISNULL(SUM(AmountPaid+BankPaid),0) AS Debit, ISNULL(SUM(Total),0) AS Credit FROM TAXINVOICE WHERE BillTime <@FromDate AND Present=1 UNION ALL "
        query8 = "SELECT ISNULL(SUM(Total),0) AS Debit, ISNULL(SUM(AmountPaid+BankPaid),0) AS Credit FROM PURCHASE WHERE BillTime <@FromDate AND Present=1 UNION ALL "
        query9 = "SELECT ISNULL(SUM(AmountPaid+BankPaid),0) AS Debit, ISNULL(SUM(Total),0) AS Credit FROM RETURNPURCHASE WHERE BillTime <@FromDate AND Present=1 UNION ALL "
        query10 = "SELECT ISNULL(SUM(Total),0) AS Debit, ISNULL(SUM(AmountPaid+BankPaid),0) AS Credit FROM RETURNSALES WHERE BillTime <@FromDate AND Present=1 UNION ALL "
        query11 = "SELECT ISNULL(SUM(Total),0) AS Debit, ISNULL(SUM(AmountPaid+BankPaid),0) AS Credit FROM EXPENSE WHERE BillTime <@FromDate AND Present=1 UNION ALL "
        ' CrDr and TransType are matched with LIKE but no wildcards, so only those exact words
        ' select a row. Bank rows that are not Withdrawal go to credit. Cash rows other than
        ' Capital or Drawing are left out.
        query2 = "SELECT ISNULL(SUM(Amount),0) AS Debit, 0 AS Credit FROM RECEIPT WHERE ReceiptDate <@FromDate AND CrDr LIKE 'Debit' UNION ALL SELECT 0 AS Debit, ISNULL(SUM(Amount),0) AS Credit FROM RECEIPT WHERE ReceiptDate <@FromDate AND CrDr LIKE 'Credit' UNION ALL "
        query3 = "SELECT 0 AS Debit, ISNULL(SUM(Amount),0) AS Credit FROM PAYMENT WHERE PaymentDate <@FromDate AND CrDr LIKE 'Credit' UNION ALL SELECT ISNULL(SUM(Amount),0) AS Debit, 0 AS Credit FROM PAYMENT WHERE PaymentDate <@FromDate AND CrDr LIKE 'Debit' UNION ALL "
        query4 = "SELECT 0 AS Debit, ISNULL(SUM(Amount),0) AS Credit FROM STOCKLOSS WHERE LossDate <@FromDate UNION ALL "
        query5 = "SELECT ISNULL(SUM(Amount),0) AS Debit, 0 AS Credit FROM BANK WHERE BankDate <@FromDate AND TransType LIKE 'Withdrawal' UNION ALL SELECT 0 AS Debit, ISNULL(SUM(Amount),0) AS Credit FROM BANK WHERE BankDate <@FromDate AND TransType NOT LIKE 'Withdrawal' UNION ALL "
        query6 = "SELECT ISNULL(SUM(Amount),0) AS Debit, 0 AS Credit FROM CASH WHERE CashDate <@FromDate AND TransType LIKE 'Capital' UNION ALL SELECT 0 AS Debit, ISNULL(SUM(Amount),0) AS Credit FROM CASH WHERE CashDate <@FromDate AND TransType LIKE 'Drawing'"
        ' SQL Server requires an alias on a derived table, hence X.
        query12 = ")X"

        ' Every fragment except query6 ends in UNION ALL, so query6 must stay last before the
        ' closing query12 when fragments are added or reordered.
        cmd.CommandText = query1 + query7 + query8 + query9 + query10 + query11 + query2 + query3 + query4 + query5 + query6 + query12
        reader = cmd.ExecuteReader
        cmd.Dispose()
        dgacc.Rows.Clear()
        If (reader.Read) Then
            ' Reader values are compared and subtracted late-bound. Example: earlier Debit 500 and
            ' Credit 800 give a B/F row of 300.00 in the credit column and creditTotal starting at
            ' 300.
            If (reader("Credit") > reader("Debit")) Then
                dgacc.Rows.Add(serial, fromDate.ToString("dd-MMM-yyyy"), "Balance B/F", "", "", "", "0.00", FormatNumber(reader("Credit") - reader("Debit"), 2))
                creditTotal += reader("Credit") - reader("Debit")
            Else
                dgacc.Rows.Add(serial, fromDate.ToString("dd-MMM-yyyy"), "Balance B/F", "", "", "", FormatNumber(reader("Debit") - reader("Credit"), 2), "0.00")
                debitTotal += reader("Debit") - reader("Credit")
            End If
            serial += 1
        End If
        ' The reader must be closed before the same command and connection run the second query.
        reader.Close()

        ' UNION ALL matches columns by position, so every fragment below must return these twelve
        ' columns in this order.
        query1 = "SELECT TransDate, Particular, Narration, VType, VNumber, Debit, Credit, Discount, VAT, RoundOff, AmountPaid, BankPaid FROM("
        ' Credit holds the sale net of Discount, VAT and RoundOff; those three come back as their
        ' own columns and become separate grid rows. VNumber is RefNumber when it is not empty,
        ' otherwise Prefix joined to the last 8 characters of BillNumber.
        query7 = "SELECT BillTime AS TransDate, Name AS Particular, BankNote AS Narration, 'Sales' AS VType, (CASE WHEN RefNumber='' THEN Prefix+Right(BillNumber,8) ELSE RefNumber END) AS VNumber, 0 AS Debit, (Total-Discount-VAT-RoundOff) AS Credit, Discount AS Discount, VAT AS VAT, RoundOff AS RoundOff, AmountPaid AS AmountPaid, BankPaid AS BankPaid FROM TAXINVOICE WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Present=1 UNION ALL "
        query8 = "SELECT BillTime AS TransDate, Name AS Particular, BankNote AS Narration, 'Purchase' AS VType, BillNumber AS VNumber, (Total-Discount-VAT-RoundOff) AS Debit, 0 AS Credit, Discount AS Discount, VAT AS VAT, RoundOff AS RoundOff, AmountPaid AS AmountPaid, BankPaid AS BankPaid FROM PURCHASE WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Present=1 UNION ALL "
        query9 = "SELECT BillTime AS TransDate, Name AS Particular, BankNote AS Narration, 'Debit Note' AS VType, Right(ReturnPurchaseNumber,8) AS VNumber, 0 AS Debit, (Total-Discount-VAT-RoundOff) AS Credit, Discount AS Discount, VAT AS VAT, RoundOff AS RoundOff, AmountPaid AS AmountPaid, BankPaid AS BankPaid FROM RETURNPURCHASE WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Present=1 UNION ALL "
        query10 = "SELECT BillTime AS TransDate, Name AS Particular, BankNote AS Narration, 'Credit Note' AS VType, Right(ReturnSalesNumber,8) AS VNumber, (Total-Discount-VAT-RoundOff) AS Debit, 0 AS Credit, Discount AS Discount, VAT AS VAT, RoundOff AS RoundOff, AmountPaid AS AmountPaid, BankPaid AS BankPaid FROM RETURNSALES WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Present=1 UNION ALL "
        query11 = "SELECT BillTime AS TransDate, Name AS Particular, BankNote AS Narration, 'Expense' AS VType, RefNumber AS VNumber, (Total-VAT-RoundOff) AS Debit, 0 AS Credit, 0 AS Discount, VAT AS VAT, RoundOff AS RoundOff, AmountPaid AS AmountPaid, BankPaid AS BankPaid FROM EXPENSE WHERE BillTime >=@FromDate AND BillTime <@ToDate AND Present=1 UNION ALL "
        ' Credit-side receipts are labelled 'Payment', so the grid loop handles them in its
        ' generic last branch, the same as PAYMENT rows. Mode decides whether the amount is
        ' reported as AmountPaid (Cash) or BankPaid (Bank).
        query2 = "SELECT ReceiptDate AS TransDate, ClientName AS Particular, BankNote AS Narration, 'Receipt' AS VType, Right(EntryNumber,8) AS VNumber, Amount AS Debit, 0 AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, (CASE WHEN Mode='Cash' THEN Amount ELSE 0 END) AS AmountPaid, (CASE WHEN Mode='Bank' THEN Amount ELSE 0 END) AS BankPaid FROM RECEIPT WHERE ReceiptDate >=@FromDate AND ReceiptDate <@ToDate AND CrDr LIKE 'Debit' UNION ALL SELECT ReceiptDate AS TransDate, ClientName AS Particular, BankNote AS Narration, 'Payment' AS VType, Right(EntryNumber,8) AS VNumber, 0 AS Debit, Amount AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, (CASE WHEN Mode='Cash' THEN Amount ELSE 0 END) AS AmountPaid, (CASE WHEN Mode='Bank' THEN Amount ELSE 0 END) AS BankPaid FROM RECEIPT WHERE ReceiptDate >=@FromDate AND ReceiptDate <@ToDate AND CrDr LIKE 'Credit' UNION ALL "
        query3 = "SELECT PaymentDate AS TransDate, DistributorName AS Particular, BankNote AS Narration, 'Payment' AS VType, Right(EntryNumber,8) AS VNumber, 0 AS Debit, Amount AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, (CASE WHEN Mode='Cash' THEN Amount ELSE 0 END) AS AmountPaid, (CASE WHEN Mode='Bank' THEN Amount ELSE 0 END) AS BankPaid FROM PAYMENT WHERE PaymentDate >=@FromDate AND PaymentDate <@ToDate AND CrDr LIKE 'Credit' UNION ALL SELECT PaymentDate AS TransDate, DistributorName AS Particular, BankNote AS Narration, 'Payment' AS VType, Right(EntryNumber,8) AS VNumber, Amount AS Debit, 0 AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, (CASE WHEN Mode='Cash' THEN Amount ELSE 0 END) AS AmountPaid, (CASE WHEN Mode='Bank' THEN Amount ELSE 0 END) AS BankPaid FROM PAYMENT WHERE PaymentDate >=@FromDate AND PaymentDate <@ToDate AND CrDr LIKE 'Debit' UNION ALL "
        ' Stock losses always return Debit 0, so they only ever add to the credit side.
        query4 = "SELECT LossDate AS TransDate, 'Stock Loss' AS Particular, Reason AS Narration, 'Stock Loss' AS VType, '-' AS VNumber, 0 AS Debit, Amount AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, 0 AS AmountPaid, 0 AS BankPaid FROM STOCKLOSS WHERE LossDate >=@FromDate AND LossDate <@ToDate UNION ALL "
        ' Each BANK or CASH row fills exactly one of Debit or Credit, depending on TransType.
        query5 = "SELECT BankDate AS TransDate, 'Bank A/C' AS Particular, BankNote AS Narration, 'Bank' AS VType, '-' AS VNumber, Amount AS Debit, 0 AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, 0 AS AmountPaid, 0 AS BankPaid FROM BANK WHERE BankDate >=@FromDate AND BankDate <@ToDate AND TransType LIKE 'Withdrawal' UNION ALL SELECT BankDate AS TransDate, 'Bank A/C' AS Particular, BankNote AS Narration, 'Bank' AS VType, '-' AS VNumber, 0 AS Debit, Amount AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, 0 AS AmountPaid, 0 AS BankPaid FROM BANK WHERE BankDate >=@FromDate AND BankDate <@ToDate AND TransType NOT LIKE 'Withdrawal' UNION ALL "
        query6 = "SELECT CashDate AS TransDate, 'Cash A/C' AS Particular, CashNote AS Narration, 'Cash' AS VType, '-' AS VNumber, Amount AS Debit, 0 AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, 0 AS AmountPaid, 0 AS BankPaid FROM CASH WHERE CashDate >=@FromDate AND CashDate <@ToDate AND TransType LIKE 'Capital' UNION ALL SELECT CashDate AS TransDate, 'Cash A/C' AS Particular, CashNote AS Narration, 'Cash' AS VType, '-' AS VNumber, 0 AS Debit, Amount AS Credit, 0 AS Discount, 0 AS VAT, 0 AS RoundOff, 0 AS AmountPaid, 0 AS BankPaid FROM CASH WHERE CashDate >=@FromDate AND CashDate <@ToDate AND TransType LIKE 'Drawing'"
        ' Same-day entries are grouped by VType, then VNumber, and the serial numbers follow this
        ' order.
        query12 = ")X ORDER BY TransDate, VType, VNumber"

        cmd.CommandText = query1 + query7 + query8 + query9 + query10 + query11 + query2 + query3 + query4 + query5 + query6 + query12
        reader = cmd.ExecuteReader
        cmd.Dispose()

        ' Sales, Purchase, Debit Note, Credit Note, Stock Loss and Bank rows each have their own
        ' branch. Receipt, Payment and Cash rows all fall to the final Else.
        While (reader.Read)
            If (reader("VType") = "Sales") Then
                ' The main row displays Credit+Discount, but creditTotal receives only Credit.
                ' Example: Total 1150, Discount 50, VAT 100, RoundOff 0 gives Credit 1000 and a
                ' displayed 1,050.00. creditTotal then grows by 1000, followed by a 50 debit
                ' Discount row and a 100 credit Output VAT row.
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", reader("VType"), reader("VNumber"), "0.00", FormatNumber(reader("Credit") + reader("Discount"), 2))
                creditTotal += reader("Credit")
                serial += 1

                If (reader("Discount") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Discount", "", "Payment", reader("VNumber"), FormatNumber(reader("Discount"), 2), "0.00")
                    debitTotal += reader("Discount")
                    serial += 1
                End If
                ' Tested with <> rather than > so negative round-offs also get a row; they then
                ' show as a negative credit amount.
                If (reader("RoundOff") <> 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Round Off", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("RoundOff"), 2))
                    creditTotal += reader("RoundOff")
                    serial += 1
                End If
                If (reader("VAT") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Output VAT", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("VAT"), 2))
                    creditTotal += reader("VAT")
                    serial += 1
                End If
                ' Cash and bank money received on the bill are booked as debit rows; only the bank
                ' row carries the Narration text.
                If (reader("AmountPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", "Cash Receipt", reader("VNumber"), FormatNumber(reader("AmountPaid"), 2), "0.00")
                    debitTotal += reader("AmountPaid")
                    serial += 1
                End If
                If (reader("BankPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), reader("Narration"), "Bank Receipt", reader("VNumber"), FormatNumber(reader("BankPaid"), 2), "0.00")
                    debitTotal += reader("BankPaid")
                    serial += 1
                End If
            ElseIf (reader("VType") = "Purchase") Then
                ' Purchases mirror the sales branch with every side swapped: the bill on debit,
                ' discount on credit, VAT as Input VAT on debit, and cash or bank paid on credit.
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", reader("VType"), reader("VNumber"), FormatNumber(reader("Debit") + reader("Discount"), 2), "0.00")
                debitTotal += reader("Debit")
                serial += 1

                If (reader("Discount") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Discount", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("Discount"), 2))
                    creditTotal += reader("Discount")
                    serial += 1
                End If
                If (reader("RoundOff") <> 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Round Off", "", "Payment", reader("VNumber"), FormatNumber(reader("RoundOff"), 2), "0.00")
                    debitTotal += reader("RoundOff")
                    serial += 1
                End If
                If (reader("VAT") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Input VAT", "", "Payment", reader("VNumber"), FormatNumber(reader("VAT"), 2), "0.00")
                    debitTotal += reader("VAT")
                    serial += 1
                End If
                If (reader("AmountPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", "Cash Payment", reader("VNumber"), "0.00", FormatNumber(reader("AmountPaid"), 2))
                    creditTotal += reader("AmountPaid")
                    serial += 1
                End If
                If (reader("BankPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), reader("Narration"), "Bank Payment", reader("VNumber"), "0.00", FormatNumber(reader("BankPaid"), 2))
                    creditTotal += reader("BankPaid")
                    serial += 1
                End If
            ElseIf (reader("VType") = "Debit Note") Then
                ' Debit notes follow exactly the same row pattern and sides as sales.
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", reader("VType"), reader("VNumber"), "0.00", FormatNumber(reader("Credit") + reader("Discount"), 2))
                creditTotal += reader("Credit")
                serial += 1

                If (reader("Discount") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Discount", "", "Payment", reader("VNumber"), FormatNumber(reader("Discount"), 2), "0.00")
                    debitTotal += reader("Discount")
                    serial += 1
                End If
                If (reader("RoundOff") <> 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Round Off", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("RoundOff"), 2))
                    creditTotal += reader("RoundOff")
                    serial += 1
                End If
                If (reader("VAT") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Output VAT", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("VAT"), 2))
                    creditTotal += reader("VAT")
                    serial += 1
                End If
                If (reader("AmountPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", "Cash Receipt", reader("VNumber"), FormatNumber(reader("AmountPaid"), 2), "0.00")
                    debitTotal += reader("AmountPaid")
                    serial += 1
                End If
                If (reader("BankPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), reader("Narration"), "Bank Receipt", reader("VNumber"), FormatNumber(reader("BankPaid"), 2), "0.00")
                    debitTotal += reader("BankPaid")
                    serial += 1
                End If
            ElseIf (reader("VType") = "Credit Note") Then
                ' Credit notes follow exactly the same row pattern and sides as purchases.
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", reader("VType"), reader("VNumber"), FormatNumber(reader("Debit") + reader("Discount"), 2), "0.00")
                debitTotal += reader("Debit")
                serial += 1

                If (reader("Discount") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Discount", "", "Receipt", reader("VNumber"), "0.00", FormatNumber(reader("Discount"), 2))
                    creditTotal += reader("Discount")
                    serial += 1
                End If
                If (reader("RoundOff") <> 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Round Off", "", "Payment", reader("VNumber"), FormatNumber(reader("RoundOff"), 2), "0.00")
                    debitTotal += reader("RoundOff")
                    serial += 1
                End If
                If (reader("VAT") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Input VAT", "", "Payment", reader("VNumber"), FormatNumber(reader("VAT"), 2), "0.00")
                    debitTotal += reader("VAT")
                    serial += 1
                End If
                If (reader("AmountPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), "", "Cash Payment", reader("VNumber"), "0.00", FormatNumber(reader("AmountPaid"), 2))
                    creditTotal += reader("AmountPaid")
                    serial += 1
                End If
                If (reader("BankPaid") > 0) Then
                    dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), reader("Narration"), "Bank Payment", reader("VNumber"), "0.00", FormatNumber(reader("BankPaid"), 2))
                    creditTotal += reader("BankPaid")
                    serial += 1
                End If
            ElseIf (reader("VType") = "Stock Loss") Then
                ' Both amount columns are shown, but only Credit is added, because the query fixes
                ' Debit at 0 for stock losses.
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Stock Loss", reader("Narration"), "Stock Loss", reader("VNumber"), FormatNumber(reader("Debit"), 2), FormatNumber(reader("Credit"), 2))
                creditTotal += reader("Credit")
                serial += 1
            ElseIf (reader("VType") = "Bank") Then
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), "Bank A/C", reader("Narration"), "Bank", reader("VNumber"), FormatNumber(reader("Debit"), 2), FormatNumber(reader("Credit"), 2))
                ' Only one side is non-zero for a bank row, so the comparison picks the side to
                ' total. A zero amount adds 0 to credit.
                If (reader("Debit") > reader("Credit")) Then
                    debitTotal += reader("Debit")
                Else
                    creditTotal += reader("Credit")
                End If
                serial += 1
            Else
                ' The prefix is "Bank" only when BankPaid is positive, otherwise "Cash"; it is
                ' joined directly to VType, so a bank-mode receipt shows "BankReceipt".
                If (reader("BankPaid") > 0) Then
                    crdrbool = "Bank"
                Else
                    crdrbool = "Cash"
                End If
                dgacc.Rows.Add(serial, DateTime.Parse(reader("TransDate")).ToString("dd-MMM-yyyy"), reader("Particular"), reader("Narration"), crdrbool & reader("VType"), reader("VNumber"), FormatNumber(reader("Debit"), 2), FormatNumber(reader("Credit"), 2))
                ' Both totals are added because one of Debit or Credit is always 0 for these rows.
                debitTotal += reader("Debit")
                creditTotal += reader("Credit")
                serial += 1
            End If
        End While
        reader.Close()

        ' The closing balance goes on the smaller side, so both totals come out equal. Example:
        ' debit 1200 and credit 900 give a C/F of 300.00 in the debit column, and both labels then
        ' read 1,200.00.
        If (creditTotal > debitTotal) Then
            dgacc.Rows.Add(serial, toDate.ToString("dd-MMM-yyyy"), "Balance C/F", "", "", "", FormatNumber(creditTotal - debitTotal, 2), "0.00")
            debitTotal += (creditTotal - debitTotal)
        Else
            dgacc.Rows.Add(serial, toDate.ToString("dd-MMM-yyyy"), "Balance C/F", "", "", "", "0.00", FormatNumber(debitTotal - creditTotal, 2))
            creditTotal += (debitTotal - creditTotal)
        End If

        reader.Close()
        con.Close()

        ' printer reads these label texts for the report totals, so it must run after a generate.
        lblDebitTotal.Text = FormatNumber(debitTotal, 2)
        lblCreditTotal.Text = FormatNumber(creditTotal, 2)
    End Sub

    ''' <summary>
    ''' Reads the first FORMATPRINT row for header lines and paper size, copies the grid into a
    ''' DataTable and hands both to the crDayBook report shown in the PrintBill viewer. Nothing is
    ''' recalculated here.
    ''' </summary>
    Private Sub printer()
        Dim dt As New DataTable
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        con.Open()
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader
        Dim line1, line2, line3, line4, line5, size As String
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        reader.Read()
        ' Header lines H1 to H5 are printed only when HeaderReport is 1; otherwise all five
        ' parameters are blank.
        If (reader("HeaderReport") = 1) Then
            line1 = reader("H1").ToString
            line2 = reader("H2").ToString
            line3 = reader("H3").ToString
            line4 = reader("H4").ToString
            line5 = reader("H5").ToString
        Else
            line1 = ""
            line2 = ""
            line3 = ""
            line4 = ""
            line5 = ""
        End If
        size = reader("ReportSize")
        reader.Close()
        con.Close()

        ' Field0 to Field7 follow grid columns 0 to 7 by position, so adding or moving a grid
        ' column means changing this table and the report together.
        With dt
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
        End With

        For Each i As DataGridViewRow In dgacc.Rows
            ' Each cell is converted to text, which relies on every Rows.Add in DayBookDisplayer
            ' supplying all eight values.
            dt.Rows.Add(i.Cells(0).Value.ToString, i.Cells(1).Value.ToString, i.Cells(2).Value.ToString, i.Cells(3).Value.ToString, i.Cells(4).Value.ToString, i.Cells(5).Value.ToString, i.Cells(6).Value.ToString, i.Cells(7).Value.ToString)
        Next

        Dim print As New crDayBook

        print.SetDataSource(dt)
        print.SetParameterValue("line1", line1)
        print.SetParameterValue("line2", line2)
        print.SetParameterValue("line3", line3)
        print.SetParameterValue("line4", line4)
        print.SetParameterValue("line5", line5)
        ' The report receives the same currency text as the grid headers, taken from cr.
        print.SetParameterValue("cur", cr)

        print.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        print.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        print.SetParameterValue("DebitTotal", lblDebitTotal.Text)
        print.SetParameterValue("CreditTotal", lblCreditTotal.Text)

        ' ReportSize chooses the paper. A6 is mapped to the C6 envelope size, and any value not
        ' listed leaves the report's own paper setting.
        If (size = "A4") Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf (size = "A5") Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf (size = "A6") Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf (size = "B5") Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf (size = "Default") Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        ' PrintBill is shown modally and disposed afterwards, so each print works on a fresh
        ' viewer form.
        PrintBill.crvbill.ReportSource = print
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    Private Sub cmdprint_Click(sender As Object, e As EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    ''' <summary>
    ''' Re-runs the queries with the current fromDate and toDate; the grid is cleared inside
    ''' DayBookDisplayer before refilling.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        DayBookDisplayer()
    End Sub

    Private Sub dtFrom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Enter (character 13) moves focus from the start picker to the end picker instead of
        ' being processed further.
        If (e.KeyChar = Chr(13)) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged
        ' Either picker may be set later than the other; the two fields are swapped so the queries
        ' always get fromDate <= toDate without changing what the pickers display.
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtTo.KeyPress
        ' Enter in the end picker generates the book directly.
        If (e.KeyChar = Chr(13)) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    Private Sub dtTo_ValueChanged(sender As Object, e As EventArgs) Handles dtTo.ValueChanged
        ' Same ordering rule as dtFrom_ValueChanged, so fromDate and toDate stay ordered whichever
        ' picker changes last.
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub cmdGen_Click(sender As Object, e As EventArgs) Handles cmdGen.Click
        DayBookDisplayer()
    End Sub
End Class
