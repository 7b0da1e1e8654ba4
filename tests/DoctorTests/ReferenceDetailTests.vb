Imports PELDEVO_DOCTOR

' Edit > References Detail: the referring doctors' list.
Public Class ReferenceDetailTests
    Public Sub New()
        TestDb.Fresh(GetType(ReferenceDetail), "DOCTORSTORAGE")
        ServerName = "LocalHost"
    End Sub

    <Fact>
    Public Sub AddsAReferenceAndRefusesTheSameNameTwice()
        Dim screen As New ReferenceDetail
        screen.Show()
        screen.txtname.Text = "Dr. Rao"
        screen.txtspcl.Text = "Cardiology"
        screen.txtph.Text = "9845012345"
        screen.txtadd.Text = "MG Road"
        Dialogs.Press(screen.cmdadd)
        Assert.Equal("Cardiology", TestDb.Scalar("DOCTORSTORAGE", "SELECT Specialist FROM REFERENCE WHERE Name = 'Dr. Rao'"))

        screen.txtname.Text = "dr. rao"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdadd))
        Assert.Equal({"Existing Reference Detail|This reference detail is existing."}, shown)
        Assert.Equal(1L, CLng(TestDb.Scalar("DOCTORSTORAGE", "SELECT COUNT(*) FROM REFERENCE")))
        screen.Close()
    End Sub
End Class
