Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Income Report - Complete View: every fee item (INVOICEITEMS) of the checkup invoices in a date range,
''' with the total. View opens the checkup on its Fees tab.
''' </summary>
Public Class IncomeComplete
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "INCOME REPORT - COMPLETE VIEW"
        Cols = {"CTime|Date", "ChkNo|Checkup No.", "PID|Patient ID", "Name|Patient Name", "Particulars|Particulars", "Amount|Amount#"}
        Sql = "SELECT I.CTime AS CTime, I.CheckupNumber AS ChkNo, C.PatientID AS PID, I.Name AS Name, T.Particulars AS " & _
              "Particulars, T.Amount AS Amount FROM INVOICEITEMS T INNER JOIN INVOICE I ON I.CheckupNumber=T.CheckupNumber " & _
              "INNER JOIN CHECKUP C ON C.CheckupNumber=I.CheckupNumber WHERE I.CTime>=@FromDate AND I.CTime<@ToDate AND " & _
              "(I.Name LIKE @Search OR C.PatientID LIKE @Search OR T.Particulars LIKE @Search) ORDER BY I.CTime, I.CheckupNumber"
        KeyCol = "ChkNo"
        PatCol = "PID"
        ChkForm = "Income"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crIncomeComplete
    End Function
End Class
