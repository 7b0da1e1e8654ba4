Imports PELDEVO_DOCTOR

' Edit > Block Appointment (Ctrl+F6): a blocked day refuses the appointments Main books, until the block goes.
Public Class BlockAppTests
    Inherits ClinicTest

    <Fact>
    Public Sub ABlockedDayRefusesAppointmentsUntilTheBlockIsDeleted()
        ' A full-day block for today is added with the reason Conference.
        Dim screen = Clinic.Open(New BlockApp)
        screen.cmdFullDay.PerformClick()
        screen.txtReason.Text = "Conference"
        screen.cmdadd.PerformClick()
        ' Main's default instance is used on today, and AppOverLap is called directly; it returns
        ' 1 when it refuses a booking.
        Dim book = PELDEVO_DOCTOR.My.MyProject.Forms.Main
        book.DtDate.Value = Today
        Dim refused As Integer
        Assert.Equal({"Appointment Denied|Appointment is denied on " & Today.ToString("dd-MMM-yyyy") & "." & vbCrLf & "Reason : Conference."},
                     Dialogs.Answer(DialogResult.OK, Sub() refused = book.AppOverLap()))
        Assert.Equal(1, refused)

        ' Yes to the button in column 0 deletes the block, after which the check shows no box and
        ' returns 0.
        Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.ClickCell(screen.dgexp, 0, 0))
        Assert.Equal(0L, TestDb.Scalar(Clinic.Db, "SELECT COUNT(*) FROM BLOCKAPP"))
        Assert.Empty(Dialogs.Answer(DialogResult.OK, Sub() refused = book.AppOverLap()))
        Assert.Equal(0, refused)
    End Sub
End Class
