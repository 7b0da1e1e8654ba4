Imports PELDEVO_DOCTOR

' Reports > Appointments Report: the month's appointments, then only the pending or only the done ones.
Public Class AllAppListTests
    Inherits ClinicTest

    <Fact>
    Public Sub ListsTheAppointmentsAllPendingAndDone()
        Clinic.SavedCheckup()
        TestDb.Execute(Clinic.Db, "INSERT INTO APPOINTMENT VALUES('" & Today.ToString("yyyy-MM-dd") & " 00:00:00','" & Today.ToString("yyyy-MM-dd") & " 11:00:00','" & Clinic.Pid & "','Review','Pending',2,15)")
        PatientStatus = "App"
        Dim screen = Clinic.Open(New AllAppList)
        ' Both appointments are listed: the one the saved checkup left (Fever) and the Review
        ' inserted for today; cell 11 is read as the treatment.
        Assert.Equal({"Fever", "Review"}, screen.dgdoc.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(11).Value))
        ' Pending keeps only the inserted Review row, and Over keeps only the Fever one, so each
        ' button filters the same month's list.
        screen.cmdPending.PerformClick()
        Assert.Equal("Review", screen.dgdoc.Rows.Cast(Of DataGridViewRow).Single().Cells(11).Value)
        screen.cmdOver.PerformClick()
        Assert.Equal("Fever", screen.dgdoc.Rows.Cast(Of DataGridViewRow).Single().Cells(11).Value)
    End Sub
End Class
