Imports PELDEVO_DOCTOR

' Tools: Settings (setbill), Change Password and Users Master, opened from MDIMain's menu.
Public Class ToolsTests
    Implements IDisposable
    ''' <summary>
    ''' These are the program's default form instances, the same ones that MDIMain's menu items
    ''' open.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms

    ''' <summary>
    ''' Each test runs signed in as Admin on a fresh database, with the main window shown so its
    ''' menus can be clicked.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(setbill), "DOCTORSTORAGE")
        ServerName = "LocalHost"
        DBName = "DOCTORSTORAGE"
        UserName = "Admin"
        Forms.MDIMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Session.SignOff()
    End Sub

    <Fact>
    Public Sub EachSettingsTabSavesAndIsReadBack()
        ' The settings form has three tabs, and each has its own Save button and message. All
        ' three are saved in turn before the form closes.
        Forms.MDIMain.FormatDoctorMenu.PerformClick()
        Dim settings = Forms.setbill
        settings.txtObs1.Text = "Pulse"
        settings.txtDefaultAllergy.Text = "None known"
        Assert.Equal({"Saved|Checkup Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(settings.CmdSaveCS)))
        settings.txtl1.Text = "Rao Dental Clinic"
        settings.cmbsize.SelectedItem = "A5"
        settings.chkInvoice.Checked = True
        Assert.Equal({"Saved|Print Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(settings.CmdSavePS)))
        settings.cmbcur.SelectedItem = "$"
        settings.cmbDoctor.SelectedItem = "Dentist"
        ' The backup location is held in a label rather than a text box, yet it is saved and read
        ' back like the other settings.
        settings.lblBackupLoc.Text = "/tmp/Backup of PELDEVO DOCTOR"
        Assert.Equal({"Saved|Application Settings saved successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(settings.CmdSaveAS)))
        settings.Close()

        ' Reopening the form from the menu reads each value back from the database. The server
        ' choice comes back as LocalHost, matching the ServerName set in the constructor.
        Forms.MDIMain.FormatDoctorMenu.PerformClick()
        settings = Forms.setbill
        Assert.Equal("Pulse", settings.txtObs1.Text)
        Assert.Equal("None known", settings.txtDefaultAllergy.Text)
        Assert.Equal("Rao Dental Clinic", settings.txtl1.Text)
        Assert.Equal("A5", settings.cmbsize.Text)
        Assert.True(settings.chkInvoice.Checked)
        Assert.Equal("$", settings.cmbcur.Text)
        Assert.Equal("Dentist", settings.cmbDoctor.Text)
        Assert.Equal("/tmp/Backup of PELDEVO DOCTOR", settings.lblBackupLoc.Text)
        Assert.True(settings.RadLocalHost.Checked)
        settings.Close()
    End Sub

    <Fact>
    Public Sub ChangePasswordChecksTheCurrentOneAndTheConfirmation()
        ' The current password must match before anything changes; the fresh database's Admin
        ' password is admin, and the new password and its confirmation must agree.
        Forms.MDIMain.ChangePasswordMenu.PerformClick()
        Dim change = Forms.editpassword
        change.txtpssold.Text = "wrong"
        Assert.Equal({"Mismatch|Current Password Mismatch."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(change.cmdpss)))
        change.txtpssold.Text = "admin"
        change.txtpssnew.Text = "s3cret"
        change.txtpsscon.Text = "s3cret"
        change.txtclue.Text = "the usual"
        Assert.Equal({"Password Changed|Password Changed Successfully."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(change.cmdpss)))
        ' After the change, the Password column reads back the new text exactly.
        Assert.Equal("s3cret", TestDb.Scalar("DOCTORSTORAGE", "SELECT Password FROM USERMASTER WHERE UserName = 'Admin'"))
    End Sub

    <Fact>
    Public Sub UsersMasterCreatesAUser()
        Forms.MDIMain.UsersMasterMenu.PerformClick()
        Dim users = Forms.user
        ' New clears the form before a user is entered. The created user has no password until
        ' they sign in and set one.
        Dialogs.Press(users.cmdNew)
        users.txtuser.Text = "Nurse"
        users.cmbtype.SelectedItem = "Receptionist"
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(users.cmdSave))
        Assert.Equal({"User Created|User created successfully." & vbCrLf & "No Password is set, Please Sign In from the created account and set the new password."}, shown)
        ' DOCTOR's own rights, in USERMASTER where its sign-in reads them: a receptionist gets all but messages.
        Assert.Equal("Receptionist 1,1,1,1,1,0", TestDb.Scalar("DOCTORSTORAGE", "SELECT Type || ' ' || Editing || ',' || Appointment || ',' || Checkup || ',' || Reports || ',' || Trans || ',' || Msg FROM USERMASTER WHERE UserName = 'Nurse'"))
    End Sub
End Class
