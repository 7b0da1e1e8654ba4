Imports PELDEVO_PROFIT

' Leaving the main window: with automatic backup on, it asks for a backup first. (Yes opens Back, which copies the
' data and ends the program with End; No ends it at once: neither can run inside the test process.)
Public Class ExitTests
    Public Sub New()
        TestDb.Fresh(GetType(MDIMain), "PROFITSTORAGE")
        ServerName = "LocalHost"
        DBName = "PROFITSTORAGE"
        UserName = "Admin"
    End Sub

    <Fact>
    Public Sub ExitAsksForTheBackupAndCancelStays()
        TestDb.Execute("PROFITSTORAGE", "UPDATE FORMAT SET AutoBackup=1")
        Dim window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        window.Show()
        Dim shown = Dialogs.Answer(DialogResult.Cancel, Sub() window.ExitToolStripMenuItem.PerformClick())
        Assert.Equal({"Backup|Do you want to keep data backup before you quit?"}, shown)
        Assert.False(window.IsDisposed)
        SignOut = 1
        window.Close()
        Assert.True(window.IsDisposed)
    End Sub

    <Fact>
    Public Sub WithoutAutomaticBackupExitAsksNothing()
        Dim window = PELDEVO_PROFIT.My.MyProject.Forms.MDIMain
        window.Show()
        Assert.Empty(Dialogs.Answer(DialogResult.Cancel, Sub() window.ExitToolStripMenuItem.PerformClick()))
        Assert.True(window.IsDisposed)
    End Sub
End Class
