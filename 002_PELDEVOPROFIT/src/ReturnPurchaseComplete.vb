Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Debit Note Report - Complete View: the documents (RETURNPURCHASE) with their items
''' (RETURNPURCHASEITEMS), quantity, rate and amounts.
''' </summary>
Public Class ReturnPurchaseComplete
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Debit Note No.", "Name|Distributor", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "Discount|Discount#", "VAT|Tax#", "Amount|Amount#"}
        ' The inner join lists a note once per item line and drops notes with no items. Ordering
        ' by time, then number, keeps a note's items together. Gross is Qty times Rate, so 3 at 20
        ' gives 60. Search checks item category and code as well as the name, but not the note
        ' number.
        Sql = "SELECT T.BillTime AS BillTime, Right(T.ReturnPurchaseNumber,8) AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.Qty AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Discount AS Discount, I.VAT AS " & _
              "VAT, I.Amount AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON " & _
              "T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND " & _
              "T.Present=1 AND (T.Name LIKE @Search OR I.Category LIKE @Search OR I.ItemCode LIKE @Search) ORDER BY " & _
              "T.BillTime, T.ReturnPurchaseNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crPurchaseComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' The indexes follow Cols counted from 0: 4 is Qty, 7 is Gross, and 8, 9 and 10 are
        ' Discount, VAT and Amount. TotRate takes the Gross column, and Rate at 6 is not passed.
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", T(8))
        rpt.SetParameterValue("totvat", T(9))
        rpt.SetParameterValue("total", T(10))
        ' TotRSale is set to an empty string rather than a column's total.
        rpt.SetParameterValue("TotRSale", "")
    End Sub
End Class
