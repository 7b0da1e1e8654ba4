Imports PELDEVO_DOCTOR

' Reports > Clinic Status: the counts, and View drills into the patients or appointments counted.
Public Class ClinicStatusTests
    Inherits ClinicTest

    ''' <summary>
    ''' One saved visit plus a second patient with no appointment gives known counts; View on two
    ''' rows drills into the patients and appointments counted.
    ''' </summary>
    <Fact>
    Public Sub CountsAndDrillsDown()
        Clinic.SavedCheckup()
        ' A patient with no appointment, so the drill-down from that row lists exactly one
        ' patient.
        TestDb.Execute(Clinic.Db, "INSERT INTO PATIENT VALUES('2026000002','Ravi Kumar','Male','-','-','-','-','','1986-01-01 00:00:00')")
        Dim screen = Clinic.Open(New ClinicStatus)
        ' Column 1 per row: both patients counted on the first row, the rest from the single saved
        ' visit.
        Assert.Equal({"2", "1", "1", "1", "0", "1"}, screen.dgDoc.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value.ToString))

        ' Column 2 is the View cell of row 1.
        Dialogs.ClickCell(screen.dgDoc, 1, 2)
        Dim patients = Application.OpenForms.OfType(Of PatientDetail).Last()
        Assert.Equal("PATIENTS WITH NO APPOINTMENT", patients.lblhead.Text)
        Assert.Equal("Ravi Kumar", patients.dgdoc.Rows.Cast(Of DataGridViewRow).Single().Cells(3).Value)

        Dialogs.ClickCell(screen.dgDoc, 3, 2)
        ' Row 3 opens the appointment list; column 11 carries the appointment's complaint.
        Assert.Equal("Fever", Application.OpenForms.OfType(Of AllAppList).Last().dgdoc.Rows.Cast(Of DataGridViewRow).Single().Cells(11).Value)
    End Sub
End Class
