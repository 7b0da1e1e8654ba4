Imports PELDEVO_DOCTOR

' Edit > Medicines Detail (Ctrl+F3): the medicine master the Checkup screen prescribes from.
Public Class MedicineDetailTests
    Inherits ClinicTest

    ''' <summary>
    ''' Empty fields are refused, then a medicine is added, its rate edited through Edit, and
    ''' deleted through Delete.
    ''' </summary>
    <Fact>
    Public Sub AddsEditsAndDeletesAMedicine()
        Dim screen = Clinic.Open(New MedicineDetail)
        ' The validation message comes before anything is written.
        Assert.Equal({"Validation|*Don't leave necessory fields blank."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdadd.PerformClick()))
        screen.cmbCat.Text = "Tablet" : screen.cmbGen.Text = "Paracetamol" : screen.txtname.Text = "Crocin"
        screen.cmbMedPrd.Text = "1-0-1" : screen.cmbAfBf.Text = "AF" : screen.txtDur.Text = "5" : screen.txtRate.Text = "2.5"
        screen.cmdadd.PerformClick()
        ' A new medicine starts with stock 0.0; stock comes from elsewhere, not from this form.
        Assert.Equal("Tablet|Paracetamol|Crocin|1-0-1|AF|5|2.5|0.0", TestDb.Scalar(Clinic.Db, "SELECT Category||'|'||Generic||'|'||Name||'|'||Frequency||'|'||AfBf||'|'||Duration||'|'||Rate||'|'||Stock FROM MEDICINE"))
        ' After an add the entry fields are cleared.
        Assert.Equal("", screen.cmbMedPrd.Text)

        ' Column 0 is the Edit cell; cmdadd then saves over that row.
        Dialogs.ClickCell(screen.dgdoc, 0, 0)
        screen.txtRate.Text = "3"
        screen.cmdadd.PerformClick()
        Assert.Equal(3.0, TestDb.Scalar(Clinic.Db, "SELECT Rate FROM MEDICINE"))
        ' Still one row: the edit replaced the medicine rather than adding another.
        Assert.Equal(1, screen.dgdoc.Rows.Count)

        ' Column 1 is the Delete cell; Yes confirms.
        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgdoc, 0, 1))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM MEDICINE"))
    End Sub
End Class
