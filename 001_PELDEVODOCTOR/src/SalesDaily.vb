Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Dispensary Report - Daily View: the medicines dispensed (PRESCRIPTION rows of the checkups) on one
''' day, quantity and amount (the Checkup screen keeps a line's amount in Rate), with the total. View opens
''' the checkup on its Prescription tab.
''' </summary>
Public Class SalesDaily
    Inherits DoctorReport

    Protected Overrides Sub Setup()
        lblhead.Text = "DISPENSARY REPORT - DAILY VIEW"
        Period = "D"
        Cols = {"CTime|Date", "ChkNo|Checkup No.", "PID|Patient ID", "Name|Patient Name", "Medicine|Medicine", "Qty|Qty=", "Amount|Amount#"}
        Sql = "SELECT C.CTime AS CTime, C.CheckupNumber AS ChkNo, P.PatientID AS PID, P.Name AS Name, X.Medicine AS Medicine, " & _
              "X.Qty AS Qty, X.Rate AS Amount FROM PRESCRIPTION X INNER JOIN CHECKUP C ON " & _
              "C.CheckupNumber=X.CheckupNumber INNER JOIN PATIENT P ON P.PatientID=C.PatientID WHERE C.CTime>=@FromDate AND " & _
              "C.CTime<@ToDate AND (P.Name LIKE @Search OR P.PatientID LIKE @Search OR X.Medicine LIKE @Search) ORDER BY C.CTime, C.CheckupNumber"
        KeyCol = "ChkNo"
        PatCol = "PID"
        ChkForm = "Sales"
    End Sub

    Protected Overrides Function NewReport() As ReportClass
        Return New crSales
    End Function
End Class
