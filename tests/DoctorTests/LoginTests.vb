Imports PELDEVO_DOCTOR

' front: sign in with a user of USERMASTER; MDIMain then gives the menus that user's rights allow.
Public Class LoginTests
    ''' <summary>
    ''' The project's default form instances, so front and MDIMain are the ones the program uses.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms

    Public Sub New()
        ' Each test starts from a fresh database with the stock users.
        TestDb.Fresh(GetType(front), "DOCTORSTORAGE")
        ServerName = "LocalHost"
    End Sub

    ''' <summary>
    ''' Shows front, picks the user, types the password and presses sign in; returns every message
    ''' shown, each answered OK.
    ''' </summary>
    Private Function SignIn(user As String, password As String) As List(Of String)
        Dim login = Forms.front
        login.Show()
        login.cmbuser.SelectedItem = user
        login.txtpss.Text = password
        Return Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(login.cmdin))
    End Function


    <Fact>
    Public Sub WrongPasswordIsRefusedTheHintShownAndTheRightOneOpensTheMainWindow()
        ' A wrong password gives one message and the main window stays hidden.
        Assert.Equal({"Incorrect|Incorrect Password."}, SignIn("Admin", "wrong"))
        Assert.False(Forms.MDIMain.Visible)
        ' The hint button shows the stored hint for the selected user.
        Dim hint = Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(Forms.front.cmdclue))
        Assert.Equal({"Hint|Password Hint : See the README"}, hint)

        ' The right password signs in without any message and shows MDIMain and Main.
        Assert.Empty(SignIn("Admin", "admin"))
        Assert.True(Forms.MDIMain.Visible)
        Assert.True(Forms.Main.Visible)
        Assert.Equal("Admin", UserName)
        ' The stock Admin gets the admin menus and ChkPerm 1, while Main's mail and SMS buttons
        ' stay disabled.
        Assert.True(Forms.MDIMain.UsersMasterMenu.Enabled)
        Assert.True(Forms.MDIMain.RemoveDoctorMenu.Enabled)
        Assert.Equal(1, ChkPerm)
        Assert.False(Forms.Main.cmdMail.Enabled)
        Assert.False(Forms.Main.cmdSMS.Enabled)
        ' Signed off so the next test finds no session open.
        Session.SignOff()
    End Sub

    <Fact>
    Public Sub AUsersRightsFromUsermasterDisableTheMenus()
        ' A user row whose rights flags are mostly 0, with registration number R-7.
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO USERMASTER VALUES('Nurse','User','nurse1','ward',0,1,0,0,0,'R-7',0)")
        Assert.Empty(SignIn("Nurse", "nurse1"))
        Dim mdi = Forms.MDIMain
        ' Signing in copies the user's registration number into UserRegNo.
        Assert.Equal("R-7", UserRegNo)
        Assert.False(mdi.PatientDetailMenu.Enabled)
        Assert.False(mdi.ExpenseEntryMenu.Enabled)
        Assert.False(mdi.MySMSMenu.Enabled)
        Assert.False(mdi.InComeDailyMenu.Enabled)
        Assert.False(mdi.UsersMasterMenu.Enabled)
        Assert.False(mdi.DBBackupMenu.Enabled)
        ' The row's flags also set the global permissions ChkPerm and SMSPerm to 0.
        Assert.Equal(0, ChkPerm)
        Assert.Equal(0, SMSPerm)
        Session.SignOff()
    End Sub
End Class

' Signed-in sessions in tests: signing off as Switch User does, skipping the backup question.
Friend Module Session
    ''' <summary>
    ''' Setting SignOut first lets MDIMain close without the backup question; DoEvents lets the
    ''' close run through.
    ''' </summary>
    Friend Sub SignOff()
        SignOut = 1
        PELDEVO_DOCTOR.My.MyProject.Forms.MDIMain.Close()
        Application.DoEvents()
    End Sub
End Module
