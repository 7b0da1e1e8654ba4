Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Transfer In Report - Complete View: the documents (TRANSFERIN) with their items
''' (TRANSFERINITEMS), quantity, rate and amounts.
''' </summary>
Public Class TransferInComplete
    Protected Overrides Sub Setup()
        ' Column order matters: position 4 is Qty, 7 is Gross and 8 is RSale, the indexes Params
        ' passes to the report.
        Cols = {"BillTime|Date", "BillNo|Entry No.", "Name|Name", "Item|Item", "Qty|Qty~", "Unit|Unit", "Rate|Rate=", "Gross|Value#", "RSale|Sale Value#"}
        ' The date range includes FromDate but excludes ToDate, and only rows with Present=1 are
        ' kept. Gross is Qty × Rate, so 3 at 100 gives 300, and RSale uses SRate the same way.
        Sql = "SELECT T.BillTime AS BillTime, Right(T.TfrNumber,8) AS BillNo, T.Name AS Name, I.Category+' '+I.ItemSpec AS " & _
              "Item, I.Qty AS Qty, I.Unit AS Unit, I.Rate AS Rate, I.Qty*I.Rate AS Gross, I.Qty*I.SRate AS RSale FROM " & _
              "TRANSFERINITEMS I INNER JOIN TRANSFERIN T ON T.TfrNumber=I.TfrNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR I.Category LIKE @Search OR I.ItemCode LIKE " & _
              "@Search) ORDER BY T.BillTime, T.TfrNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crPurchaseComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("TotQty", T(4))
        rpt.SetParameterValue("TotRate", T(7))
        ' The discount and tax parameters get empty strings, and total reuses the Gross sum.
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("totvat", "")
        rpt.SetParameterValue("total", T(7))
        rpt.SetParameterValue("TotRSale", T(8))
    End Sub
End Class
