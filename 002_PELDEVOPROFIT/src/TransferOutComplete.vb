Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Transfer Out Report - Complete View: the documents (TRANSFEROUT) with their items
''' (TRANSFEROUTITEMS), quantity, rate and amounts.
''' </summary>
Public Class TransferOutComplete
    Protected Overrides Sub Setup()
        ' Each entry pairs a column alias from the query with its heading, in the same order as
        ' the SELECT list.
        Cols = {"BillTime|Date", "BillNo|Entry No.", "Name|Name", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#"}
        ' Cancelled transfers, flagged Present=0, are left out, and the range includes FromDate
        ' but not ToDate. BillNo joins the prefix to the last 8 characters of TfrNumber, and Gross
        ' is Qty times Rate, so 4 at 25 gives 100.
        Sql = "SELECT T.BillTime AS BillTime, T.PreFix+Right(T.TfrNumber,8) AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.Qty AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross FROM TRANSFEROUTITEMS I INNER JOIN " & _
              "TRANSFEROUT T ON T.TfrNumber=I.TfrNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND " & _
              "(T.Name LIKE @Search OR I.Category LIKE @Search OR I.ItemCode LIKE @Search) ORDER BY T.BillTime, T.TfrNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crSalesComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        ' The query has no discount or tax column, so these two are sent empty.
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("totvat", "")
        rpt.SetParameterValue("total", T(7))
    End Sub
End Class
