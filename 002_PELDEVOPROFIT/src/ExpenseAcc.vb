Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Expense Report - Overall View: one row an expense (EXPENSE) with its tax, total and what was
''' paid in cash, by bank and left on credit.
''' </summary>
Public Class ExpenseAcc
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Ref. No.", "Name|Name", "VAT|Tax#", "Total|Total#", "AmountPaid|Cash#", "BankPaid|Bank#", "Credit|Credit#"}
        Sql = "SELECT T.BillTime AS BillTime, T.RefNumber AS BillNo, T.Name AS Name, T.VAT AS VAT, T.Total AS Total, " & _
              "T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, T.Total-T.AmountPaid-T.BankPaid AS Credit FROM EXPENSE T " & _
              "WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.RefNumber LIKE " & _
              "@Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("totvat", T(3))
        rpt.SetParameterValue("total", T(4))
        rpt.SetParameterValue("CashTotal", T(5))
        rpt.SetParameterValue("BankTotal", T(6))
        rpt.SetParameterValue("CreditTotal", T(7))
        rpt.SetParameterValue("Ref", "")
        rpt.SetParameterValue("ResaleTotal", "")
        rpt.SetParameterValue("ResaleReturn", "")
        rpt.SetParameterValue("ReturnResaleTotal", "")
    End Sub
End Class
