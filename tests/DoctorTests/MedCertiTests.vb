Imports PELDEVO_DOCTOR

' Medical certificates: made from a saved checkup (its Medical Certificate button), printed, listed and
' printed by Reports > Medical Certificates, and deleted.
Public Class MedCertiTests
    Inherits ClinicTest

    ''' <summary>
    ''' A certificate made from a saved visit's diagnosis is printed, listed and printed by the
    ''' report, then deleted.
    ''' </summary>
    <Fact>
    Public Sub CreatesPrintsListsAndDeletesACertificate()
        ' SavedCheckup's diagnosis gives the certificate its treatment choice.
        Clinic.SavedCheckup().cmdMedCerti.PerformClick()
        Dim certificate = Application.OpenForms.OfType(Of MedCerti).Last()
        Assert.Equal("Asha Rao", certificate.txtPatName.Text)
        ' The first treatment is that diagnosis, its name and value joined by spaces.
        certificate.cmbTrt.SelectedIndex = 0
        certificate.cmdGenerate.PerformClick()
        certificate.chkPPreview.Checked = False
        ' Preview off sends the certificate straight to the spool that Printed reads.
        Dim printed = Clinic.Printed(Sub() certificate.cmdPrint.PerformClick())
        Assert.Contains("certify that Ms. Asha Rao whose signature is given above, is suffering from Throat   Infection", printed)
        ' Saving stores the patient, the diagnosis and a suggested rest of 2 days.
        Assert.Equal("Asha Rao|Throat   Infection|2 days", TestDb.Scalar(Clinic.Db, "SELECT PatName||'|'||TrtDisease||'|'||SugRest FROM MEDCERTIFICATE"))

        Dim list = Clinic.Open(New MedCertiReport)
        Assert.Equal(1, list.dgacc.Rows.Count)
        list.chkPPreview.Checked = False
        ' Each printed row gives serial, date, patient, the number's last six digits, diagnosis
        ' and rest.
        Assert.Contains("1 | " & Today.ToString("dd MMM yyyy") & " | Asha Rao | 000001 | Throat   Infection | 2 days", Clinic.Printed(Sub() list.cmdprint.PerformClick()))

        ' Delete on the certificate screen, confirmed Yes, removes the stored certificate.
        Dialogs.Answer(DialogResult.Yes, Sub() certificate.cmdDelete.PerformClick())
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM MEDCERTIFICATE"))
    End Sub
End Class
