''' <summary>
''' Income Report - Monthly View: the Daily View's checkup invoices for one month.
''' </summary>
Public Class IncomeMonthly
    Inherits IncomeDaily

    Protected Overrides Sub Setup()
        MyBase.Setup()
        lblhead.Text = "INCOME REPORT - MONTHLY VIEW"
        Period = "M"
    End Sub
End Class
