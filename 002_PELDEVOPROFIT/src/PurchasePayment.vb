Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase-Payments Report: a distributor's account for the period (type the name in Search):
''' purchases and debit notes with what was paid on them (PURCHASE, RETURNPURCHASE) and the
''' payments (PAYMENT); the due is credit less debit.
''' </summary>
Public Class PurchasePayment
    ''' <summary>
    ''' Cols puts Debit# and Credit# at grid indexes 4 and 5, so the base class totals them in the
    ''' footer, where Params reads them through T(4) and T(5).
    ''' </summary>
    Protected Overrides Sub Setup()
        Cols = {"TDate|Date", "Particular|Particular", "RefNo|Ref. No.", "Name|Distributor", "Debit|Debit#", "Credit|Credit#"}
        ' Four UNION ALL branches share one column shape. A purchase credits its Total and debits
        ' what was paid in cash and bank, and a debit note does the reverse. A PAYMENT marked
        ' Credit becomes a Debit row, and one marked Debit becomes a Receipt credit row. All rows
        ' are ordered by date.
        Sql = "SELECT * FROM(SELECT BillTime AS TDate, 'Purchase' AS Particular, BillNumber AS RefNo, Name, " & _
              "AmountPaid+BankPaid AS Debit, Total AS Credit FROM PURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND " & _
              "Present=1 AND Name LIKE @Search UNION ALL SELECT BillTime AS TDate, 'Debit Note' AS Particular, " & _
              "Right(ReturnPurchaseNumber,8) AS RefNo, Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM RETURNPURCHASE " & _
              "WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 AND Name LIKE @Search UNION ALL SELECT PaymentDate " & _
              "AS TDate, 'Payment' AS Particular, Prefix+Right(EntryNumber,8) AS RefNo, DistributorName AS Name, Amount AS " & _
              "Debit, 0 AS Credit FROM PAYMENT WHERE PaymentDate>=@FromDate AND PaymentDate<@ToDate AND CrDr LIKE 'Credit' AND " & _
              "DistributorName LIKE @Search UNION ALL SELECT PaymentDate AS TDate, 'Receipt' AS Particular, " & _
              "Prefix+Right(EntryNumber,8) AS RefNo, DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE " & _
              "PaymentDate>=@FromDate AND PaymentDate<@ToDate AND CrDr LIKE 'Debit' AND DistributorName LIKE @Search)X ORDER " & _
              "BY TDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crPurchasePayment
    End Function

    ''' <summary>
    ''' Due is CreditTotal minus DebitTotal, worked on the footer text with commas removed: credits
    ''' of 1,000.00 and debits of 600.00 give 400.00. The placeholder Search... prints as All
    ''' Distributors.
    ''' </summary>
    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
        rpt.SetParameterValue("Distributor", If(txtSearch.Text.Trim = "Search...", "All Distributors", txtSearch.Text.Trim))
        rpt.SetParameterValue("DebitTotal", T(4))
        rpt.SetParameterValue("CreditTotal", T(5))
        rpt.SetParameterValue("Due", FormatNumber(Val(T(5)) - Val(T(4)), 2))
    End Sub
End Class
