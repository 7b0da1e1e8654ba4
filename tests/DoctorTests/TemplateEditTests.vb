Imports PELDEVO_DOCTOR

' Edit > Templates (Ctrl+F5): the pick lists of the Checkup screen, here the chief complaints.
Public Class TemplateEditTests
    Inherits ClinicTest

    <Fact>
    Public Sub AddsAComplaintRefusesItTwiceAndDeletesIt()
        ' TabPage6 holds the chief complaints list.
        Dim screen = Clinic.Open(New TemplateEdit)
        screen.TabControl1.SelectTab(screen.TabPage6)
        screen.txtComplaint.Text = "Fever"
        screen.cmdComplaint.PerformClick()
        Assert.Equal("Fever", TestDb.Scalar(Clinic.Db, "SELECT Complaint FROM EDITCOMPLAINT"))

        ' Complaints are matched without regard to case, so the lowercase repeat is refused with
        ' one message.
        screen.txtComplaint.Text = "fever"
        Assert.Equal({"Existing Chief Complaint|Chief Complaint already exists."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdComplaint.PerformClick()))

        ' Clicking the first cell of a row asks for confirmation; answering Yes removes the
        ' complaint from both the table and the grid.
        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgComplaint, 0, 0))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM EDITCOMPLAINT"))
        Assert.Equal(0, screen.dgComplaint.Rows.Count)
    End Sub

    <Fact>
    Public Sub AnUnlimitedTreatmentDeletedAndAddedAgainStaysUnlimited()
        Dim screen = Clinic.Open(New TemplateEdit)
        ' TabPage1 holds the treatments with an appointment limit; a treatment added without
        ' touching the limit box shows Unlimited.
        screen.TabControl1.SelectTab(screen.TabPage1)
        screen.txtTrtApp.Text = "Scaling"
        Dialogs.Press(screen.cmdTrtApp)
        Assert.Equal("Unlimited", screen.dgTrtApp.Rows(0).Cells(2).Value)

        ' Delete puts the treatment and its limit back in the boxes, to be added again.
        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgTrtApp, 0, 0))
        Assert.Equal("Unlimited", screen.txtTrtAppLimit.Text)
        Dialogs.Press(screen.cmdTrtApp)
        ' Unlimited is stored as -1. Limit is quoted in the SQL because it is an SQL keyword.
        Assert.Equal(-1L, CLng(TestDb.Scalar(Clinic.Db, "SELECT ""Limit"" FROM EDITAPPTRT WHERE Treatment = 'Scaling'")))
        Assert.Equal("Unlimited", screen.dgTrtApp.Rows(0).Cells(2).Value)
    End Sub
End Class
