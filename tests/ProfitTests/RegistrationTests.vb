Imports PELDEVO_PROFIT

' Registration with a CD key: the key is looked up at the vendor's server, which nothing on this machine answers.
Public Class RegistrationTests
    Public Sub New()
        ' A fresh database is made for the reg screen, with no MASTER row.
        TestDb.Fresh(GetType(reg), "PROFITSTORAGE")
    End Sub

    <Fact>
    Public Sub ACdKeyIsNotRegisteredWithoutTheVendor()
        Dim screen As New reg
        screen.Show()
        ' Every field is filled in validly, so the key lookup itself is what fails.
        screen.txtCD.Text = "PA12345678"
        screen.txtName.Text = "Ravi Kumar"
        screen.txtEmail.Text = "ravi@example.com"
        screen.txtMobile.Text = "9845012345"
        screen.txtContact.Text = "0802345678"
        screen.txtAddress.Text = "MG Road"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdreg))
        Assert.Single(shown)
        ' Only the title is checked, since the message text depends on how the lookup failed.
        Assert.StartsWith("Registration Failed|", shown(0))
        ' A failed registration writes nothing to MASTER and does not open front.
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM MASTER")))
        Assert.False(Application.OpenForms.OfType(Of front)().Any())
        screen.Close()
    End Sub

    <Fact>
    Public Sub AShortMobileNumberIsRefusedFirst()
        Dim screen As New reg
        screen.Show()
        screen.txtCD.Text = "PA12345678"
        ' A five-digit mobile is refused before the key is looked up, so only the validation
        ' dialog appears.
        screen.txtMobile.Text = "98450"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdreg))
        Assert.Equal({"Validation|Incorrect ContactNumber."}, shown)
        screen.Close()
    End Sub
End Class
