Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Sales Order / Job Order - Stock Movement: for the orders of the period (SALESORDER,
''' SALESORDERITEMS), each item's ordered quantity against its stock in hand (ITEMS) and the stock
''' that remains once the orders are delivered.
''' </summary>
Public Class OrderSalesStock
    Protected Overrides Sub Setup()
        Cols = {"ItemCode|Item Code", "Item|Item", "Ordered|Ordered~", "InStock|In Stock^", "Balance|After Orders^"}
        Sql = "SELECT ItemCode, Item, Ordered, InStock, InStock-Ordered AS Balance FROM(SELECT I.ItemCode AS ItemCode, " & _
              "I.Category+' '+I.ItemSpec AS Item, SUM(I.UnitValue) AS Ordered, ISNULL((SELECT SUM(S.Stock) FROM ITEMS S WHERE " & _
              "S.ItemCode=I.ItemCode),0) AS InStock FROM SALESORDERITEMS I INNER JOIN SALESORDER T ON T.SONumber=I.SONumber " & _
              "WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR I.Category LIKE " & _
              "@Search OR I.ItemCode LIKE @Search) GROUP BY I.ItemCode, I.Category, I.ItemSpec)X ORDER BY Item"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crStockMovement
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("BillType", lblhead.Text.Trim & " : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("Item", If(txtSearch.Text.Trim = "Search...", "All Items", txtSearch.Text.Trim))
        rpt.SetParameterValue("DebitTotal", T(2))
        rpt.SetParameterValue("CreditTotal", "")
        rpt.SetParameterValue("InStock", "")
    End Sub
End Class
