Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Expense Report - Complete View: the documents (EXPENSE) with their items (EXPENSEITEMS),
''' quantity, rate and amounts.
''' </summary>
Public Class ExpenseComplete
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Ref. No.", "Name|Name", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "Discount|Discount#", "VAT|Tax#", "Amount|Amount#"}
        ' Each item is joined to its expense on ExpNumber. The date window includes FromDate and
        ' excludes ToDate, and the search matches the expense name or the item category. Gross is
        ' Qty*Rate, so 3 at 50 gives 150. Ordering by ExpNumber after BillTime keeps one expense's
        ' items together.
        Sql = "SELECT T.BillTime AS BillTime, T.RefNumber AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec AS Item, I.Qty " & _
              "AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Discount AS Discount, I.VAT AS VAT, I.Amount " & _
              "AS Amount FROM EXPENSEITEMS I INNER JOIN EXPENSE T ON T.ExpNumber=I.ExpNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR I.Category LIKE @Search) ORDER BY T.BillTime, " & _
              "T.ExpNumber"
    End Sub

    ''' <summary>
    ''' Rows are printed on the crSalesComplete layout, so every parameter name set in Params must
    ''' exist in it.
    ''' </summary>
    Protected Overrides Function NewReport() As ReportClass
        Return New crSalesComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Indexes 4, 7, 8, 9 and 10 are the places of Qty, Gross, Discount, VAT and Amount in
        ' Cols, so reordering Cols shifts them.
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", T(8))
        rpt.SetParameterValue("totvat", T(9))
        rpt.SetParameterValue("total", T(10))
    End Sub
End Class
