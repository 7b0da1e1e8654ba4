Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Expense Report: the expenses entered through Expense Entry (EXPENSE) in a date range, with tax, total
''' and what was paid. View opens the expense.
''' </summary>
Public Class expacc
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "EXPENSE REPORT"
        Cols = {"BillTime|Date", "RefNo|Ref. No.", "Name|Name", "VAT|Tax#", "Total|Total#", "Paid|Paid#"}
        Sql = "SELECT E.BillTime AS BillTime, E.ExpNumber AS ExpNo, E.RefNumber AS RefNo, E.Name AS Name, E.VAT AS VAT, " & _
              "E.Total AS Total, E.AmountPaid+E.BankPaid AS Paid FROM EXPENSE E WHERE E.BillTime>=@FromDate AND " & _
              "E.BillTime<@ToDate AND E.Present=1 AND (E.Name LIKE @Search OR E.RefNumber LIKE @Search) ORDER BY E.BillTime"
        KeyCol = "ExpNo"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crExpAcc
    End Function

    ''' <summary>Expense opens a saved expense from FrAcNum (Expense.2.vb).</summary>
    Protected Overrides Sub OpenRow(ByVal key As String, ByVal pid As String)
        FrAcNum = key
        Dim frm As New Expense
        frm.Show()
    End Sub
End Class
