Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Cash Book: the cash that came in and went out in the period, with the balance brought forward
''' and a running balance: cash paid on invoices, purchases, returns and expenses, cash receipts
''' and payments, bank deposits and withdrawals, capital and drawings (the same sources as the Cash
''' Entry screen).
''' </summary>
Public Class CashBook
    ''' <summary>
    ''' A Cols entry is the field name and the header separated by "|". The S.No. and Balance
    ''' columns have no field, so AddRow fills them. DebitTotal and CreditTotal in Params take
    ''' entries 3 and 4, the Receipts and Payments columns.
    ''' </summary>
    Protected Overrides Sub Setup()
        ' In the order of the Bank Statement's report, which prints it.
        Cols = {"|S.No.", "TDate|Date", "Particular|Particular", "Inward|Receipts#", "Outward|Payments#", "|Balance=", "Note|Narration"}
        ' Each source feeds either Inward or Outward. Cash paid on invoices and purchase returns
        ' comes in, while purchases, sales returns and expenses go out. Receipts come in as Debit
        ' and go out as Credit, and the reverse holds for payments. A bank deposit takes cash out
        ' and a withdrawal brings it in. Capital comes in and drawings go out. Only Present=1 rows
        ' are used for the bills, and bills with no cash paid (AmountPaid 0) are skipped.
        Sql = "SELECT * FROM(SELECT BillTime AS TDate, 'Received from '+Name AS Particular, '' AS Note, AmountPaid AS Inward, " & _
              "0 AS Outward FROM TAXINVOICE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND AmountPaid<>0 " & _
              "UNION ALL SELECT BillTime AS TDate, 'Paid to '+Name AS Particular, '' AS Note, 0 AS Inward, AmountPaid AS " & _
              "Outward FROM PURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND AmountPaid<>0 UNION ALL " & _
              "SELECT BillTime AS TDate, 'Received from '+Name AS Particular, '' AS Note, AmountPaid AS Inward, 0 AS Outward " & _
              "FROM RETURNPURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND AmountPaid<>0 UNION ALL " & _
              "SELECT BillTime AS TDate, 'Paid to '+Name AS Particular, '' AS Note, 0 AS Inward, AmountPaid AS Outward FROM " & _
              "RETURNSALES WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND AmountPaid<>0 UNION ALL SELECT " & _
              "BillTime AS TDate, 'Paid to '+Name AS Particular, '' AS Note, 0 AS Inward, AmountPaid AS Outward FROM EXPENSE " & _
              "WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND AmountPaid<>0 UNION ALL SELECT ReceiptDate AS " & _
              "TDate, 'Received from '+ClientName AS Particular, BankNote AS Note, Amount AS Inward, 0 AS Outward FROM RECEIPT " & _
              "WHERE ReceiptDate>=@FromDate AND ReceiptDate<@ToDate AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL " & _
              "SELECT ReceiptDate AS TDate, 'Paid to '+ClientName AS Particular, BankNote AS Note, 0 AS Inward, Amount AS " & _
              "Outward FROM RECEIPT WHERE ReceiptDate>=@FromDate AND ReceiptDate<@ToDate AND Mode LIKE 'Cash' AND CrDr LIKE " & _
              "'Credit' UNION ALL SELECT PaymentDate AS TDate, 'Paid to '+DistributorName AS Particular, BankNote AS Note, 0 " & _
              "AS Inward, Amount AS Outward FROM PAYMENT WHERE PaymentDate>=@FromDate AND PaymentDate<@ToDate AND Mode LIKE " & _
              "'Cash' AND CrDr LIKE 'Credit' UNION ALL SELECT PaymentDate AS TDate, 'Received from '+DistributorName AS " & _
              "Particular, BankNote AS Note, Amount AS Inward, 0 AS Outward FROM PAYMENT WHERE PaymentDate>=@FromDate AND " & _
              "PaymentDate<@ToDate AND Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL SELECT BankDate AS TDate, 'Deposited to Bank' " & _
              "AS Particular, BankNote AS Note, 0 AS Inward, Amount AS Outward FROM BANK WHERE BankDate>=@FromDate AND " & _
              "BankDate<@ToDate AND TransType LIKE 'Deposit' UNION ALL SELECT BankDate AS TDate, 'Withdrawn from Bank' AS " & _
              "Particular, BankNote AS Note, Amount AS Inward, 0 AS Outward FROM BANK WHERE BankDate>=@FromDate AND " & _
              "BankDate<@ToDate AND TransType LIKE 'Withdrawal' UNION ALL SELECT CashDate AS TDate, TransType AS Particular, " & _
              "CashNote AS Note, Amount AS Inward, 0 AS Outward FROM CASH WHERE CashDate>=@FromDate AND CashDate<@ToDate AND " & _
              "TransType LIKE 'Capital' UNION ALL SELECT CashDate AS TDate, TransType AS Particular, CashNote AS Note, 0 AS " & _
              "Inward, Amount AS Outward FROM CASH WHERE CashDate>=@FromDate AND CashDate<@ToDate AND TransType LIKE " & _
              "'Drawing')X ORDER BY TDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crBankStatement
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        ' The parameter names must match those defined in the report layout. The period dates are
        ' written with the full month name.
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
        rpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("DebitTotal", T(3))
        rpt.SetParameterValue("CreditTotal", T(4))
    End Sub

    ''' <summary>
    ''' balance is the running total kept across AddRow calls. BeforeRows resets it, so a second run
    ''' does not add onto the first.
    ''' </summary>
    Private balance As Double

    ''' <summary>The first row is the balance brought forward from before the From Date.</summary>
    Protected Overrides Sub BeforeRows(ByVal cmd As System.Data.SqlClient.SqlCommand)
        ' This is the same union as Sql, filtered to everything before @FromDate and summed. Any
        ' source added to or removed from one query must change in the other too, or Balance B/F
        ' will not agree with the rows. @FromDate is not added here, so the call relies on it
        ' already being bound on cmd.
        cmd.CommandText = "SELECT ISNULL(SUM(Inward),0) AS Inward, ISNULL(SUM(Outward),0) AS Outward FROM(SELECT BillTime AS TDate, " & _
                          "'Received from '+Name AS Particular, '' AS Note, AmountPaid AS Inward, 0 AS Outward FROM TAXINVOICE WHERE " & _
                          "BillTime<@FromDate AND Present=1 AND AmountPaid<>0 UNION ALL SELECT BillTime AS TDate, 'Paid to '+Name AS " & _
                          "Particular, '' AS Note, 0 AS Inward, AmountPaid AS Outward FROM PURCHASE WHERE BillTime<@FromDate AND Present=1 " & _
                          "AND AmountPaid<>0 UNION ALL SELECT BillTime AS TDate, 'Received from '+Name AS Particular, '' AS Note, " & _
                          "AmountPaid AS Inward, 0 AS Outward FROM RETURNPURCHASE WHERE BillTime<@FromDate AND Present=1 AND AmountPaid<>0 " & _
                          "UNION ALL SELECT BillTime AS TDate, 'Paid to '+Name AS Particular, '' AS Note, 0 AS Inward, AmountPaid AS " & _
                          "Outward FROM RETURNSALES WHERE BillTime<@FromDate AND Present=1 AND AmountPaid<>0 UNION ALL SELECT BillTime AS " & _
                          "TDate, 'Paid to '+Name AS Particular, '' AS Note, 0 AS Inward, AmountPaid AS Outward FROM EXPENSE WHERE " & _
                          "BillTime<@FromDate AND Present=1 AND AmountPaid<>0 UNION ALL SELECT ReceiptDate AS TDate, 'Received from '+ClientName " & _
                          "AS Particular, BankNote AS Note, Amount AS Inward, 0 AS Outward FROM RECEIPT WHERE ReceiptDate<@FromDate AND " & _
                          "Mode LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL SELECT ReceiptDate AS TDate, 'Paid to '+ClientName AS " & _
                          "Particular, BankNote AS Note, 0 AS Inward, Amount AS Outward FROM RECEIPT WHERE ReceiptDate<@FromDate AND Mode " & _
                          "LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL SELECT PaymentDate AS TDate, 'Paid to '+DistributorName AS " & _
                          "Particular, BankNote AS Note, 0 AS Inward, Amount AS Outward FROM PAYMENT WHERE PaymentDate<@FromDate AND Mode " & _
                          "LIKE 'Cash' AND CrDr LIKE 'Credit' UNION ALL SELECT PaymentDate AS TDate, 'Received from '+DistributorName AS " & _
                          "Particular, BankNote AS Note, Amount AS Inward, 0 AS Outward FROM PAYMENT WHERE PaymentDate<@FromDate AND Mode " & _
                          "LIKE 'Cash' AND CrDr LIKE 'Debit' UNION ALL SELECT BankDate AS TDate, 'Deposited to Bank' AS Particular, " & _
                          "BankNote AS Note, 0 AS Inward, Amount AS Outward FROM BANK WHERE BankDate<@FromDate AND TransType LIKE " & _
                          "'Deposit' UNION ALL SELECT BankDate AS TDate, 'Withdrawn from Bank' AS Particular, BankNote AS Note, Amount AS " & _
                          "Inward, 0 AS Outward FROM BANK WHERE BankDate<@FromDate AND TransType LIKE 'Withdrawal' UNION ALL SELECT " & _
                          "CashDate AS TDate, TransType AS Particular, CashNote AS Note, Amount AS Inward, 0 AS Outward FROM CASH WHERE " & _
                          "CashDate<@FromDate AND TransType LIKE 'Capital' UNION ALL SELECT CashDate AS TDate, TransType AS Particular, " & _
                          "CashNote AS Note, 0 AS Inward, Amount AS Outward FROM CASH WHERE CashDate<@FromDate AND TransType LIKE " & _
                          "'Drawing')X"
        Dim rd As System.Data.SqlClient.SqlDataReader = cmd.ExecuteReader
        balance = 0
        ' An aggregate with no GROUP BY always returns one row, so a Balance B/F row is always
        ' added, with zeros when nothing came before. For example, 5000 in and 3200 out give
        ' Receipts 1800, while 2000 in and 2600 out give Payments 600 and a balance of -600.
        If rd.Read Then
            If rd("Inward") >= rd("Outward") Then
                AddRow({Nothing, fromDate, "Balance B/F", rd("Inward") - rd("Outward"), 0, Nothing, ""})
            Else
                AddRow({Nothing, fromDate, "Balance B/F", 0, rd("Outward") - rd("Inward"), Nothing, ""})
            End If
        End If
        rd.Close()
    End Sub

    Protected Overrides Sub AddRow(ByVal vals() As Object)
        ' The serial number is the row count before this row is added, plus one. Every row,
        ' including Balance B/F, passes through here. The balance moves by receipts minus
        ' payments: after a B/F of 1800, a payment of 300 leaves 1500.
        vals(0) = dgacc.Rows.Count + 1
        balance += CDbl(vals(3)) - CDbl(vals(4))
        vals(5) = balance
        MyBase.AddRow(vals)
    End Sub
End Class
