Imports PELDEVO_PROFIT

' Transaction > Service Intake, and Reports > Service-Intake Report (ServiceAcc) that lists it and opens it again.
Public Class ServiceIntakeTests
    ''' <summary>
    ''' FrAcNum is cleared so the Service screen opens on a new intake.
    ''' </summary>
    Public Sub New()
        ReportData.Fresh()
        FrAcNum = ""
    End Sub

    <Fact>
    Public Sub AnIntakeIsSavedListedAndOpenedFromTheReport()
        Dim screen As New Service
        screen.Show()
        screen.txtName.Text = "Ravi"
        screen.txtContact.Text = "9845000001"
        screen.cmbItem.Text = "Printer"
        screen.cmbComplaint.Text = "Paper jam"
        screen.txtAccessory.Text = "Cable"
        ' The accessory goes on the list before saving, and the SERVICEITEMS join below finds it
        ' under the intake's number.
        Dialogs.Press(screen.cmdAddAcc)
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSave))
        Assert.Equal({"Saved|Service intake 26000001 is saved."}, shown)
        ' The message gives 26000001, while SERVICE and SERVICEITEMS are queried by the
        ' ServiceNumber '2026000001'.
        Assert.Equal("Ravi|Printer|Paper jam|Pending|Cable", TestDb.Scalar(Db, "SELECT S.Name||'|'||S.ItemName||'|'||S.Complaint||'|'||S.Status||'|'||I.ItemName FROM SERVICE S JOIN SERVICEITEMS I ON I.ServiceNumber = S.ServiceNumber WHERE S.ServiceNumber = '2026000001'"))
        Shut(screen)

        Dim report = Open(New ServiceAcc, Today, Today)
        ' Cells 3 to 8 of the first row hold the name, contact, number, item, complaint and
        ' status.
        Assert.Equal({"Ravi", "9845000001", "26000001", "Printer", "Paper jam", "Pending"}, Row(report, 0).Skip(3).Take(6).ToArray())
        Assert.Contains("BillType = SERVICE INTAKE REPORT", Printed(report))
        ' The button cell on the report's first row opens the intake. Single then requires exactly
        ' one Service screen to be open.
        ClickButtonCell(report.dgacc, 0, 0)
        Dim opened = Application.OpenForms.OfType(Of Service)().Single()
        Assert.Equal("26000001", opened.lblNum.Text)
        Assert.Equal("Paper jam", opened.cmbComplaint.Text)
        Assert.Equal("Cable", opened.dgItems.Rows(0).Cells(0).Value)
        Shut(opened)
        Shut(report)
    End Sub
End Class
