Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Stock in Hand: each item and batch in stock now (ITEMS) with its quantity and its value at the
''' purchase and the sales price.
''' </summary>
Public Class Stock
    Protected Overrides Sub Setup()
        NoDate = True
        Cols = {"ItemCode|Item Code", "Item|Item", "Batch|Batch", "Stock|Stock~", "Unit|Unit", "PRate|Purchase Rate=", "PValue|Purchase Value#", "SRate|Sales Rate=", "SValue|Sales Value#"}
        Sql = "SELECT ItemCode, Name+' '+ItemSpec AS Item, Batch, Stock+OStock AS Stock, Unit, PurchasePrice AS PRate, (Stock+OStock)*PurchasePrice AS " & _
              "PValue, SalesPrice AS SRate, (Stock+OStock)*SalesPrice AS SValue FROM ITEMS WHERE Present=1 AND Name NOT IN (SELECT Name " & _
              "FROM INVDLT) AND (Name LIKE @Search OR ItemSpec LIKE @Search OR ItemCode LIKE @Search) ORDER BY Name, ItemSpec, " & _
              "Batch"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crStock
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " AS ON " & Today.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("QtyTotal", T(3))
        rpt.SetParameterValue("PSVTotal", T(6))
        rpt.SetParameterValue("SSVTotal", T(8))
    End Sub
End Class
