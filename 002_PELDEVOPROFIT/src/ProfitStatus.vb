Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Profit Status: for each invoice of the period (TAXINVOICE, TAXINVOICEITEMS), its sales value
''' against the cost of its items at their purchase price (ITEMS), and the profit between them.
''' </summary>
Public Class ProfitStatus
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Customer", "Cost|Cost#", "Sales|Sales Value#", "Profit|Profit#"}
        Sql = "SELECT BillTime, BillNo, Name, Cost, Sales, Sales-Cost AS Profit FROM(SELECT T.BillTime AS BillTime, " & _
              "T.Prefix+Right(T.BillNumber,8) AS BillNo, T.Name AS Name, SUM((I.Rate*I.Qty)-I.Discount) AS Sales, " & _
              "SUM(I.UnitValue*ISNULL((SELECT MAX(P.PurchasePrice) FROM ITEMS P WHERE P.ItemCode=I.ItemCode),0)) AS Cost FROM " & _
              "TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.BillNumber LIKE @Search) GROUP BY " & _
              "T.BillNumber, T.BillTime, T.Prefix, T.Name)X ORDER BY BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrProfitStatus
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("DebitTotal", T(3))
        rpt.SetParameterValue("CreditTotal", T(4))
    End Sub
End Class
