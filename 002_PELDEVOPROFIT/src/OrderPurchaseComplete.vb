Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase Order Report - Complete View: the documents (PURCHASEORDER) with their items
''' (PURCHASEORDERITEMS), quantity, rate and amounts.
''' </summary>
Public Class OrderPurchaseComplete
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Order No.", "Name|Distributor", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "Discount|Discount#", "VAT|Tax#", "Amount|Amount#", "RSale|Sale Value#"}
        ' Each item row is joined to its order header. Gross is Qty × Rate and RSale is Qty ×
        ' SRate, so 3 at rate 40 with sale rate 50 gives 120 and 150. Sorting by PONumber after
        ' BillTime keeps one order's lines together. Search here matches name, category or item
        ' code, not the order number.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.PONumber,8) AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.Qty AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Discount AS Discount, I.VAT AS " & _
              "VAT, I.Amount AS Amount, I.Qty*I.SRate AS RSale FROM PURCHASEORDERITEMS I INNER JOIN PURCHASEORDER T ON " & _
              "T.PONumber=I.PONumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE " & _
              "@Search OR I.Category LIKE @Search OR I.ItemCode LIKE @Search) ORDER BY T.BillTime, T.PONumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crPurchaseComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' The indexes follow the Cols positions: 4 Qty, 7 Gross, 8 Discount, 9 VAT, 10 Amount and
        ' 11 RSale.
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", T(8))
        rpt.SetParameterValue("totvat", T(9))
        rpt.SetParameterValue("total", T(10))
        rpt.SetParameterValue("TotRSale", T(11))
    End Sub
End Class
