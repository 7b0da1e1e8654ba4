Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase Report - Complete View: the documents (PURCHASE) with their items (PURCHASEITEMS),
''' quantity, rate and amounts.
''' </summary>
Public Class PurchaseComplete
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Distributor", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "Discount|Discount#", "VAT|Tax#", "Amount|Amount#", "RSale|Sale Value#"}
        ' Each row is one item line joined to its document by PurchaseNumber. The date range is
        ' half-open, so a purchase at exactly @ToDate is left out, and only documents with
        ' Present=1 count. Gross is Qty*Rate before discount and tax, and RSale values the same
        ' quantity at SRate; for example, 10 at 12.5 gives 125.
        Sql = "SELECT T.BillTime AS BillTime, T.BillNumber AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec AS Item, I.Qty " & _
              "AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Discount AS Discount, I.VAT AS VAT, I.Amount " & _
              "AS Amount, I.Qty*I.SRate AS RSale FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON " & _
              "T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND " & _
              "(T.Name LIKE @Search OR I.Category LIKE @Search OR I.ItemCode LIKE @Search) ORDER BY T.BillTime, " & _
              "T.PurchaseNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crPurchaseComplete
    End Function

    ''' <summary>
    ''' The indices passed to T follow the order of Cols: 4 is Qty, 7 Gross, 8 Discount, 9 VAT, 10
    ''' Amount and 11 RSale. Reordering Cols means changing these too.
    ''' </summary>
    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", T(8))
        rpt.SetParameterValue("totvat", T(9))
        rpt.SetParameterValue("total", T(10))
        rpt.SetParameterValue("TotRSale", T(11))
    End Sub
End Class
