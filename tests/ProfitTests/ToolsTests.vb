Imports PELDEVO_PROFIT

' The Tools menu of the main window: Change password, Settings (setbill's three tabs) and Users Master.
Public Class ToolsTests
    ''' <summary>
    ''' The main window shared by the test's steps. Each test ends by closing it through
    ''' CloseWindow.
    ''' </summary>
    Private ReadOnly Window As MDIMain

    Public Sub New()
        ' Fresh resets the program's globals, so the three below must be set after it.
        TestDb.Fresh(GetType(MDIMain), "PROFITSTORAGE")
        ServerName = "LocalHost"
        DBName = "PROFITSTORAGE"
        UserName = "Admin"
        ' The default instance from My.Forms, the same object the program reaches by the name
        ' MDIMain.
        Window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        Window.Show()
    End Sub

    Private Sub CloseWindow()
        ' SignOut is set to 1 before Close, the same order TrialTests uses.
        SignOut = 1
        Window.Close()
    End Sub

    <Fact>
    Public Sub ChangePasswordNeedsTheCurrentOneAndSavesTheNewWithItsHint()
        ' PerformClick runs the menu's handler as a click would, which opens editpassword.
        Window.ChangePasswordUsernameToolStripMenuItem.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of editpassword)().Single()
        screen.txtpssold.Text = "wrong"
        ' A wrong current password brings up only the mismatch box.
        Assert.Equal({"Mismatch|Current Password Mismatch."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdpss)))
        ' The seeded Admin password is admin, the same one the trial login uses.
        screen.txtpssold.Text = "admin"
        screen.txtpssnew.Text = "s3cret"
        screen.txtpsscon.Text = "s3cret"
        screen.txtclue.Text = "the usual"
        Assert.Equal({"Password Changed|Password Changed Successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdpss)))
        ' The new password and the hint are stored in BILLUSER exactly as typed.
        Assert.Equal("s3cret", TestDb.Scalar("PROFITSTORAGE", "SELECT Password FROM BILLUSER WHERE UserName='Admin'"))
        Assert.Equal("the usual", TestDb.Scalar("PROFITSTORAGE", "SELECT Clue FROM BILLUSER WHERE UserName='Admin'"))
        CloseWindow()
    End Sub

    <Fact>
    Public Sub EverySettingsTabSavesAndReadsBack()
        Window.FormatBillMenu.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of setbill)().Single()
        screen.txtDefaultCustomer.Text = "Walk-in"
        screen.txtl1.Text = "RAVI STORES"
        screen.txtInvoicePrefix.Text = "RS"
        ' Each of the three tabs has its own save button and its own message.
        Assert.Equal({"Saved|Application Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSaveAS)))
        Assert.Equal({"Saved|Print Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSavePS)))
        Assert.Equal({"Saved|Prefix Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSavePreFix)))
        ' Opening Settings again builds a new setbill, as NotSame checks, so the values below are
        ' read back from storage.
        Window.FormatBillMenu.PerformClick()
        Dim again = Application.OpenForms.OfType(Of setbill)().Single()
        Assert.NotSame(screen, again)
        Assert.Equal("Walk-in", again.txtDefaultCustomer.Text)
        Assert.Equal("RAVI STORES", again.txtl1.Text)
        Assert.Equal("RS", again.txtInvoicePrefix.Text)
        ' txtl1 is stored in the H1 column of FORMATPRINT.
        Assert.Equal("RAVI STORES", TestDb.Scalar("PROFITSTORAGE", "SELECT H1 FROM FORMATPRINT"))
        CloseWindow()
    End Sub

    <Fact>
    Public Sub UsersMasterAddsEditsAndDeletesAUserWithItsRights()
        Window.UsersMasterMenu.PerformClick()
        Dim screen = Application.OpenForms.OfType(Of user)().Single()
        Dialogs.Press(screen.cmdNew)
        screen.txtuser.Text = "Ravi"
        screen.cmbtype.Text = "Manager"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSave))
        ' With no password given, the user is still created, and the message tells them to sign in
        ' and set one.
        Assert.Equal({"User Created|User created successfully." & vbCrLf & "No Password is set, Please Sign In from the created account and set the new password."}, shown)
        ' A new Manager has Billing on and TransReport off. The CASTs turn the bits into 1 and 0.
        Assert.Equal("1,0", TestDb.Scalar("PROFITSTORAGE", "SELECT CAST(Billing AS INT) || ',' || CAST(TransReport AS INT) FROM BILLUSER WHERE UserName='Ravi'"))

        screen.listuser.SelectedItem = "Ravi"
        ' The first right in the list is Billing, as the next assert shows after saving.
        screen.listpermission.SetItemChecked(0, False)
        Assert.Equal({"Updated|User updated successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(screen.cmdSave)))
        Assert.False(CBool(TestDb.Scalar("PROFITSTORAGE", "SELECT Billing FROM BILLUSER WHERE UserName='Ravi'")))

        screen.listuser.SelectedItem = "Ravi"
        ' Yes answers both the confirmation and the message that follows it.
        shown = Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(screen.cmdDeleteCancel))
        Assert.Equal({"Delete|Are you sure want to delete the user?", "Deleted|User deleted successfully."}, shown)
        Assert.Equal(0L, CLng(TestDb.Scalar("PROFITSTORAGE", "SELECT COUNT(*) FROM BILLUSER WHERE UserName='Ravi'")))
        ' Only Admin remains in the list.
        Assert.Equal({"Admin"}, screen.listuser.Items.Cast(Of String)())
        CloseWindow()
    End Sub
End Class
