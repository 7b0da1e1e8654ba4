Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Opening Stock: the opening quantity and rate of each item and batch (ITEMS) and its value.
''' </summary>
Public Class StockOpening
    Protected Overrides Sub Setup()
        NoDate = True
        ' Params reads totals by position in this list: T(3) is the OStock column and T(6) is the
        ' OValue column, so moving a column means changing those indexes too.
        Cols = {"ItemCode|Item Code", "Item|Item", "Batch|Batch", "OStock|Opening Stock~", "Unit|Unit", "ORate|Rate=", "OValue|Value#"}
        ' Only current items with a nonzero opening quantity are listed, and names found in INVDLT
        ' are left out; OValue is OStock times ORate, e.g. 5 × 40 = 200.
        Sql = "SELECT ItemCode, Name+' '+ItemSpec AS Item, Batch, OStock, Unit, ORate, OStock*ORate AS OValue FROM ITEMS WHERE " & _
              "Present=1 AND Name NOT IN (SELECT Name FROM INVDLT) AND (Name LIKE @Search OR ItemSpec LIKE @Search OR ItemCode " & _
              "LIKE @Search) AND OStock<>0 ORDER BY Name, ItemSpec, Batch"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrStockOpening
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
        rpt.SetParameterValue("TotalQty", T(3))
        rpt.SetParameterValue("ValueTotal", T(6))
    End Sub
End Class
