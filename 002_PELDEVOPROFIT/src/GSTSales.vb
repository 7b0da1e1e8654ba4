Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Sales GST Report - Complete View: one row an item (TAXINVOICEITEMS) of each document
''' (TAXINVOICE) with its HSN, taxable value, rate and tax split into CGST and SGST or IGST.
''' </summary>
Public Class GSTSales
    Protected Overrides Sub Setup()
        ' Each entry names an alias from Sql and, after the bar, its heading. Params depends on
        ' this order.
        Cols = {"BillTime|Date", "BillNo|Bill No.", "Name|Customer", "TIN|GSTIN", "HSN|HSN", "Item|Item", "Qty|Qty~", "Taxable|Taxable Value#", "VATPercent|GST %", "CGST|CGST#", "SGST|SGST#", "IGST|IGST#", "Cess|Cess#", "Amount|Amount#"}
        ' Sorting by BillTime then BillNumber keeps an invoice's items together even when two
        ' invoices share a time. Taxable per item is Rate*Qty less Discount. VAT goes wholly to
        ' IGST only when InterState is 1; otherwise, null included, it is halved, e.g. 5 into 2.5
        ' CGST and 2.5 SGST. The upper date bound is exclusive.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.BillNumber,8) AS BillNo, T.Name AS Name, T.TIN AS TIN, I.HSN AS " & _
              "HSN, I.Category+' '+I.ItemSpec AS Item, I.Qty AS Qty, (I.Rate*I.Qty)-I.Discount AS Taxable, I.VATPercent AS " & _
              "VATPercent, (CASE WHEN ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS CGST, (CASE WHEN " & _
              "ISNULL(T.InterState,0)=1 THEN 0 ELSE I.VAT/2 END) AS SGST, (CASE WHEN ISNULL(T.InterState,0)=1 THEN I.VAT ELSE " & _
              "0 END) AS IGST, I.Cess AS Cess, I.Amount AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON " & _
              "T.BillNumber=I.BillNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE " & _
              "@Search OR T.TIN LIKE @Search OR I.HSN LIKE @Search OR I.Category LIKE @Search) ORDER BY T.BillTime, " & _
              "T.BillNumber"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crSalesComplete
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Positions 6, 7 and 13 of Cols are Qty, Taxable Value and Amount, and positions 9 to 11
        ' feed totvat.
        rpt.SetParameterValue("TotQty", T(6))
        rpt.SetParameterValue("TotRate", T(7))
        rpt.SetParameterValue("DiscAmount", "")
        rpt.SetParameterValue("totvat", FormatNumber(Val(T(9)) + Val(T(10)) + Val(T(11)), 2))
        rpt.SetParameterValue("total", T(13))
    End Sub
End Class
