Imports PELDEVO_DOCTOR

' The start: splash (attach, update check), reg (licence, demo, registration), then front.
Public Class StartTests
    ''' <summary>
    ''' These are the program's default form instances, the same ones the splash and registration
    ''' forms open.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms

    Public Sub New()
        ' The first test leaves the server name for the splash to find; the other tests set it
        ' themselves where they need it.
        TestDb.Fresh(GetType(splash), "DOCTORSTORAGE")
    End Sub

    ''' <summary>
    ''' Polls for up to the given seconds, pumping messages and pausing 20 ms between checks, and
    ''' returns the first open form of type T once it is visible; if time runs out it returns
    ''' Nothing, so callers assert NotNull.
    ''' </summary>
    Private Shared Function Opened(Of T As Form)(Optional seconds As Integer = 30) As T
        Dim until = Now.AddSeconds(seconds)
        While Now < until
            Application.DoEvents()
            Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
            If f IsNot Nothing AndAlso f.Visible Then Return f
            Threading.Thread.Sleep(20)
        End While
        Return Nothing
    End Function

    <Fact>
    Public Sub SplashFindsTheDatabaseCurrentAndContinueFreeCountsTheStart()
        Forms.splash.Show()
        ' The splash closes itself and opens the registration form, having set the server to
        ' LocalHost and the data folder to Data.
        Dim registration = Opened(Of reg)()
        Assert.NotNull(registration)
        Assert.Empty(Application.OpenForms.OfType(Of splash))
        Assert.Equal("LocalHost", ServerName)
        Assert.Equal("Data", DataLocation)

        ' Continue Free opens the front form and records the start, so a fresh database ends with
        ' DemoCount at 1.
        Dialogs.Press(registration.cmdFree)
        Assert.NotNull(Opened(Of front)(5))
        Assert.Equal(1L, CLng(TestDb.Scalar("DOCTORSTORAGE", "SELECT DemoCount FROM DEMO")))
        Forms.front.Close()
    End Sub

    <Fact>
    Public Sub TheHundredthFreeStartIsRefused()
        ' At a demo count of 100 the free start is refused, front stays closed, and the count is
        ' not raised any further.
        ServerName = "LocalHost"
        TestDb.Execute("DOCTORSTORAGE", "UPDATE DEMO SET DemoCount = 100")
        Dim registration As New reg
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(registration.cmdFree))
        Assert.Equal({"Demo Version Expired|Demo version of PELDEVO DOCTOR is expired." & vbNewLine & "Please register with the full version."}, shown)
        Assert.Empty(Application.OpenForms.OfType(Of front))
        Assert.Equal(100L, CLng(TestDb.Scalar("DOCTORSTORAGE", "SELECT DemoCount FROM DEMO")))
    End Sub

    <Fact>
    Public Sub RegistrationWithACDKeyFailsWithoutTheVendor()
        ' Registration with a CD key needs an internet connection; without one a message is shown
        ' and MASTER gets no key.
        Dim registration As New reg
        registration.txtCD.Text = "ABCD1234"
        registration.txtName.Text = "Dr. Rao"
        registration.txtEmail.Text = "rao@clinic.example"
        registration.txtMobile.Text = "9845012345"
        registration.txtContact.Text = "080-2345678"
        registration.txtAddress.Text = "MG Road"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(registration.cmdreg))
        Assert.Equal({"Internet Connection Needed|Internet connection is needed to register the product. Please connect your computer to the internet."}, shown)
        Assert.Null(TestDb.Scalar("DOCTORSTORAGE", "SELECT CDKey FROM MASTER"))
    End Sub
End Class
