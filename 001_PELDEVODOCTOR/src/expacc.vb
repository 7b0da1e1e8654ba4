Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Expense Report: the expenses entered through Expense Entry (EXPENSE) in a date range, with tax, total
''' and what was paid.
''' </summary>
Public Class expacc
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "EXPENSE REPORT"
        Cols = {"BillTime|Date", "RefNo|Ref. No.", "Name|Name", "VAT|Tax#", "Total|Total#", "Paid|Paid#"}
        Sql = "SELECT E.BillTime AS BillTime, E.RefNumber AS RefNo, E.Name AS Name, E.VAT AS VAT, E.Total AS Total, " & _
              "E.AmountPaid+E.BankPaid AS Paid FROM EXPENSE E WHERE E.BillTime>=@FromDate AND E.BillTime<@ToDate AND " & _
              "E.Present=1 AND (E.Name LIKE @Search OR E.RefNumber LIKE @Search) ORDER BY E.BillTime"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crExpAcc
    End Function
End Class
