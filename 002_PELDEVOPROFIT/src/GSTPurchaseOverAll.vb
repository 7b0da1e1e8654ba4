Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase GST Report - Overall View: one row a document (PURCHASE) with its taxable value and
''' its tax split into CGST and SGST (within the state) or IGST (between states), from its items
''' (PURCHASEITEMS).
''' </summary>
Public Class GSTPurchaseOverAll
    Protected Overrides Sub Setup()
        ' Params reads positions 5, 6, 7 and 9, which here are CGST, SGST, IGST and Amount, so
        ' reordering this list shifts those totals.
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Distributor", "TIN|GSTIN", "Taxable|Taxable Value#", "CGST|CGST#", "SGST|SGST#", "IGST|IGST#", "Cess|Cess#", "Amount|Amount#"}
        ' Grouping by PurchaseNumber as well as the shown columns gives one row per purchase
        ' document, so two documents that share a bill number stay apart. Each sum adds that
        ' document's items, so taxable values of 280 and 500 give 780. The search matches Name,
        ' TIN or PurchaseNumber, not item fields.
        Sql = "SELECT T.BillTime AS BillTime, T.BillNumber AS BillNo, T.Name AS Name, T.TIN AS TIN, " & _
              "SUM((I.Rate*I.Qty)-I.Discount) AS Taxable, SUM(CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS " & _
              "CGST, SUM(CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS SGST, SUM(CASE WHEN " & _
              "ISNULL(T.InterState,0)=1 THEN I.VAT ELSE 0 END) AS IGST, SUM(I.Cess) AS Cess, SUM(I.Amount) AS Amount FROM " & _
              "PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.TIN LIKE @Search OR T.PurchaseNumber LIKE " & _
              "@Search) GROUP BY T.PurchaseNumber, T.BillTime, T.BillNumber, T.Name, T.TIN ORDER BY T.BillTime"
    End Sub

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("total", T(9))
        ' Total tax is CGST + SGST + IGST, so an inter-state document adds to it only through
        ' IGST.
        rpt.SetParameterValue("totvat", FormatNumber(Val(T(5)) + Val(T(6)) + Val(T(7)), 2))
        ' The remaining parameters get empty strings, so those report fields print blank.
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
