''' <summary>
''' Main MDI window of the application. On load it reads the signed-in user's USERMASTER row to
''' enable or disable menus and controls on Main, reads the stored keys to set AllowSMS, and then
''' shows Main. Most menu handlers close and reopen a form's default instance, so each click gets a
''' freshly loaded form. It can also copy the Images and Reports folders and back up the SQL Server
''' database into one dated folder, or restore all three from such a Data folder, after which the
''' process ends. Its state is shared with other forms through globals such as UserName, ServerName,
''' DataLocation, AllowSMS, ChkPerm, SMSPerm, PatientStatus and SignOut.
''' </summary>
Public Class MDIMain

    Private Sub ReferenceDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferenceMenu.Click
        ' Closing a default form instance disposes it, and VB creates a new instance the next time
        ' the name is used, so Show loads a fresh form with any unsaved input dropped. The empty
        ' Catch ignores a failed Close. The other menu handlers below repeat this pattern.
        Try
            ReferenceDetail.Close()
        Catch ex As Exception
        End Try
        ReferenceDetail.Show()
    End Sub

    Private Sub PatientDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientDetailMenu.Click
        ' Set before the form is recreated, so the shared PatientStatus already holds "Patient"
        ' when the new instance loads; the appointment report sets "App" the same way.
        PatientStatus = "Patient"
        Try
            PatientDetail.Close()
        Catch ex As Exception
        End Try
        PatientDetail.Show()
    End Sub

    Private Sub MedicineDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedicineMenu.Click
        Try
            MedicineDetail.Close()
        Catch ex As Exception
        End Try
        MedicineDetail.Show()
    End Sub

    Private Sub DBBackupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBBackupMenu.Click
        ' Backup has no Try, so a failed copy or SQL error propagates out of this click handler.
        Backup()
    End Sub

    Private Sub Backup()
        With FolderBackup
            .Description = "Browse the Target location and press OK to Backup the database."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the first character of the chosen path is checked, case-insensitively:
                ' "c:\Backup" and "C:\" are refused, while "D:\Backup" or a network path starting
                ' with "\\" passes.
                If UCase(Microsoft.VisualBasic.Left(.SelectedPath, 1)) = "C" Then
                    MsgBox("Backup cannot be saved to system drive or its root folders.", MsgBoxStyle.Exclamation, "Backup")
                Else
                    ' Everything goes under SelectedPath\BACKUP PELDEVO DOCTOR\<day, full month
                    ' name, four-digit year>\Data. A second backup on the same day overwrites the
                    ' files here, and WITH INIT overwrites the .bak.
                    My.Computer.FileSystem.CopyDirectory(DataLocation & "\Images", .SelectedPath & "\BACKUP PELDEVO DOCTOR\" & Now.Date.ToString("dd MMMM yyyy") & "\Data\Images", True)
                    ' The directory copies run before the BACKUP statement and create the ...\Data
                    ' folder it writes into; SQL Server does not create a missing folder for a
                    ' backup file. The month name follows the current culture.
                    My.Computer.FileSystem.CopyDirectory(DataLocation & "\Reports", .SelectedPath & "\BACKUP PELDEVO DOCTOR\" & Now.Date.ToString("dd MMMM yyyy") & "\Data\Reports", True)
                    Dim BackupConn As New SqlClient.SqlConnection
                    ' No Database is named, so the session does not start inside DOCTORSTORAGE; it
                    ' uses Windows authentication against the local SQLEXPRESS instance.
                    BackupConn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
                    BackupConn.Open()
                    Dim BackupCmd As SqlClient.SqlCommand
                    BackupCmd = BackupConn.CreateCommand
                    BackupCmd.CommandText = "BACKUP DATABASE DOCTORSTORAGE TO DISK=@BackupFile WITH INIT"
                    ' The file path travels as a parameter rather than being spliced into the
                    ' statement text. The path is read by the SQL Server service, so that service
                    ' needs write access to it.
                    BackupCmd.Parameters.AddWithValue("@BackupFile", .SelectedPath & "\BACKUP PELDEVO DOCTOR\" & Now.Date.ToString("dd MMMM yyyy") & "\Data\DoctorStorage.bak")
                    BackupCmd.ExecuteNonQuery()
                    BackupCmd.Dispose()
                    BackupConn.Close()
                    MsgBox("Back up taken successfully.", MsgBoxStyle.Information, "Backup Taken")
                End If
            End If
        End With
    End Sub

    Private Sub DBRecoverMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBRecoverMenu.Click
        Recover()
    End Sub

    Private Sub Recover()
        ' Pooled connections still open on DOCTORSTORAGE would keep the database in use and make
        ' RESTORE fail, so pools are cleared here and again right before the restore.
        SqlClient.SqlConnection.ClearAllPools()
        With FolderRecover
            .Description = "Browse the Source location and press OK to Recover the database."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only a folder named Data is accepted, which is the folder Backup creates under
                ' its dated directory. The .bak file and the Images and Reports folders are
                ' expected directly inside it.
                ' The folder dialog gives this machine's separator ("/" here), which the check reads as "\".
                If UCase(Microsoft.VisualBasic.Right(.SelectedPath.Replace("/", "\"), 5)) <> "\DATA" Then
                    MsgBox("Select the valid database folder.", MsgBoxStyle.Exclamation, "Invalid Database Folder")
                    Exit Sub
                End If
                ' Same first-character drive test as Backup, applied to the source folder.
                If UCase(Microsoft.VisualBasic.Left(.SelectedPath, 1)) = "C" Then
                    MsgBox("Database cannot be recovered from system drive or its root folders.", MsgBoxStyle.Exclamation, "Recover")
                Else
                    ' The folders are copied back, overwriting existing files, before the database
                    ' restore runs; if the restore throws, the copied files remain in place.
                    My.Computer.FileSystem.CopyDirectory(.SelectedPath & "\Images", DataLocation & "\Images", True)
                    My.Computer.FileSystem.CopyDirectory(.SelectedPath & "\Reports", DataLocation & "\Reports", True)
                    SqlClient.SqlConnection.ClearAllPools()
                    Dim RecoverConn As New SqlClient.SqlConnection
                    RecoverConn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
                    RecoverConn.Open()
                    Dim RecoverCmd As SqlClient.SqlCommand
                    RecoverCmd = RecoverConn.CreateCommand
                    ' WITH REPLACE lets the restore overwrite the existing DOCTORSTORAGE database.
                    ' The connection again names no database, so it is not holding the one being
                    ' replaced.
                    RecoverCmd.CommandText = "RESTORE DATABASE DOCTORSTORAGE FROM DISK=@RecoverFile WITH REPLACE"
                    RecoverCmd.Parameters.AddWithValue("@RecoverFile", .SelectedPath & "\DoctorStorage.bak")
                    RecoverCmd.ExecuteNonQuery()
                    RecoverCmd.Dispose()
                    RecoverConn.Close()
                    ' A second connection opens inside the restored database so the database user
                    ' can be dropped there; DROP LOGIN is server-level and runs afterwards on the
                    ' same connection.
                    RecoverConn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;Integrated Security=SSPI"
                    RecoverConn.Open()
                    RecoverCmd = RecoverConn.CreateCommand
                    RecoverCmd.CommandText = "DROP USER PeldevoDoctorUser"
                    ' If the user or login does not exist, the SqlException leaves Recover here,
                    ' skipping the success message and the End statement.
                    RecoverCmd.ExecuteScalar()
                    RecoverCmd.Dispose()
                    RecoverCmd.CommandText = "DROP LOGIN UserPeldevoDoctor"
                    RecoverCmd.ExecuteScalar()
                    RecoverCmd.Dispose()
                    ' End stops the process abruptly, so MDIMain_FormClosing and its backup prompt
                    ' do not run; the user must start the program again.
                    MsgBox("Database recovered successfully. Reopen PELDEVO DOCTOR.", MsgBoxStyle.Information, "Recovered")
                    End
                End If
            End If
        End With
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub UsersMasterMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersMasterMenu.Click
        Try
            user.Close()
        Catch ex As Exception
        End Try
        user.Show()
    End Sub

    Private Sub FormatBillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ChangePasswordMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordMenu.Click
        Try
            editpassword.Close()
        Catch ex As Exception

        End Try
        editpassword.Show()
    End Sub

    Private Sub UpdatesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesMenu.Click
        Try
            ' GetProcessesByName takes the name without ".exe", so every running Update process is
            ' killed before a new one starts; a Kill failure such as access denied is ignored, and
            ' the remaining processes in the loop are skipped.
            For Each AllProcess As Process In Process.GetProcessesByName("Update")
                AllProcess.Kill()
            Next
        Catch ex As Exception

        End Try
        ' Update.exe is started from the folder the application runs from.
        Process.Start(My.Application.Info.DirectoryPath & "\Update.exe")
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            about.Close()
        Catch ex As Exception

        End Try
        about.Show()
    End Sub

    Private Sub RemoveDoctorMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveDoctorMenu.Click
        Try
            RemoveSoft.Close()
        Catch ex As Exception

        End Try
        RemoveSoft.Show()
    End Sub

    Private Sub ExpenseEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpenseEntryMenu.Click
        Try
            expense.Close()
        Catch ex As Exception

        End Try
        expense.Show()
    End Sub

    Private Sub ExpensesReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpensesReport.Click
        Try
            expacc.Close()
        Catch ex As Exception

        End Try
        expacc.Show()
    End Sub

    Private Sub FormatDoctorMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatDoctorMenu.Click
        Try
            setbill.Close()
        Catch ex As Exception

        End Try
        setbill.Show()
    End Sub

    Private Sub PatientToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeesStructureMenu.Click
        Try
            FeesDetail.Close()
        Catch ex As Exception

        End Try
        FeesDetail.Show()
    End Sub

    Private Sub MDIMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' SignOut 0 means a normal quit: Yes shows Back non-modally while the close continues, No
        ' closes without it, and Cancel keeps the window open. Any other value skips the prompt
        ' and is reset to 0, so the next close asks again.
        If SignOut = 0 Then
            Select Case MsgBox("Do you want to keep data backup before you quit?", MsgBoxStyle.YesNoCancel, "Backup")
                Case MsgBoxResult.Yes
                    Back.Show()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        Else
            SignOut = 0
        End If
    End Sub

    ''' <summary>
    ''' CDKey holds the first MASTER row's CDKey; PCDKey holds the first SMSMASTER row's PCDKey.
    ''' Both are filled by PCDLoader and compared in Loader.
    ''' </summary>
    Dim CDKey As String
    Dim PCDKey As String
    Private Sub MDIMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' SMS globals are reset on every load of this window.
        SMSCount = -1
        SenderID = ""
        ' Permissions runs before Main.Show and sets properties on Main's controls so Main opens
        ' already restricted. PCDLoader must run before Loader, which compares the keys it reads.
        Permissions()
        Main.DVApp.StartHour = 8
        PCDLoader()

        Loader()
        ' Mono lays out the MDI client area only after Load; Main, docked in it, needs its size now.
        Me.PerformLayout()
        Main.Show()
    End Sub

    Private Sub Loader()
        ' AllowSMS is True only when the stored PCDKey equals the value macSMS derives from CDKey.
        ' The SMS menus show regSMS instead of their forms whenever it is False.
        If PCDKey = macSMS(CDKey) Then
            AllowSMS = 1
        Else
            AllowSMS = 0
        End If
    End Sub

    ''' <summary>
    ''' Each of the first 16 characters of m is mapped through the fixed table below and appended,
    ''' so the result is always 16 characters. Positions past the end of a shorter m make Mid return
    ''' "", which falls to Case Else. Lowercase letters, "Z" and any other unlisted character also
    ''' give "Z", since the string comparison is case-sensitive by default. Example: "01" becomes
    ''' "QW" followed by 14 "Z"s.
    ''' </summary>
    Friend Function macSMS(ByVal m As String) As String
        Dim N As String
        Dim A As Integer
        Dim X(16) As String
        macSMS = ""
        For A = 1 To 16
            Select Case Mid(m, A, 1)
                Case "0"
                    N = "Q"
                Case "1"
                    N = "W"
                Case "2"
                    N = "E"
                Case "3"
                    N = "R"
                Case "4"
                    N = "T"
                Case "5"
                    N = "Y"
                Case "6"
                    N = "U"
                Case "7"
                    N = "I"
                Case "8"
                    N = "O"
                Case "9"
                    N = "P"
                Case "A"
                    N = "L"
                Case "B"
                    N = "K"
                Case "C"
                    N = "J"
                Case "D"
                    N = "H"
                Case "E"
                    N = "G"
                Case "F"
                    N = "F"
                Case "G"
                    N = "D"
                Case "H"
                    N = "S"
                Case "I"
                    N = "A"
                Case "J"
                    N = "1"
                Case "K"
                    N = "2"
                Case "L"
                    N = "3"
                Case "M"
                    N = "4"
                Case "N"
                    N = "5"
                Case "O"
                    N = "6"
                Case "P"
                    N = "7"
                Case "Q"
                    N = "8"
                Case "R"
                    N = "9"
                Case "S"
                    N = "0"
                Case "T"
                    N = "M"
                Case "U"
                    N = "N"
                Case "V"
                    N = "B"
                Case "W"
                    N = "V"
                Case "X"
                    N = "C"
                Case "Y"
                    N = "X"
                Case Else
                    N = "Z"
            End Select
            macSMS = macSMS & N
        Next
    End Function

    ''' <summary>
    ''' Connects as the application's SQL login on ServerName's SQLEXPRESS instance and reads only
    ''' the first row of MASTER and of SMSMASTER.
    ''' </summary>
    Private Sub PCDLoader()
        Dim ConnLoad As New SqlClient.SqlConnection
        ConnLoad.ConnectionString = "Server=(" & _
                                 ServerName & _
                                 ");Data Source=" & _
                                 ServerName & _
                                 "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        ConnLoad.Open()
        Dim CmdLoad As SqlClient.SqlCommand
        CmdLoad = ConnLoad.CreateCommand
        CmdLoad.CommandText = "SELECT * FROM MASTER"
        Dim ReadLoad As SqlClient.SqlDataReader
        ReadLoad = CmdLoad.ExecuteReader
        CmdLoad.Dispose()
        ' Reset before reading, so a MASTER table with no rows leaves CDKey empty instead of
        ' holding an earlier value.
        CDKey = ""
        If ReadLoad.Read Then
            CDKey = ReadLoad("CDKey").ToString
        End If
        ' The reader must be closed before the same connection runs another ExecuteReader. The
        ' command object is reused for the second query.
        ReadLoad.Close()
        CmdLoad.CommandText = "SELECT * FROM SMSMASTER"
        ReadLoad = CmdLoad.ExecuteReader
        CmdLoad.Dispose()
        PCDKey = ""
        If ReadLoad.Read Then
            PCDKey = ReadLoad("PCDKey").ToString
            ' The global PDKey is assigned only when SMSMASTER has a row; otherwise it keeps
            ' whatever value it had.
            PDKey = ReadLoad("PDKey").ToString
        End If
        ReadLoad.Close()
        ConnLoad.Close()
    End Sub

    ''' <summary>
    ''' Reads the signed-in user's USERMASTER row and turns each permission column that equals 0
    ''' into disabled menus or hidden controls. Any other integer leaves the designer state
    ''' unchanged. If no row matches, nothing here changes and ChkPerm and SMSPerm keep their
    ''' earlier values.
    ''' </summary>
    Private Sub Permissions()
        Dim ConnDoc As New SqlClient.SqlConnection
        ConnDoc.ConnectionString = "Server=(" & _
                                   ServerName & _
                                   ");Data Source=" & _
                                   ServerName & _
                                   "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        ConnDoc.Open()
        Dim CmdDoc As SqlClient.SqlCommand
        CmdDoc = ConnDoc.CreateCommand
        ' UserName is compared for equality, so wildcard characters in it match only themselves.
        ' Only the first row returned is read, and a null UserName is sent as an empty string.
        CmdDoc.CommandText = "SELECT * FROM USERMASTER WHERE UserName = @UserName"
        CmdDoc.Parameters.AddWithValue("@UserName", If(UserName, ""))
        Dim ReadDoc As SqlClient.SqlDataReader
        ReadDoc = CmdDoc.ExecuteReader
        CmdDoc.Dispose()
        If ReadDoc.Read Then
            ' Each flag goes through ToString and Integer.Parse, so a NULL column gives "" and
            ' throws FormatException, which ends Load with the remaining flags unprocessed.
            If Integer.Parse(ReadDoc("Editing").ToString) = 0 Then
                PatientDetailMenu.Enabled = False
                ReferenceMenu.Enabled = False
                MedicineMenu.Enabled = False
                FeesStructureMenu.Enabled = False
                TenplatesMenu.Enabled = False
                BlockAppointmentMenu.Enabled = False
            End If
            If Integer.Parse(ReadDoc("Appointment").ToString) = 0 Then
                ' Without appointment permission, Main's appointment tab, date picker and refresh
                ' button are hidden and its heading shows only the product name.
                Main.TabApp.Visible = False
                Main.DtDate.Visible = False
                Main.CmdRefresh.Visible = False
                Main.lblhead.Text = "PELDEVO DOCTOR"
            End If
            ' ChkPerm and SMSPerm are set to 1 first and lowered to 0 only by a 0 column, so a new
            ' sign-in does not inherit the previous user's restriction.
            ChkPerm = 1
            If Integer.Parse(ReadDoc("Checkup").ToString) = 0 Then
                ChkPerm = 0
            End If
            If Integer.Parse(ReadDoc("Trans").ToString) = 0 Then
                ExpenseEntryMenu.Enabled = False
            End If
            SMSPerm = 1
            If Integer.Parse(ReadDoc("Msg").ToString) = 0 Then
                MySMSMenu.Enabled = False
                BulkSMSMenu.Enabled = False
                MyContactsMenu.Enabled = False
                Main.cmdSMS.Enabled = False
                Main.chkSMS.Enabled = False
                ' The SMS checkbox on Main is also unticked, not just disabled.
                Main.chkSMS.Checked = False
                SMSPerm = 0
            End If
            If Integer.Parse(ReadDoc("Reports").ToString) = 0 Then
                InComeDailyMenu.Enabled = False
                IncomeMonthlyMenu.Enabled = False
                IncomeYearlyMenu.Enabled = False

                ExpensesReport.Enabled = False

                Form3CMenu.Enabled = False
                SalesDailyMenu.Enabled = False
                SalesMonthlyMenu.Enabled = False
                SalesYearlyMenu.Enabled = False
                CheckupReportMenu.Enabled = False
                AppointmentReportMenu.Enabled = False
                ClinicStatusMenu.Enabled = False
                MedCertiMenu.Enabled = False
                PatientNoteReportMenu.Enabled = False
            End If
            ' The comparison with "Admin" is case-sensitive. That user name also enables user
            ' management, format and remove menus; any other user whose Type column is "Admin"
            ' gets only backup and recover.
            If UserName = "Admin" Then
                UsersMasterMenu.Enabled = True
                FormatDoctorMenu.Enabled = True
                RemoveDoctorMenu.Enabled = True
                DBBackupMenu.Enabled = True
                DBRecoverMenu.Enabled = True
            Else
                If ReadDoc("Type").ToString = "Admin" Then
                    DBBackupMenu.Enabled = True
                    DBRecoverMenu.Enabled = True
                End If
            End If
        End If
        ReadDoc.Close()
        ConnDoc.Close()
    End Sub

    Private Sub TreatmentDetailsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TenplatesMenu.Click
        Try
            TemplateEdit.Close()
        Catch ex As Exception

        End Try
        TemplateEdit.Show()
    End Sub

    Private Sub Form3CMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form3CMenu.Click
        Try
            Form3C.Close()
        Catch ex As Exception

        End Try
        Form3C.Show()
    End Sub

    Private Sub DiseaseReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckupReportMenu.Click
        Try
            CheckupReport.Close()
        Catch ex As Exception

        End Try
        CheckupReport.Show()
    End Sub

    Private Sub AppointmentReportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppointmentReportMenu.Click
        PatientStatus = "App"
        Try
            AllAppList.Close()
        Catch ex As Exception

        End Try
        AllAppList.Show()
    End Sub

    Private Sub ClinicStatusMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClinicStatusMenu.Click
        Try
            ClinicStatus.Close()
        Catch ex As Exception

        End Try
        ClinicStatus.Show()
    End Sub

    Private Sub CustomerSupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerSupportToolStripMenuItem.Click
        ' Opens the support page through the shell, which uses the default browser.
        Process.Start("http://www.vendor.example/support.html")
    End Sub

    Private Sub ShortcutKeysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShortcutKeysToolStripMenuItem.Click
        Try
            HelpShortcut.Close()
        Catch ex As Exception

        End Try
        HelpShortcut.Show()
    End Sub

    Private Sub InComeDailyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InComeDailyMenu.Click
        Try
            IncomeDaily.Close()
        Catch ex As Exception

        End Try
        IncomeDaily.Show()
    End Sub

    Private Sub IncomeMonthlyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncomeMonthlyMenu.Click
        Try
            IncomeMonthly.Close()
        Catch ex As Exception

        End Try
        IncomeMonthly.Show()
    End Sub

    Private Sub SalesDailyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesDailyMenu.Click
        Try
            SalesDaily.Close()
        Catch ex As Exception

        End Try
        SalesDaily.Show()
    End Sub

    Private Sub SalesMonthlyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesMonthlyMenu.Click
        Try
            SalesMonthly.Close()
        Catch ex As Exception

        End Try
        SalesMonthly.Show()
    End Sub

    Private Sub SalesYearlyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesYearlyMenu.Click
        Try
            SalesYearly.Close()
        Catch ex As Exception

        End Try
        SalesYearly.Show()
    End Sub

    Private Sub IncomeYearlyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncomeYearlyMenu.Click
        Try
            IncomeYearly.Close()
        Catch ex As Exception

        End Try
        IncomeYearly.Show()
    End Sub

    Private Sub MySMSMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySMSMenu.Click
        Try
            ' Both forms are closed inside one Try, so if regSMS.Close throws, the second Close is
            ' skipped. AllowSMS, set by Loader, then picks the SMS form or regSMS.
            regSMS.Close()
            SMSMySMS.Close()
        Catch ex As Exception

        End Try
        If AllowSMS = True Then
            SMSMySMS.Show()
        Else
            regSMS.Show()
        End If
    End Sub

    Private Sub MyContactsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyContactsMenu.Click
        Try
            ' Same close-and-choose logic as MySMSMenu_Click, for Contacts.
            regSMS.Close()
            Contacts.Close()
        Catch ex As Exception

        End Try
        If AllowSMS = True Then
            Contacts.Show()
        Else
            regSMS.Show()
        End If
    End Sub

    Private Sub BulkSMSMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BulkSMSMenu.Click
        Try
            ' Same close-and-choose logic, for SMSBulk.
            regSMS.Close()
            SMSBulk.Close()
        Catch ex As Exception

        End Try
        If AllowSMS = True Then
            SMSBulk.Show()
        Else
            regSMS.Show()
        End If
    End Sub

    Private Sub MedCertiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MedCertiMenu.Click
        Try
            MedCertiReport.Close()
        Catch ex As Exception

        End Try
        MedCertiReport.Show()
    End Sub

    Private Sub BlockAppointmentMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockAppointmentMenu.Click
        Try
            BlockApp.Close()
        Catch ex As Exception

        End Try
        BlockApp.Show()
    End Sub

    Private Sub HelpMeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMeMenu.Click
        Try
            HelpMe.Close()
        Catch ex As Exception

        End Try
        HelpMe.Show()
    End Sub

    Private Sub PatientNoteReportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientNoteReportMenu.Click
        Try
            PatientNoteReport.Close()
        Catch ex As Exception

        End Try
        PatientNoteReport.Show()
    End Sub

    Private Sub IncomeCompleteView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncomeCompleteView.Click
        Try
            IncomeComplete.Close()
        Catch ex As Exception

        End Try
        IncomeComplete.Show()
    End Sub

    Private Sub PurchaseEntryMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseEntryMenu.Click
        ' A new Purchase instance is created on every click instead of reusing a default instance,
        ' so several purchase windows can be open at once. The shared subPurchaseNumber is cleared
        ' first so the new form starts without a carried-over number.
        subPurchaseNumber = ""
        Dim frm As New Purchase
        frm.Show()
    End Sub

    Private Sub PurchaseReportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseReportMenu.Click
        Try
            PurchaseAcc.Close()
        Catch ex As Exception

        End Try
        PurchaseAcc.Show()
    End Sub
End Class
