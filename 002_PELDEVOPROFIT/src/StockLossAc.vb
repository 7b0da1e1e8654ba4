Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Loss of Stock Report: the stock losses entered in the period (STOCKLOSS) with their reason,
''' quantity and amount.
''' </summary>
Public Class StockLossAc
    Protected Overrides Sub Setup()
        Cols = {"LossDate|Date", "ItemCode|Item Code", "Item|Item", "Reason|Reason", "Quantity|Qty~", "Unit|Unit", "Amount|Amount#"}
        Sql = "SELECT LossDate, ItemCode, Category+' '+ItemSpec AS Item, Reason, Quantity, Unit, Amount FROM STOCKLOSS WHERE " & _
              "LossDate>=@FromDate AND LossDate<@ToDate AND (Category LIKE @Search OR ItemSpec LIKE @Search OR ItemCode LIKE " & _
              "@Search) ORDER BY LossDate"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crStockLossAcc
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("total", T(6))
        rpt.SetParameterValue("TotQty", T(4))
    End Sub
End Class
