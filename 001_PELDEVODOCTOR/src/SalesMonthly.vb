''' <summary>
''' Dispensary Report - Monthly View: the Daily View's medicines dispensed for one month.
''' </summary>
Public Class SalesMonthly
    Inherits SalesDaily

    Protected Overrides Sub Setup()
        MyBase.Setup()
        lblhead.Text = "DISPENSARY REPORT - MONTHLY VIEW"
        Period = "M"
    End Sub
End Class
