Imports PELDEVO_DOCTOR

' Reports menu (issue 18): each screen shows today's figures of a checkup saved through the Checkup screen
' (fee 300, Crocin 10 for 25), an expense and a medicine purchase, and prints them.
Public Class ReportsTests
    Public Sub New()
        Clinic.Start()
        Clinic.SavedCheckup().Close()
        Dim d = Today.ToString("yyyy-MM-dd") & " 00:00:00"
        TestDb.Execute(Clinic.Db, "INSERT INTO EXPENSE(ExpNumber,BillTime,Name,RefNumber,VAT,Total,Present,AmountPaid,BankPaid) VALUES('E1','" & d & "','Power Co','R-7',18,118,1,100,18)")
        TestDb.Execute(Clinic.Db, "INSERT INTO PURCHASE VALUES('P1','" & d & "','B-9','Medi Dist','-','-','-',0,5,12,0,107)")
    End Sub

    <Theory>
    <InlineData("IncomeDaily", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeMonthly", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeYearly", "Fees (Rs) : 300.00", "Asha Rao")>
    <InlineData("IncomeComplete", "Amount (Rs) : 300.00", "Consultation")>
    <InlineData("SalesDaily", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("SalesMonthly", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("SalesYearly", "Amount (Rs) : 25.00", "Crocin")>
    <InlineData("expacc", "Tax (Rs) : 18.00   Total (Rs) : 118.00   Paid (Rs) : 118.00", "Power Co")>
    <InlineData("PurchaseAcc", "Discount (Rs) : 5.00   Tax (Rs) : 12.00   Total (Rs) : 107.00", "Medi Dist")>
    <InlineData("Form3C", "Fees Received (Rs) : 300.00", "Consultation")>
    <InlineData("CheckupReport", "", "Asha Rao")>
    Public Sub ShowsAndPrintsTodaysFigures(screenName As String, totals As String, entry As String)
        Dim screen = Clinic.Open(CType(Activator.CreateInstance(GetType(DoctorReport).Assembly.GetType("PELDEVO_DOCTOR." & screenName)), DoctorReport))
        Assert.Equal(1, screen.dgacc.Rows.Count)
        Assert.Equal(totals, screen.lblTotal.Text)
        screen.chkPPreview.Checked = False
        Dim printed = Clinic.Printed(Sub() screen.cmdprint.PerformClick())
        Assert.Contains(entry, printed)
        Assert.Contains("total = " & totals, printed)
    End Sub

    <Fact>
    Public Sub ViewOpensTheCheckupOfARowOnItsTab()
        Dim screen = Clinic.Open(New CheckupReport)
        screen.cmbIn.SelectedItem = "Prescription"
        Assert.Equal("Crocin", screen.dgacc.Rows(0).Cells(screen.dgacc.Columns.Count - 1).Value)
        Clinic.ClickCell(screen.dgacc, 0, 0)
        Dim chk = Application.OpenForms.OfType(Of Checkup).Last()
        Assert.Same(chk.TabPresc, chk.tbCheckup.SelectedTab)
        Assert.Equal("Crocin", chk.dgPrescribe.Rows(0).Cells(1).Value)
    End Sub
End Class
