Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Debit Note (purchase return) Report - Overall View: one row a debit note (RETURNPURCHASE) with
''' its totals and what was received back.
''' </summary>
Public Class ReturnPurchaseAcc
    Protected Overrides Sub Setup()
        Cols = {"BillTime|Date", "BillNo|Debit Note No.", "Name|Distributor", "Discount|Discount#", "VAT|Tax#", "Total|Total#", "AmountPaid|Cash#", "BankPaid|Bank#", "Credit|Credit#"}
        ' Credit is worked out per row as Total less cash and bank, so a 1,000 note with 600 cash
        ' and 250 bank shows 150. BillTime runs from FromDate inclusive to ToDate exclusive, and
        ' only Present=1 rows count.
        Sql = "SELECT T.BillTime AS BillTime, Right(T.ReturnPurchaseNumber,8) AS BillNo, T.Name AS Name, T.Discount AS " & _
              "Discount, T.VAT AS VAT, T.Total AS Total, T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, " & _
              "T.Total-T.AmountPaid-T.BankPaid AS Credit FROM RETURNPURCHASE T WHERE T.BillTime>=@FromDate AND " & _
              "T.BillTime<@ToDate AND T.Present=1 AND (T.Name LIKE @Search OR T.ReturnPurchaseNumber LIKE @Search) ORDER BY " & _
              "T.BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New CrReturnsAcc
    End Function

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Each index matches that column's position in Cols, counting from 0: 3 is Discount and 8
        ' is Credit. Reordering Cols means moving these numbers too.
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        rpt.SetParameterValue("CashTotal", T(6))
        rpt.SetParameterValue("BankTotal", T(7))
        rpt.SetParameterValue("CreditTotal", T(8))
        ' These two parameters get fixed label text instead of totals.
        rpt.SetParameterValue("DistCust", "Distributor")
        rpt.SetParameterValue("Crebit", "Credit")
    End Sub
End Class
