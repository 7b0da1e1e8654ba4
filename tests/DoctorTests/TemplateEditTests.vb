Imports PELDEVO_DOCTOR

' Edit > Templates (Ctrl+F5): the pick lists of the Checkup screen, here the chief complaints.
Public Class TemplateEditTests
    Inherits ClinicTest

    <Fact>
    Public Sub AddsAComplaintRefusesItTwiceAndDeletesIt()
        Dim screen = Clinic.Open(New TemplateEdit)
        screen.TabControl1.SelectTab(screen.TabPage6)
        screen.txtComplaint.Text = "Fever"
        screen.cmdComplaint.PerformClick()
        Assert.Equal("Fever", TestDb.Scalar(Clinic.Db, "SELECT Complaint FROM EDITCOMPLAINT"))

        screen.txtComplaint.Text = "fever"
        Assert.Equal({"Existing Chief Complaint|Chief Complaint already exists."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdComplaint.PerformClick()))

        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgComplaint, 0, 0))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM EDITCOMPLAINT"))
        Assert.Equal(0, screen.dgComplaint.Rows.Count)
    End Sub
End Class
