Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Purchase GST Report - Complete View: one row an item (PURCHASEITEMS) of each document
''' (PURCHASE) with its HSN, taxable value, rate and tax split into CGST and SGST or IGST.
''' </summary>
Public Class GSTPurchase
    Protected Overrides Sub Setup()
        ' Each entry is a field alias and a header, split at the bar. Params reads positions 6, 7,
        ' 9 to 11 and 13, which here are Qty, Taxable, CGST, SGST, IGST and Amount, so reordering
        ' this list shifts those totals.
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Distributor", "TIN|GSTIN", "HSN|HSN", "Item|Item", "Qty|Qty~", "Taxable|Taxable Value#", "VATPercent|GST %", "CGST|CGST#", "SGST|SGST#", "IGST|IGST#", "Cess|Cess#", "Amount|Amount#"}
        ' Taxable is Rate*Qty less Discount, so Rate 100, Qty 3 and Discount 20 give 280. A NULL
        ' InterState counts as intra-state: VAT 50.40 then splits into CGST 25.20 and SGST 25.20
        ' with IGST 0. An inter-state bill puts all of its VAT in IGST. The upper date bound is
        ' exclusive.
        Sql = "SELECT T.BillTime AS BillTime, T.BillNumber AS BillNo, T.Name AS Name, T.TIN AS TIN, I.HSN AS HSN, I.Category+' '+I.ItemSpec " & _
              "AS Item, I.Qty AS Qty, (I.Rate*I.Qty)-I.Discount AS Taxable, I.VATPercent AS VATPercent, (CASE WHEN " & _
              "ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS CGST, (CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE " & _
              "I.VAT/2 END) AS SGST, (CASE WHEN ISNULL(T.InterState,0)=1 THEN I.VAT ELSE 0 END) AS IGST, I.Cess AS Cess, " & _
              "I.Amount AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.TIN LIKE @Search OR " & _
              "I.HSN LIKE @Search OR I.Category LIKE @Search) ORDER BY T.BillTime, T.PurchaseNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crSalesComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        rpt.SetParameterValue("TotQty", T(6))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", "")
        ' Total tax adds the three tax totals, so 25.20 + 25.20 + 0 gives 50.40.
        rpt.SetParameterValue("totvat", FormatNumber(Val(T(9)) + Val(T(10)) + Val(T(11)), 2))
        rpt.SetParameterValue("total", T(13))
    End Sub
End Class
