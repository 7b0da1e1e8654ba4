''' <summary>
''' Dispensary Report - Yearly View: the Daily View's medicines dispensed for one year.
''' </summary>
Public Class SalesYearly
    Inherits SalesDaily

    Protected Overrides Sub Setup()
        MyBase.Setup()
        lblhead.Text = "DISPENSARY REPORT - YEARLY VIEW"
        Period = "Y"
    End Sub
End Class
