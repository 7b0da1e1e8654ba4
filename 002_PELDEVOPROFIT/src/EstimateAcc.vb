Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Estimate / Quotation Report - Overall View: one row an estimate (ESTIMATE) with its discount,
''' tax and total.
''' </summary>
Public Class EstimateAcc
    Protected Overrides Sub Setup()
        ' Each entry is a field name, a pipe, then the column header, and each field name matches
        ' an alias in the SQL below.
        Cols = {"BillTime|Date", "BillNo|Estimate No.", "Name|Name", "Discount|Discount#", "VAT|Tax#", "Total|Total#"}
        ' The shown number is Prefix plus the last eight characters of EstNumber. FromDate is
        ' included, ToDate is excluded, and only rows with Present=1 count.
        Sql = "SELECT T.BillTime AS BillTime, T.Prefix+Right(T.EstNumber,8) AS BillNo, T.Name AS Name, T.Discount AS Discount, " & _
              "T.VAT AS VAT, T.Total AS Total FROM ESTIMATE T WHERE T.BillTime>=@FromDate AND T.BillTime<@ToDate AND " & _
              "T.Present=1 AND (T.Name LIKE @Search OR T.EstNumber LIKE @Search) ORDER BY T.BillTime"
    End Sub

    Protected Overrides Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
        ' Indexes 3, 4 and 5 match Discount, VAT and Total in Cols, so reordering Cols means
        ' changing them here.
        rpt.SetParameterValue("DiscAmount", T(3))
        rpt.SetParameterValue("totvat", T(4))
        rpt.SetParameterValue("total", T(5))
        ' The query has no payment or resale columns, so these parameters get empty strings.
        rpt.SetParameterValue("CashTotal", "")
        rpt.SetParameterValue("BankTotal", "")
        rpt.SetParameterValue("CreditTotal", "")
        rpt.SetParameterValue("Ref", "")
        rpt.SetParameterValue("ResaleTotal", "")
        rpt.SetParameterValue("ResaleReturn", "")
        rpt.SetParameterValue("ReturnResaleTotal", "")
    End Sub
End Class
