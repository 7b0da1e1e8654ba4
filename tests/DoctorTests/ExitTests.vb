Imports System.IO
Imports PELDEVO_DOCTOR

' Leaving the program (the backup question, Back) and the File menu: Backup, Recover, Remove licence.
Public Class ExitTests
    Implements IDisposable
    ''' <summary>
    ''' The project's default form instances, so tests reach MDIMain and Back as the program does.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms
    ''' <summary>
    ''' Fresh database folder; here DataLocation is its Data subfolder.
    ''' </summary>
    Private ReadOnly Dir As String

    Public Sub New()
        Dir = TestDb.Fresh(GetType(MDIMain), "DOCTORSTORAGE")
        ServerName = "LocalHost"
        DataLocation = Path.Combine(Dir, "Data")
        Directory.CreateDirectory(Path.Combine(DataLocation, "Images"))
        Directory.CreateDirectory(Path.Combine(DataLocation, "Reports"))
        ' A known report file lets each test check that backups copy the Reports folder along with
        ' the database.
        File.WriteAllText(Path.Combine(DataLocation, "Reports", "note.txt"), "report")
        UserName = "Admin"
        ' MDIMain is shown directly, without signing in through front.
        Forms.MDIMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Signing off closes MDIMain without the backup question, so the next test finds no
        ' session open.
        Session.SignOff()
    End Sub

    ''' <summary>
    ''' Cancel on the exit question keeps the program running; Yes hands over to Back, which copies
    ''' the data to the auto-backup location.
    ''' </summary>
    <Fact>
    Public Sub ExitAsksForABackupAndBackCopiesTheData()
        Dim mdi = Forms.MDIMain
        ' Cancel returns to the program: the only message is the backup question and the main
        ' window stays shown.
        Dim asked = Dialogs.Answer(DialogResult.Cancel, Sub() mdi.ExitToolStripMenuItem.PerformClick())
        Assert.Equal({"Backup|Do you want to keep data backup before you quit?"}, asked)
        Assert.True(mdi.Visible)

        ' Back measures the program's Data folder and ends the program once the copy reaches its size:
        ' its timer is stopped here, so the test ends before that step.
        Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"))
        Dim target = Path.Combine(Dir, "Auto Backup")
        ' AutoBackupLocation in FORMATSERVER tells Back where to copy.
        TestDb.Execute("DOCTORSTORAGE", "UPDATE FORMATSERVER SET AutoBackupLocation = '" & target & "'")
        Dialogs.Answer(DialogResult.Yes, Sub() mdi.ExitToolStripMenuItem.PerformClick())
        Dim back = Forms.Back
        ' Stopping the timer keeps Back from ending the test process once the copy reaches its
        ' size.
        back.Timer.Stop()
        Assert.False(mdi.Visible)
        ' Messages are pumped for up to 10 seconds until Back hides itself after the copy.
        Dim until = Now.AddSeconds(10)
        While back.Visible AndAlso Now < until
            Application.DoEvents()
        End While
        ' The copy lands in a Data folder under the target, holding the database backup and the
        ' Reports files with their content.
        Assert.True(File.Exists(Path.Combine(target, "Data", "DoctorStorage.bak")))
        Assert.Equal("report", File.ReadAllText(Path.Combine(target, "Data", "Reports", "note.txt")))
    End Sub

    ''' <summary>
    ''' Backup Database writes to a dated folder under the chosen one; Recover refuses a folder that
    ''' is not a data folder.
    ''' </summary>
    <Fact>
    Public Sub BackupDatabaseCopiesTheDatabaseAndRecoverWantsADataFolder()
        Dim mdi = Forms.MDIMain
        Dim chosen = Path.Combine(Dir, "Stick")
        Directory.CreateDirectory(chosen)
        ' The folder picker is answered OK and returns this preset path.
        mdi.FolderBackup.SelectedPath = chosen
        Dim shown = Dialogs.Answer(DialogResult.OK, Sub() mdi.DBBackupMenu.PerformClick())
        Assert.Equal({"Backup Taken|Back up taken successfully."}, shown)
        ' Backup path: chosen folder, a fixed folder name, today's date as dd MMMM yyyy, then
        ' Data.
        Dim taken = Path.Combine(chosen, "BACKUP PELDEVO DOCTOR", Now.Date.ToString("dd MMMM yyyy"), "Data")
        Assert.True(File.Exists(Path.Combine(taken, "DoctorStorage.bak")))
        Assert.True(File.Exists(Path.Combine(taken, "Reports", "note.txt")))

        ' The chosen folder itself, not its Data folder, is refused by Recover.
        mdi.FolderRecover.SelectedPath = chosen
        shown = Dialogs.Answer(DialogResult.OK, Sub() mdi.DBRecoverMenu.PerformClick())
        Assert.Equal({"Invalid Database Folder|Select the valid database folder."}, shown)
    End Sub

    ''' <summary>
    ''' Removing the licence checks the key typed against MASTER, asks for confirmation, then needs
    ''' the internet; the key stays stored.
    ''' </summary>
    <Fact>
    Public Sub RemovingTheLicenceNeedsTheVendorAndTheRightKey()
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO MASTER VALUES('2026-01-05 00:00:00', 'ABCD1234', 'FGHJ', 0)")
        Forms.MDIMain.RemoveDoctorMenu.PerformClick()
        Dim remove = Forms.RemoveSoft
        remove.txtcd.Text = "WXYZ9999"
        ' A key that does not match MASTER is refused with one message.
        Assert.Equal({"Invalid|Invalid CD-KEY."}, Dialogs.Answer(DialogResult.OK, Sub() Dialogs.Press(remove.cmdRemove)))

        remove.txtcd.Text = "ABCD1234"
        ' The matching key passes to the confirmation, answered Yes, and then the internet
        ' message.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(remove.cmdRemove))
        Assert.Equal({"Remove License|Are you sure want to remove the license of the system for PELDEVO DOCTOR?",
                      "Internet Connection Needed|Internet connection is needed to remove the licese. Please connect your computer to the internet."}, shown)
        ' The key is still in MASTER after the internet message.
        Assert.Equal("ABCD1234", TestDb.Scalar("DOCTORSTORAGE", "SELECT CDKey FROM MASTER"))
    End Sub
End Class
