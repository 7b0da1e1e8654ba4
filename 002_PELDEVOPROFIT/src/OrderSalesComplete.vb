Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Sales Order / Job Order Report - Complete View: the documents (SALESORDER) with their items
''' (SALESORDERITEMS), quantity, rate and amounts.
''' </summary>
Public Class OrderSalesComplete
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Order No.", "Name|Customer", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "Discount|Discount#", "VAT|Tax#", "Amount|Amount#"}
        ' The inner join leaves out any order with no item rows. Gross is Qty times Rate before
        ' the discount, while Amount is the stored line total after discount and taxes. So 3 at
        ' 100 with 30 off shows Gross 300 and an Amount of 270 plus tax. Search matches the
        ' customer name, category or item code, but not the order number. Sorting by SONumber
        ' after BillTime keeps each order's items together.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.SONumber,8) AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.Qty AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Discount AS Discount, I.VAT AS " & _
              "VAT, I.Amount AS Amount FROM SALESORDERITEMS I INNER JOIN SALESORDER T ON T.SONumber=I.SONumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR I.Category LIKE " & _
              "@Search OR I.ItemCode LIKE @Search) ORDER BY T.BillTime, T.SONumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crSalesComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' TotRate is given position 7, which is Gross in Cols, not Rate.
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", T(8))
        rpt.SetParameterValue("totvat", T(9))
        rpt.SetParameterValue("total", T(10))
    End Sub
End Class
