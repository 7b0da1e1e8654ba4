Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Profit and Loss Account: the period's sales, returns, purchases, expenses and stock loss (net
''' of tax and round-off, TAXINVOICE, RETURNSALES, PURCHASE, RETURNPURCHASE, EXPENSE, STOCKLOSS),
''' closed by the net profit or net loss.
''' </summary>
Public Class ProfitAndLoss
    Protected Overrides Sub Setup()
        Cols = {"Particular|Particular", "Debit|Debit#", "Credit|Credit#"}
        Sql = "SELECT 'Sales' AS Particular, 0 AS Debit, ISNULL(SUM(Total-VAT-RoundOff),0) AS Credit FROM TAXINVOICE WHERE " & _
              "BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Sales Returns' AS Particular, " & _
              "ISNULL(SUM(Total-VAT-RoundOff),0) AS Debit, 0 AS Credit FROM RETURNSALES WHERE BillTime>=@FromDate AND " & _
              "BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Purchases' AS Particular, ISNULL(SUM(Total-VAT-RoundOff),0) AS " & _
              "Debit, 0 AS Credit FROM PURCHASE WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT " & _
              "'Purchase Returns' AS Particular, 0 AS Debit, ISNULL(SUM(Total-VAT-RoundOff),0) AS Credit FROM RETURNPURCHASE " & _
              "WHERE BillTime>=@FromDate AND BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Expenses' AS Particular, " & _
              "ISNULL(SUM(Total-VAT-RoundOff),0) AS Debit, 0 AS Credit FROM EXPENSE WHERE BillTime>=@FromDate AND " & _
              "BillTime<@ToDate AND Present=1 UNION ALL SELECT 'Loss of Stock' AS Particular, ISNULL(SUM(Amount),0) AS Debit, " & _
              "0 AS Credit FROM STOCKLOSS WHERE LossDate>=@FromDate AND LossDate<@ToDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrProfitStatus
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("DebitTotal", T(1))
        rpt.SetParameterValue("CreditTotal", T(2))
    End Sub

    ''' <summary>The difference closes the account: a profit on the debit side, a loss on the credit side.</summary>
    Protected Overrides Sub AfterRows()
        If Tot(2) >= Tot(1) Then
            AddRow({"Net Profit", Tot(2) - Tot(1), 0})
        Else
            AddRow({"Net Loss", 0, Tot(1) - Tot(2)})
        End If
    End Sub
End Class
