Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' VAT Register: for each tax rate, the sales value and output tax (invoices less credit notes)
''' and the purchase value and input tax (purchases less debit notes) of the period; the tax
''' payable is output less input.
''' </summary>
Public Class VATRegister
    Protected Overrides Sub Setup()
        ' Headings follow the SELECT order, giving one row per tax rate.
        Cols = {"VATPercent|Tax Rate %", "SV|Sales Value#", "ST|Output Tax#", "PV|Purchase Value#", "PT|Input Tax#"}
        ' Four document sources are stacked with UNION ALL, each filling only its own side and
        ' zeros on the other, and returns are negated so the grouped SUM nets them. For example,
        ' at 5 percent, invoices of 1000 with tax 50 and returns of 200 with tax 10 give SV 800
        ' and ST 40. Line value is rate times quantity less discount, and only documents with
        ' Present=1 inside the half-open date range count.
        Sql = "SELECT VATPercent, SUM(SV) AS SV, SUM(ST) AS ST, SUM(PV) AS PV, SUM(PT) AS PT FROM(SELECT I.VATPercent AS " & _
              "VATPercent, (I.Rate*I.Qty)-I.Discount AS SV, I.VAT AS ST, 0 AS PV, 0 AS PT FROM TAXINVOICEITEMS I INNER JOIN " & _
              "TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 " & _
              "UNION ALL SELECT I.VATPercent AS VATPercent, -((I.Rate*I.Qty)-I.Discount) AS SV, -I.VAT AS ST, 0 AS PV, 0 AS PT " & _
              "FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 UNION ALL SELECT I.VATPercent AS VATPercent, 0 AS " & _
              "SV, 0 AS ST, (I.Rate*I.Qty)-I.Discount AS PV, I.VAT AS PT FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON " & _
              "T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1 UNION ALL " & _
              "SELECT I.VATPercent AS VATPercent, 0 AS SV, 0 AS ST, -((I.Rate*I.Qty)-I.Discount) AS PV, -I.VAT AS PT FROM " & _
              "RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE " & _
              "T.BillTime>=@FromDate AND T.BillTime<@ToDate AND T.Present=1)X GROUP BY VATPercent ORDER BY VATPercent"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crVATRegister
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        ' The period label shows fromDate and toDate as day, full month name and year.
        rpt.SetParameterValue("Period", "Period : " & fromDate.ToString("dd MMMM yyyy") & " - " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("TOTOUT", T(1))
        rpt.SetParameterValue("VATOUT", T(2))
        rpt.SetParameterValue("TOTIN", T(3))
        rpt.SetParameterValue("VATIN", T(4))
        ' VatPayable is output tax less input tax, taken from the same values sent as VATOUT and
        ' VATIN, so 40 - 25 gives 15.00.
        rpt.SetParameterValue("VatPayable", FormatNumber(Val(T(2)) - Val(T(4)), 2))
    End Sub
End Class
