Imports System.IO
Imports PELDEVO_PROFIT

' Help, Activate package, About and Update in the main window's menu.
Public Class HelpTests
    ''' <summary>
    ''' The main window every test here uses. It is taken from the project's default form instance
    ''' and shown in the constructor.
    ''' </summary>
    Private ReadOnly Window As MDIMain

    Public Sub New()
        ' Each test gets a fresh PROFITSTORAGE database, and the globals ServerName, DBName and
        ' UserName are set before the window is shown.
        TestDb.Fresh(GetType(MDIMain), "PROFITSTORAGE")
        ServerName = "LocalHost"
        DBName = "PROFITSTORAGE"
        UserName = "Admin"
        Window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        Window.Show()
    End Sub

    Private Sub CloseWindow()
        ' SignOut is set to 1 before the close. HomeTests' switch-user path leaves it at 0 and
        ' ends at the login screen instead.
        SignOut = 1
        Window.Close()
    End Sub

    Private Sub Register()
        ' This registers the software. The second value, PA12345678, is what About later shows as
        ' the CD KEY.
        TestDb.Execute("PROFITSTORAGE", "INSERT INTO MASTER VALUES('2026-01-01 00:00:00','PA12345678','SSSSSSSSSSSS',0)")
    End Sub

    <Fact>
    Public Sub ShortcutKeysListsEachKeyOnce()
        Window.ShortcutKeysToolStripMenuItem.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of HelpShortcut)().Single()
        ' Each key must appear exactly once, in this order.
        Assert.Equal({"Ctrl + Enter", "Ctrl + S [Transactions]", "Ctrl + P [Transactions & Reports]", "Ctrl + N [Transactions]", "Ctrl + D [Transactions]", "Ctrl + E [Transactions]"},
                     screen.dgDoc.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
        CloseWindow()
    End Sub

    <Fact>
    Public Sub HelpMeIsForRegisteredUsersOnly()
        Window.HelpMeToolStripMenuItem.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of HelpMe)().Single()
        ' The cross-thread check on, as .NET has it: the worker leaves the screen to the screen's own thread.
        Control.CheckForIllegalCrossThreadCalls = True
        ' The press starts BackGroundSender. The loop pumps messages until the worker finishes, so
        ' its completion and the alert it raises run on this thread before Answer hands back the
        ' shown messages.
        Dim shown = Dialogs.Answer(DialogResult.OK,
            Sub()
                Dialogs.Press(screen.cmdHelpMe)
                While screen.BackGroundSender.IsBusy
                    Application.DoEvents()
                End While
            End Sub)
        Assert.True(Control.CheckForIllegalCrossThreadCalls)
        ' The check is turned off again once it has been verified, so the rest of the run goes
        ' without it.
        Control.CheckForIllegalCrossThreadCalls = False
        Assert.Equal({"Alert|Only registered users can send HelpMe alert."}, shown)
        CloseWindow()
    End Sub

    <Fact>
    Public Sub APackageIsNotActivatedWithoutRegistrationOrTheVendor()
        ' While unregistered, the SMS package is refused at once and AllowSMS stays false.
        Assert.Equal({"Package activation|Packages cannot be activated unless the software is registered."},
                     Dialogs.Answer(DialogResult.OK, Sub() Window.ActSMSPackage.PerformClick()))
        Assert.False(AllowSMS)
        ' The screen closes itself in its Load (Mono disposes it but keeps it in OpenForms).
        Assert.True(Application.OpenForms.OfType(Of regAddon)().All(Function(f) f.IsDisposed))

        Register()
        Window.ActMembershipPackage.PerformClick()
        ' After Register the membership screen stays open. The disposed screen from the first
        ' attempt is skipped here.
        Dim screen = Application.OpenForms.OfType(Of regAddon)().Single(Function(f) Not f.IsDisposed)
        Assert.Equal("MEMBERSHIP PACKAGE REGISTRATION", screen.lblhead.Text)
        screen.txtPD.Text = "MK12345678"
        ' With a code entered, cmdreg ends at the internet message. The checks below then find
        ' AllowCard false and no MEMBERSHIPMASTER row.
        Assert.Equal({"Internet Connection Needed|Internet connection is needed to register the package. Please connect your computer to the internet."},
                     Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdreg)))
        Assert.False(AllowCard)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM MEMBERSHIPMASTER")))
        screen.Close()
        CloseWindow()
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheAdminTheCdKey()
        Register()
        Window.ToolStripMenuItem1.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of about)().Single()
        Assert.Equal("Product : PELDEVO PROFIT" & vbNewLine & "Version : 18.31", screen.lbl0.Text)
        Assert.Equal("CD KEY : PA12345678", screen.lbl1.Text)
        CloseWindow()
    End Sub

    <Fact>
    Public Sub UpdateStartsTheUpdaterBesideTheProgram()
        ' The marker path is unique per run, so a file left by an earlier run cannot make the test
        ' pass.
        Dim marker = Path.Combine(Path.GetTempPath(), "peldevo-update-" & Guid.NewGuid().ToString("N"))
        Dim updater = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Update.exe")
        ' Update.exe is written as a shell script that touches the marker. chmod marks it
        ' executable so the menu can start it.
        File.WriteAllText(updater, "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x """ & updater & """").WaitForExit()
        Try
            Window.UpdatesMenu.PerformClick()
            Dim until = Now.AddSeconds(10)
            ' This polls every 100 ms for up to 10 seconds, because the updater runs as its own
            ' process.
            While Not File.Exists(marker) And Now < until
                Threading.Thread.Sleep(100)
            End While
            Assert.True(File.Exists(marker))
        Finally
            File.Delete(updater)
            File.Delete(marker)
        End Try
        CloseWindow()
    End Sub
End Class
