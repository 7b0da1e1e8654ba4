Imports PELDEVO_PROFIT

' The program's start: the splash attaches PROFITSTORAGE, finds it at the current version and hands over to reg.
Public Class StartTests
    Public Sub New()
        TestDb.Fresh(GetType(splash), "PROFITSTORAGE")
        ' The program's application framework (AuthenticationMode.Windows) runs it as the Windows user.
        Threading.Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
    End Sub

    <Fact>
    Public Sub SplashFindsTheDatabaseCurrentAndOpensRegistration()
        Dim screen As New splash
        screen.Show()
        Dim until = Now.AddSeconds(20)
        While Not Application.OpenForms.OfType(Of reg)().Any() And Now < until
            Application.DoEvents()
        End While
        Assert.Equal("Version : 18.31", screen.lblVersion.Text)
        Assert.True(Application.OpenForms.OfType(Of reg)().Any())
        Application.OpenForms.OfType(Of reg)().First().Close()
    End Sub
End Class
