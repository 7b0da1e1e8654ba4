''' <summary>
''' Income Report - Yearly View: the Daily View's checkup invoices for one year.
''' </summary>
Public Class IncomeYearly
    Inherits IncomeDaily

    Protected Overrides Sub Setup()
        MyBase.Setup()
        lblhead.Text = "INCOME REPORT - YEARLY VIEW"
        Period = "Y"
    End Sub
End Class
