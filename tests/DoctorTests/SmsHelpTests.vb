Imports PELDEVO_DOCTOR

' The SMS menus (behind the SMS package) and the Help menu's screens.
Public Class SmsHelpTests
    Implements IDisposable
    ''' <summary>
    ''' These are the program's default form instances, so the test reaches the same forms that the
    ''' menus open.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms

    ''' <summary>
    ''' Each test runs signed in as Admin on a fresh database, with the main window shown so its
    ''' menu items can be clicked.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(regSMS), "DOCTORSTORAGE")
        ServerName = "LocalHost"
        DBName = "DOCTORSTORAGE"
        UserName = "Admin"
        Forms.MDIMain.Show()
    End Sub

    ''' <summary>
    ''' Signing off after each test keeps the session from carrying over into the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Session.SignOff()
    End Sub

    <Fact>
    Public Sub SmsMenusOpenThePackageRegistrationUntilThePackageIsActivated()
        ' With no row in MASTER, the SMS menu refuses, because the software must be registered
        ' before a package can be activated.
        Dim refused = Dialogs.Answer(DialogResult.OK, Sub() Forms.MDIMain.BulkSMSMenu.PerformClick())
        Assert.Equal({"Package activation|Packages cannot be activated unless the software is registered."}, refused)

        ' Once MASTER has a row, the SMS menus open the package registration form, and the SMS
        ' screen stays closed.
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO MASTER VALUES('2026-01-05 00:00:00', 'ABCD1234', 'FGHJ', 0)")
        Forms.MDIMain.MySMSMenu.PerformClick()
        Dim package = Forms.regSMS
        Assert.True(package.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of SMSMySMS))
        package.txtPD.Text = "PK123"
        ' Registering the package needs an internet connection; here it fails with a message and
        ' SMSMASTER gets no key.
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(package.cmdreg))
        Assert.Equal({"Internet Connection Needed|Internet connection is needed to register the package. Please connect your computer to the internet."}, shown)
        Assert.Null(TestDb.Scalar("DOCTORSTORAGE", "SELECT PCDKey FROM SMSMASTER"))

        ' A package activation that matches sets AllowSMS = 1 (regSMS); My SMS then opens the SMS screen.
        AllowSMS = 1
        Forms.MDIMain.MySMSMenu.PerformClick()
        Assert.True(Forms.SMSMySMS.Visible)
    End Sub

    <Fact>
    Public Sub HelpScreensOpenAndHelpMeWantsARegisteredCopy()
        Forms.MDIMain.ShortcutKeysToolStripMenuItem.PerformClick()
        Assert.True(Forms.HelpShortcut.Visible)
        ' The about form shows the program version.
        Forms.MDIMain.ToolStripMenuItem2.PerformClick()
        Assert.Contains("Version : 18.12", Forms.about.lbl0.Text)

        Forms.MDIMain.HelpMeMenu.PerformClick()
        Dim help = Forms.HelpMe
        Assert.Contains("PeldeVo Doctor.", help.lbl2.Text)
        ' The HelpMe send runs on a background worker. The loop pumps messages until the button is
        ' enabled again and the worker is idle, for at most 10 seconds, so any message it shows is
        ' caught inside Answer.
        Dim shown = Dialogs.Answer(DialogResult.OK,
            Sub()
                Dialogs.Press(help.cmdHelpMe)
                Dim until = Now.AddSeconds(10)
                Do
                    Application.DoEvents()
                Loop Until (help.cmdHelpMe.Enabled AndAlso Not help.BackGroundSender.IsBusy) OrElse Now > until
            End Sub)
        ' An unregistered copy is refused with a single alert.
        Assert.Equal({"Alert|Only registered users can send HelpMe alert."}, shown)
    End Sub
End Class
