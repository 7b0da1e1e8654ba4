Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Income Report - Daily View: the checkup invoices (INVOICE, the fees the Checkup screen saves) of one
''' day with their total. View opens the checkup on its Fees tab.
''' </summary>
Public Class IncomeDaily
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "INCOME REPORT - DAILY VIEW"
        Period = "D"
        Cols = {"CTime|Date", "ChkNo|Checkup No.", "PID|Patient ID", "Name|Patient Name", "RefBy|Referred By", "Total|Fees#"}
        Sql = "SELECT I.CTime AS CTime, I.CheckupNumber AS ChkNo, C.PatientID AS PID, I.Name AS Name, I.RefBy AS RefBy, " & _
              "I.Total AS Total FROM INVOICE I INNER JOIN CHECKUP C ON C.CheckupNumber=I.CheckupNumber WHERE " & _
              "I.CTime>=@FromDate AND I.CTime<@ToDate AND (I.Name LIKE @Search OR C.PatientID LIKE @Search OR I.RefBy " & _
              "LIKE @Search) ORDER BY I.CTime"
        KeyCol = "ChkNo"
        PatCol = "PID"
        ChkForm = "Income"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crIncome
    End Function
End Class
