Imports PELDEVO_DOCTOR

' Edit > Fees Structure (Ctrl+F4): the fee names and rates the Checkup screen's Fees tab offers.
Public Class FeesDetailTests
    Inherits ClinicTest

    <Fact>
    Public Sub AddsEditsAndDeletesAFee()
        Dim screen = Clinic.Open(New FeesDetail)
        Assert.Equal({"Validation|*Don't leave necessory fields blank."}, Dialogs.Answer(DialogResult.OK, Sub() screen.cmdadd.PerformClick()))
        screen.cmbCat.Text = "Consultation" : screen.txtRate.Text = "300"
        screen.cmdadd.PerformClick()
        Assert.Equal("Consultation|300.0", TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Rate FROM FEES"))

        Dialogs.ClickCell(screen.dgdoc, 0, 0)
        screen.txtRate.Text = "350"
        screen.cmdadd.PerformClick()
        Assert.Equal("Consultation|350.0", TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Rate FROM FEES"))

        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgdoc, 0, 1))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM FEES"))
    End Sub
End Class
