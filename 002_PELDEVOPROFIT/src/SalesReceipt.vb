Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Sales-Receipts Report: a customer's account for the period (type the name in Search): invoices
''' and credit notes with what was paid on them (TAXINVOICE, RETURNSALES) and the receipts
''' (RECEIPT); the due is debit less credit.
''' </summary>
Public Class SalesReceipt
    Protected Overrides Sub Setup()
        ' Debit and Credit sit at positions 4 and 5, which Params reads for the two totals and the
        ' due.
        Cols = {"TDate|Date", "Particular|Particular", "RefNo|Ref. No.", "Name|Customer", "Debit|Debit#", "Credit|Credit#"}
        ' Four queries are stacked with UNION ALL and sorted by date. An invoice debits its Total
        ' and credits what was paid on it. A credit note is the reverse: it credits its Total and
        ' debits the money paid back. RECEIPT rows marked Debit show as Receipt credits, and rows
        ' marked Credit show as Payment debits. Search matches only the customer name.
        Sql = "SELECT * FROM(SELECT BillTime AS TDate, 'Sales' AS Particular, Prefix+Right(BillNumber,8) AS RefNo, Name, Total " & _
              "AS Debit, AmountPaid+BankPaid AS Credit FROM TAXINVOICE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND " & _
              "Present=1 AND Name LIKE @Search UNION ALL SELECT BillTime AS TDate, 'Credit Note' AS Particular, " & _
              "Prefix+Right(ReturnSalesNumber,8) AS RefNo, Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM " & _
              "RETURNSALES WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND Name LIKE @Search UNION ALL SELECT " & _
              "ReceiptDate AS TDate, 'Receipt' AS Particular, Prefix+Right(EntryNumber,8) AS RefNo, ClientName AS Name, 0 AS " & _
              "Debit, Amount AS Credit FROM RECEIPT WHERE ReceiptDate>=@FromDate AND ReceiptDate<@ToDate AND CrDr LIKE 'Debit' " & _
              "AND ClientName LIKE @Search UNION ALL SELECT ReceiptDate AS TDate, 'Payment' AS Particular, " & _
              "Prefix+Right(EntryNumber,8) AS RefNo, ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE " & _
              "ReceiptDate>=@FromDate AND ReceiptDate<@ToDate AND CrDr LIKE 'Credit' AND ClientName LIKE @Search)X ORDER BY " & _
              "TDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        ' The layout is crPurchasePayment, and the parameters set below are the ones it is given.
        Return New crPurchasePayment
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        ' Std is not called here, so every parameter is set directly. Due is the Val of the debit
        ' total less the Val of the credit total, so 800 and 300 give 500.00. Distributor shows
        ' All Customers while the search box holds its placeholder.
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
        rpt.SetParameterValue("Distributor", If(txtSearch.Text.Trim = "Search...", "All Customers", txtSearch.Text.Trim))
        rpt.SetParameterValue("DebitTotal", T(4))
        rpt.SetParameterValue("CreditTotal", T(5))
        rpt.SetParameterValue("Due", FormatNumber(Val(T(4)) - Val(T(5)), 2))
    End Sub
End Class
