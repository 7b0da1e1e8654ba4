Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Credit Note (sales return) Report - Overall View: one row a credit note (RETURNSALES) with its
''' totals and what was paid back.
''' </summary>
Public Class ReturnSalesAcc
    Protected Overrides Sub Setup()
        ' Each entry pairs an AS name from Sql, before the bar, with its column heading after it,
        ' so an alias renamed in Sql must be renamed here too.
        Cols = {"BillTime|Date", "BillNo|Credit Note No.", "Name|Customer", "Discount|Discount#", "VAT|Tax#", "Total|Total#", "AmountPaid|Cash#", "BankPaid|Bank#", "Credit|Debit#"}
        ' BillNo joins Prefix to the last eight characters of ReturnSalesNumber. Credit is the
        ' part of Total not paid back: Total 500, AmountPaid 200 and BankPaid 100 give 200.
        ' FromDate is included and ToDate is excluded.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.ReturnSalesNumber,8) AS BillNo, T.Name AS Name, T.Discount AS " & _
              "Discount, T.VAT AS VAT, T.Total AS Total, T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, " & _
              "T.Total-T.AmountPaid-T.BankPaid AS Credit FROM RETURNSALES T WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate " & _
              "AND T.Present=1 AND (T.Name LIKE @Search OR T.ReturnSalesNumber LIKE @Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrReturnsAcc
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Each index is a position in Cols: 3 is Discount and 8 is Credit.
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        rpt.SetParameterValue("CashTotal", T(6))
        rpt.SetParameterValue("BankTotal", T(7))
        rpt.SetParameterValue("CreditTotal", T(8))
        rpt.SetParameterValue("DistCust", "Customer")
        rpt.SetParameterValue("Crebit", "Debit")
    End Sub
End Class
