' Starts the form's timer once the background updater finishes, and separately shows a new
' crEmptyLoad report in the PrintBill form's viewer.
Imports System.ComponentModel

Partial Public Class splash
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundUpdater_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackgroundUpdater.RunWorkerCompleted
        ' This runs whether the worker succeeded, failed or was cancelled.
        Timer.Start()
    End Sub
    Private Sub printer()
        Dim report As CrystalDecisions.CrystalReports.Engine.ReportDocument = New crEmptyLoad
        My.Forms.PrintBill.crvbill.ReportSource = report
    End Sub
End Class
