Imports PELDEVO_PROFIT

' Registration screen, "Continue Free": the demo counts each start, refuses at 50 and offers no company menus.
Public Class TrialTests
    Public Sub New()
        ' DemoCount is 0 in the pristine copy, so a single start makes it 1.
        TestDb.Fresh(GetType(reg), "PROFITSTORAGE")
        ServerName = "LocalHost"
    End Sub

    <Fact>
    Public Sub ContinueFreeCountsTheStartAndOpensTheLogin()
        Dim screen As New reg
        screen.Show()
        Dialogs.Press(screen.cmdFree)
        Assert.Equal(1L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT DemoCount FROM DEMO")))
        ' Continue Free sets DBName to the trial database, and reg disposes itself.
        Assert.Equal("PROFITSTORAGE", DBName)
        Assert.True(screen.IsDisposed)
        Dim login = Application.OpenForms.OfType(Of front)().Single()
        ' The login offers the Default company.
        Assert.Equal("Default", login.cmbComp.Text)
        ' The trial creates, imports and exports no company.
        login.cmbuser.Text = "Admin"
        login.txtpss.Text = "admin"
        Dialogs.Press(login.cmdin)
        Dim window = Application.OpenForms.OfType(Of MDIMain)().Single()
        ' Or joins the three menus, so any one that is enabled fails the test.
        Assert.False(window.CreateCompanyMenu.Enabled Or window.ImportCompanyMenu.Enabled Or window.ExportCompanyMenu.Enabled)
        SignOut = 1
        window.Close()
    End Sub

    <Fact>
    Public Sub TheFiftiethStartIsRefused()
        ' At a count of 50 the next start is refused.
        TestDb.Execute("PROFITSTORAGE", "UPDATE DEMO SET DemoCount=50")
        Dim screen As New reg
        screen.Show()
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdFree))
        Assert.Equal({"Demo Version Expired|Demo version of PELDEVO PROFIT is expired." & vbNewLine & "Please register with the full version."}, shown)
        ' The refused start is not counted: DemoCount stays at 50, and no login opens.
        Assert.Equal(50L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT DemoCount FROM DEMO")))
        Assert.False(Application.OpenForms.OfType(Of front)().Any())
        screen.Close()
    End Sub
End Class
