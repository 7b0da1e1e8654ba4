Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Form 3C, the daily case register a medical practitioner keeps: for each day of the range, the
''' patient, the service rendered and the fees received (the fee items of the checkup invoices).
''' </summary>
Public Class Form3C
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "FORM 3C - DAILY CASE REGISTER"
        Cols = {"CTime|Date", "Name|Name of Patient", "Sex|Sex", "Address|Address", "Particulars|Service Rendered", "Amount|Fees Received#"}
        Sql = "SELECT I.CTime AS CTime, I.CheckupNumber AS ChkNo, P.PatientID AS PID, P.Name AS Name, P.Sex AS Sex, P.Address AS " & _
              "Address, T.Particulars AS Particulars, T.Amount AS Amount FROM INVOICEITEMS T INNER JOIN INVOICE I ON " & _
              "I.CheckupNumber=T.CheckupNumber INNER JOIN CHECKUP C ON C.CheckupNumber=I.CheckupNumber INNER JOIN PATIENT P ON " & _
              "P.PatientID=C.PatientID WHERE I.CTime>=@FromDate AND I.CTime<@ToDate AND (P.Name LIKE @Search OR " & _
              "T.Particulars LIKE @Search) ORDER BY I.CTime, I.CheckupNumber"
        KeyCol = "ChkNo"
        PatCol = "PID"
        ChkForm = "Income"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crForm3C
    End Function
End Class
