Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Credit Note GST Report - Overall View: one row a document (RETURNSALES) with its taxable value
''' and its tax split into CGST and SGST (within the state) or IGST (between states), from its
''' items (RETURNSALESITEMS).
''' </summary>
Public Class GSTReturnSalesOverAll
    Protected Overrides Sub Setup()
        ' Params reads the figures by position in this list, so keep it in step with the aliases
        ' in Sql.
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Customer", "TIN|GSTIN", "Taxable|Taxable Value#", "CGST|CGST#", "SGST|SGST#", "IGST|IGST#", "Cess|Cess#", "Amount|Amount#"}
        ' This gives one row per credit note. The sums of the per-item CASE expressions match
        ' GSTReturnSales, and the Prefix+Right() expression is repeated in GROUP BY as SQL Server
        ' requires for non-aggregated select expressions. The search tests the note number rather
        ' than HSN or Category, so a search can return different notes than the item view. Notes
        ' without items drop out through the inner join.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.ReturnSalesNumber,8) AS BillNo, T.Name AS Name, T.TIN AS TIN, " & _
              "SUM((I.Rate*I.Qty)-I.Discount) AS Taxable, SUM(CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS " & _
              "CGST, SUM(CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS SGST, SUM(CASE WHEN " & _
              "ISNULL(T.InterState,0)=1 THEN I.VAT ELSE 0 END) AS IGST, SUM(I.Cess) AS Cess, SUM(I.Amount) AS Amount FROM " & _
              "RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.TIN LIKE @Search OR " & _
              "T.ReturnSalesNumber LIKE @Search) GROUP BY T.ReturnSalesNumber, T.BillTime, " & _
              "T.Prefix+Right(T.ReturnSalesNumber,8), T.Name, T.TIN ORDER BY T.BillTime"
    End Sub

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' By Cols position, T(9) is Amount and T(5) to T(7) are CGST, SGST and IGST. Val turns
        ' blank text into 0.
        rpt.SetParameterValue("total", T(9))
        rpt.SetParameterValue("totvat", FormatNumber(Val(T(5)) + Val(T(6)) + Val(T(7)), 2))
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("CashTotal", "")
        rpt.SetParameterValue("BankTotal", "")
        rpt.SetParameterValue("CreditTotal", "")
        rpt.SetParameterValue("Ref", "")
        rpt.SetParameterValue("ResaleTotal", "")
        rpt.SetParameterValue("ResaleReturn", "")
        rpt.SetParameterValue("ReturnResaleTotal", "")
    End Sub
End Class
