Imports PELDEVO_DOCTOR

' Reports > Patient Note Report: the patients with a note, printed, and View opens a checkup of the patient.
Public Class PatientNoteReportTests
    Inherits ClinicTest

    <Fact>
    Public Sub ListsPrintsAndOpensThePatientsWithANote()
        Clinic.PatientWithAppointment()
        TestDb.Execute(Clinic.Db, "UPDATE PATIENT SET Note='Diabetic'")
        Dim screen = Clinic.Open(New PatientNoteReport)
        screen.cmdGen.PerformClick()
        Assert.Equal(1, screen.dgacc.Rows.Count)
        screen.chkPPreview.Checked = False
        Assert.Contains("| Asha Rao | General | ", Clinic.Printed(Sub() screen.cmdprint.PerformClick()))

        Assert.Contains("Note|Diabetic", Dialogs.Answer(DialogResult.OK, Sub() Dialogs.ClickCell(screen.dgacc, 0, 0)))
        Assert.Equal("Asha Rao", Application.OpenForms.OfType(Of Checkup).Last().txtname.Text)
    End Sub
End Class
