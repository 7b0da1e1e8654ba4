Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase Report - Overall View: one row a purchase (PURCHASE) with its discount, tax, total and
''' what was paid in cash, by bank and left on credit.
''' </summary>
Public Class PurchaseAcc
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNumber|Bill No.", "Name|Distributor", "Discount|Discount#", "VAT|Tax#", "Total|Total#", "AmountPaid|Cash#", "BankPaid|Bank#", "Credit|Credit#"}
        Sql = "SELECT T.BillTime AS BillTime, T.BillNumber AS BillNumber, T.Name AS Name, T.Discount AS Discount, T.VAT AS " & _
              "VAT, T.Total AS Total, T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, T.Total-T.AmountPaid-T.BankPaid AS " & _
              "Credit FROM PURCHASE T WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE " & _
              "@Search OR T.BillNumber LIKE @Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrPurchaseAcc
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        rpt.SetParameterValue("CashTotal", T(6))
        rpt.SetParameterValue("BankTotal", T(7))
        rpt.SetParameterValue("CreditTotal", T(8))
    End Sub
End Class
