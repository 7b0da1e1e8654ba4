Imports System.IO
Imports PELDEVO_DOCTOR

' Edit > Patients Detail (Ctrl+F1): the patients' list, opened as the menu opens it (PatientStatus "Patient").
Public Class PatientDetailTests
    Inherits ClinicTest

    Private ReadOnly Screen As PatientDetail

    Public Sub New()
        ' As the menu opens it: PatientStatus "Patient", the open list closed, a fresh one shown.
        PatientStatus = "Patient"
        PELDEVO_DOCTOR.My.MyProject.Forms.PatientDetail.Close()
        Screen = Clinic.Open(PELDEVO_DOCTOR.My.MyProject.Forms.PatientDetail)
    End Sub

    <Fact>
    Public Sub AddsAPatientWithABrowsedPhotoEditsAndDeletesIt()
        Assert.Equal({"Validation|*Don't leave Name field blank."}, Dialogs.Answer(DialogResult.OK, Sub() Screen.cmdadd.PerformClick()))
        Screen.txtname.Text = "Ravi Kumar"
        Screen.txtage.Text = "40"
        Screen.cmbsex.Text = "Male"
        Dim photo = Path.Combine(DataLocation, "ravi.jpg")
        Using bmp As New Drawing.Bitmap(40, 30)
            bmp.Save(photo, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' The photo: the picture opens the camera window, where Browse picks a file (no camera here).
        Dim browse As New Timer With {.Interval = 50, .Enabled = True}
        AddHandler browse.Tick, Sub()
                                    Dim camera = Application.OpenForms.OfType(Of CamCopyPatient).FirstOrDefault()
                                    If camera IsNot Nothing Then browse.Stop() : camera.cmdBrowe.PerformClick()
                                End Sub
        Clinic.PickFile(photo, Sub() Dialogs.Press(Screen.picPat))
        Screen.cmdadd.PerformClick()
        Assert.Equal("Ravi Kumar|Male|" & Today.AddYears(-40).ToString("yyyy-MM-dd"), TestDb.Scalar(Clinic.Db, "SELECT Name||'|'||Sex||'|'||substr(DOB,1,10) FROM PATIENT WHERE PatientID='" & Clinic.Pid & "'"))
        Assert.True(File.Exists(Path.Combine(DataLocation, "Images", Clinic.Pid & ".jpg")))

        ' Edit shows the saved photo (110 x 110), found under DataLocation as shipped: a folder relative to the working one.
        Dim home = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(DataLocation)
        DataLocation = Path.GetFileName(DataLocation)
        Dialogs.ClickCell(Screen.dgdoc, 0, 0)
        Environment.CurrentDirectory = home
        Assert.Equal(New Drawing.Size(110, 110), Screen.picPat.Image.Size)
        Assert.Equal("Save Edit", Screen.cmdadd.Text)
        Screen.txtph.Text = "9845011111"
        Screen.cmdadd.PerformClick()
        Assert.Equal("9845011111", TestDb.Scalar(Clinic.Db, "SELECT ContactNumber FROM PATIENT"))

        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(Screen.dgdoc, 0, 1))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM PATIENT"))
        Assert.Equal(0, Screen.dgdoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub OpensTheCheckupOfAPatientAndHandsThePatientToTheAppointmentBook()
        Clinic.PatientWithAppointment()
        Screen.cmdRefresh.PerformClick()
        Dialogs.ClickCell(Screen.dgdoc, 0, 12)
        Dim chk = Application.OpenForms.OfType(Of Checkup).Last()
        Assert.Equal("Asha Rao", chk.txtname.Text)
        Dialogs.ClickCell(Screen.dgdoc, 0, 11)
        Assert.Equal(Clinic.Pid, PELDEVO_DOCTOR.My.MyProject.Forms.Main.lblPID.Text)
        Assert.True(Screen.IsDisposed)
    End Sub
End Class
