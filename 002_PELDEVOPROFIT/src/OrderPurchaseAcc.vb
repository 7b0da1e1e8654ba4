Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase Order Report - Overall View: one row an order (PURCHASEORDER) with its discount, tax
''' and total.
''' </summary>
Public Class OrderPurchaseAcc
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Order No.", "Name|Distributor", "Discount|Discount#", "VAT|Tax#", "Total|Total#"}
        ' The order number is rebuilt as the form shows it: the prefix plus the last eight
        ' characters of PONumber. The period includes FromDate and excludes ToDate, and only rows
        ' with Present=1 are listed.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.PONumber,8) AS BillNo, T.Name AS Name, T.Discount AS Discount, " & _
              "T.VAT AS VAT, T.Total AS Total FROM PURCHASEORDER T WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND " & _
              "T.Present=1 AND (T.Name LIKE @Search OR T.PONumber LIKE @Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrPurchaseAcc
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Each index matches a position in Cols: 3 is Discount, 4 VAT and 5 Total.
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        ' The three payment totals are passed as empty text.
        rpt.SetParameterValue("CashTotal", "")
        rpt.SetParameterValue("BankTotal", "")
        rpt.SetParameterValue("CreditTotal", "")
    End Sub
End Class
