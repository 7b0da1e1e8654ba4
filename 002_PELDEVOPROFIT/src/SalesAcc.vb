Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Sales Report - Overall View: one row an invoice (TAXINVOICE) with its discount, tax, total and
''' what was paid in cash, by bank and left on credit.
''' </summary>
Public Class SalesAcc
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Name", "Discount|Discount#", "VAT|Tax#", "Total|Total#", "AmountPaid|Cash#", "BankPaid|Bank#", "Credit|Credit#"}
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.BillNumber,8) AS BillNo, T.Name AS Name, T.Discount AS " & _
              "Discount, T.VAT AS VAT, T.Total AS Total, T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, " & _
              "T.Total-T.AmountPaid-T.BankPaid AS Credit FROM TAXINVOICE T WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate " & _
              "AND T.Present=1 AND (T.Name LIKE @Search OR T.BillNumber LIKE @Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        rpt.SetParameterValue("CashTotal", T(6))
        rpt.SetParameterValue("BankTotal", T(7))
        rpt.SetParameterValue("CreditTotal", T(8))
        rpt.SetParameterValue("Ref", "")
        rpt.SetParameterValue("ResaleTotal", "")
        rpt.SetParameterValue("ResaleReturn", "")
        rpt.SetParameterValue("ReturnResaleTotal", "")
    End Sub
End Class
