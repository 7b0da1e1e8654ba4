' Prepares the local SQL Server Express instance and the application database while the splash
' form is shown, then hands over to reg. Loading the form starts a background worker that runs
' four steps in a fixed order: it sets the user's date and time formats, fixes the service and
' network registry settings, attaches the DOCTORSTORAGE database and sets up its login, then runs
' a chain of schema upgrades driven by the VERSION table. The StrVersion field carries the version
' text from the upgrade chain to the closing handler, which refuses to close the form until that
' text is 18.12. Several steps end the process with a message asking the user to reopen, so a full
' setup can take more than one launch. Only when the worker finishes without error does the timer
' start, and its tick shows reg and closes the splash.
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.IO
Imports Microsoft.Win32

Public Class splash
    ''' <summary>
    ''' Holds the VersionCount text read from and written back to the VERSION table. It stays
    ''' Nothing until Updater reads it, and splash_FormClosing compares it with 18.12, the last
    ''' value the upgrade chain produces.
    ''' </summary>
    Dim StrVersion As String
    ''' <summary>
    ''' Only BackgroundUpdater_RunWorkerCompleted starts this timer, and only after all setup has
    ''' succeeded. Stopping it first keeps a second tick from showing reg again while the form is
    ''' closing.
    ''' </summary>
    Private Sub Timerr_Tick(sender As Object, e As EventArgs) Handles Timerr.Tick
        Timerr.Stop()
        reg.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancels any close while the database is not at 18.12. Before the worker finishes, StrVersion
    ''' is Nothing, which also differs from 18.12, so the user cannot dismiss the splash during
    ''' setup. The Me.Close in Timerr_Tick succeeds because the timer only runs after Updater has
    ''' returned with 18.12.
    ''' </summary>
    Private Sub splash_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If StrVersion <> "18.12" Then
            e.Cancel = True
        End If
    End Sub

    Private Sub splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the timer from ticking before the background setup completes.
        ' BackgroundUpdater_RunWorkerCompleted is the only place that starts it.
        Timerr.Stop()
        Control.CheckForIllegalCrossThreadCalls = False
        ' All database and registry work runs on the worker thread, so the splash stays
        ' responsive. Any exception thrown there arrives as e.Error in
        ' BackgroundUpdater_RunWorkerCompleted.
        BackgroundUpdater.RunWorkerAsync()
    End Sub

    Private Sub BackgroundUpdater_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundUpdater.DoWork
        ' The order matters. RecoverSettings makes the SQL Express services reachable before
        ' DBAttacher connects, and DBAttacher creates the login that Updater's connection string
        ' uses. An exception in any step skips the steps after it.
        TimeSetting()
        RecoverSettings()
        DBAttacher()
        Updater()
    End Sub

    ''' <summary>
    ''' Sets the current user's regional display formats under Control Panel\International. These
    ''' are profile-wide values, so every program run by this user sees them, not only this one.
    ''' Registry.SetValue creates the key if it is absent.
    ''' </summary>
    Private Sub TimeSetting()
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "dd/MM/yyyy")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sLongDate", "dd MMMM yyyy")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortTime", "hh:mm:ss tt")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sTimeFormat", "hh:mm:ss tt")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sGrouping", "3:2:0")
    End Sub

    ''' <summary>
    ''' Brings the SQL Express service and network registry values to fixed settings, writing each
    ''' value only when it differs from what is stored. For administrators it then starts the engine
    ''' and browser services if they are not running. No OpenSubKey result is checked for Nothing,
    ''' so each key must exist; a missing one makes the next GetValue throw, which ends setup
    ''' through RunWorkerCompleted.
    ''' </summary>
    Private Sub RecoverSettings()
        Dim regKey As Microsoft.Win32.RegistryKey
        ' Passing True opens the key for writing, which the SetValue calls below need.
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\\CurrentControlSet\\Services\\SQLBrowser", True)
        ' The comparison is late-bound, so a missing ObjectName (Nothing) also counts as different
        ' and gets written.
        If regKey.GetValue("ObjectName") <> "NT AUTHORITY\NetworkService" Then
            regKey.SetValue("ObjectName", "NT AUTHORITY\NetworkService", RegistryValueKind.String)
        End If
        ' A Start value of 2 is the Windows setting for an automatically started service, so the
        ' browser comes up with the machine.
        If regKey.GetValue("Start") <> 2 Then
            regKey.SetValue("Start", 2, RegistryValueKind.DWord)
        End If
        regKey.Close()
        ' Applies the same account and start settings to the SQL Express database engine service.
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("System\\CurrentControlSet\\Services\\MSSQL$SQLEXPRESS", True)
        If regKey.GetValue("ObjectName") <> "NT AUTHORITY\NetworkService" Then
            regKey.SetValue("ObjectName", "NT AUTHORITY\NetworkService", RegistryValueKind.String)
        End If
        If regKey.GetValue("Start") <> 2 Then
            regKey.SetValue("Start", 2, RegistryValueKind.DWord)
        End If

        regKey.Close()
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\FileStream", True)
        ' LastChange is removed whenever it is present, and ShareName is then set to SQLEXPRESS.
        If Not IsNothing(regKey.GetValue("LastChange")) Then
            regKey.DeleteValue("LastChange")
        End If
        If regKey.GetValue("ShareName") <> "SQLEXPRESS" Then
            regKey.SetValue("ShareName", "SQLEXPRESS", RegistryValueKind.String)
        End If
        regKey.Close()
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Np", True)
        ' The Np, Sm and Tcp subkeys under SuperSocketNetLib each get Enabled = 1, so all three
        ' are switched on for the instance.
        If regKey.GetValue("Enabled") <> 1 Then
            regKey.SetValue("Enabled", 1, RegistryValueKind.DWord)
        End If
        regKey.Close()
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Sm", True)
        If regKey.GetValue("Enabled") <> 1 Then
            regKey.SetValue("Enabled", 1, RegistryValueKind.DWord)
        End If
        regKey.Close()
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Tcp", True)
        If regKey.GetValue("Enabled") <> 1 Then
            regKey.SetValue("Enabled", 1, RegistryValueKind.DWord)
        End If
        regKey.Close()
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Tcp\\IPAll", True)
        ' Clearing TCPDynamicPorts and setting TcpPort to 1433 gives the instance a fixed TCP port
        ' for all addresses. A missing TCPDynamicPorts compares equal to the empty string and is
        ' left alone.
        If regKey.GetValue("TCPDynamicPorts") <> "" Then
            regKey.SetValue("TCPDynamicPorts", "", RegistryValueKind.String)
        End If
        If regKey.GetValue("TcpPort") <> "1433" Then
            regKey.SetValue("TcpPort", "1433", RegistryValueKind.String)
        End If
        regKey.Close()
        ' Only members of the built-in Administrators role try to start services. For other users
        ' this whole block is skipped, and setup goes on to DBAttacher regardless of service
        ' state.
        If My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator) Then
            Dim SQLServer As ServiceController = New ServiceController()
            SQLServer.MachineName = My.Computer.Name
            SQLServer.ServiceName = "MSSQL$SQLEXPRESS"

            ' If the engine was not running, it is started and awaited, and then End terminates
            ' the process after the message, so the next launch finds a running server.
            ' WaitForStatus has no timeout here. Any exception in the block is caught and ignored,
            ' and setup continues to DBAttacher.
            If SQLServer.Status <> ServiceControllerStatus.Running Then
                Try
                    SQLServer.Refresh()
                    SQLServer.Start()
                    SQLServer.WaitForStatus(ServiceControllerStatus.Running)
                    MsgBox("The SQLServer was not running. The application is starting the server. Please reopen the application.", MsgBoxStyle.Information, "Alert")
                    End
                Catch ex As Exception

                End Try
            End If
            ' The same controller is pointed at the browser service. Unlike the engine, starting
            ' the browser does not end the application.
            SQLServer.ServiceName = "SQLBROWSER"

            If SQLServer.Status <> ServiceControllerStatus.Running Then
                Try
                    SQLServer.Refresh()
                    SQLServer.Start()
                    SQLServer.WaitForStatus(ServiceControllerStatus.Running)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attaches the database from the Data folder if no DOCTORSTORAGE database exists, then sets up
    ''' the SQL login and database user that Updater connects with. The connection uses Windows
    ''' integrated security, so the Windows account running the application must be allowed to
    ''' create databases and logins on the instance.
    ''' </summary>
    Private Sub DBAttacher()
        DBName = "DOCTORSTORAGE"
        Dim connection As SqlConnection = New SqlConnection()
        connection.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
        ' The connection is opened before the Try, so a failed Open propagates directly and never
        ' reaches the Finally.
        connection.Open()
        Try

        Dim cmd As SqlCommand = connection.CreateCommand()
        ' FOR ATTACH builds the database from the existing Storage.mdf and Storage_Log.ldf files
        ' in the application's Data folder. Single quotes in the folder path are doubled so the
        ' path stays a valid SQL string literal. Once the database exists, later launches skip the
        ' attach.
        cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASES WHERE [Name]='DOCTORSTORAGE') CREATE DATABASE DOCTORSTORAGE ON(FILENAME='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Storage.mdf'),(FILENAME='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Storage_Log.ldf') FOR ATTACH"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        connection.Close()

        ' Reconnects with DOCTORSTORAGE as the default database, so CREATE USER and
        ' sp_addrolemember below act inside it.
        connection.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;Integrated Security=SSPI"
        connection.Open()

        cmd = connection.CreateCommand()
        ' CREATE LOGIN works at server level and is guarded by a name check, so a login that
        ' already exists is left unchanged on later runs.
        cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoDoctor') CREATE LOGIN UserPeldevoDoctor WITH PASSWORD='YOUR_DB_PASSWORD'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Maps a database user to that login inside DOCTORSTORAGE. The user name differs from the
        ' login name; Updater's User Id and the ALTER LOGIN below refer to the login name.
        cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoDoctorUser') CREATE USER PeldevoDoctorUser FOR LOGIN UserPeldevoDoctor"
        cmd.ExecuteScalar()
        cmd.Dispose()

        ' Membership in db_owner gives the login rights over the schema, which the ALTER, CREATE
        ' and DROP statements in Updater require.
        cmd.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoDoctorUser'"
        cmd.CommandType = CommandType.Text
        cmd.ExecuteScalar()
        cmd.Dispose()

        Dim regKey As Microsoft.Win32.RegistryKey
        regKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER", True)
        ' LoginMode 2 is SQL Server's mixed authentication mode, which a password login needs.
        ' When the value is 1, it is switched to 2 and the engine is restarted so the change takes
        ' effect. The application then ends, and the next launch finds 2 and skips this block.
        If regKey.GetValue("LoginMode") = 1 Then
            ' This connection is closed before the service stops, since the restart drops it.
            connection.Close()

            regKey.SetValue("LoginMode", 2, RegistryValueKind.DWord)
            Dim SQLServer As ServiceController = New ServiceController()
            SQLServer.MachineName = My.Computer.Name
            SQLServer.ServiceName = "MSSQL$SQLEXPRESS"
            Try
                SQLServer.Refresh()

                SQLServer.Stop()
                SQLServer.WaitForStatus(ServiceControllerStatus.Stopped)
                SQLServer.Refresh()
                SQLServer.Start()
                SQLServer.WaitForStatus(ServiceControllerStatus.Running)
                MsgBox("The application will be closed now to change some network settings. Please reopen the application.", MsgBoxStyle.Information, "Alert")
                End
            Catch ex As Exception
                ' If stopping or starting the engine fails, LoginMode is set back to 1 and the
                ' error is rethrown. The next launch therefore sees 1 again and retries the
                ' switch, while this run ends through RunWorkerCompleted.
                regKey.SetValue("LoginMode", 1, RegistryValueKind.DWord)
                regKey.Close()
                Throw
            End Try
        End If
        regKey.Close()

        ' Enables the login on every launch. This point is reached only when LoginMode was not 1,
        ' because the switch branch either ends the process or rethrows.
        cmd.CommandText = "ALTER LOGIN UserPeldevoDoctor ENABLE"
        cmd.CommandType = CommandType.Text
        cmd.ExecuteScalar()
        cmd.Dispose()

        Finally
            ' Closes the connection whether the statements succeed or throw.
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the schema version and walks a chain of If blocks. Each block applies one version's
    ''' changes, writes the next version into VERSION, and sets StrVersion so the following block
    ''' matches. The blocks are separate Ifs rather than ElseIf, so one run passes through as many
    ''' steps as apply. Only the 14.66 step ends the process, and the next launch resumes at 14.70.
    ''' Matching is by exact text, so a VersionCount outside the chain, for example 14.5, triggers
    ''' no step. Statements run one at a time without a transaction, and VERSION advances only at
    ''' the end of each block.
    ''' </summary>
    Private Sub Updater()
        Dim Connection As New SqlConnection
        ' Connects to the local instance with the SQL login created by DBAttacher. This first
        ' connection is used to find the version and, from 14.70 on, the server named in
        ' FORMATSERVER.
        Connection.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        Connection.Open()
        Try

        Dim cmd As SqlCommand = Connection.CreateCommand
        cmd.CommandText = "SELECT * FROM VERSION"
        Dim dr As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' The UPDATE VERSION statements below have no WHERE clause, so every row gets the same
        ' value; only the first row is read here. If VERSION is empty, Read returns False and the
        ' column access throws.
        dr.Read()
        StrVersion = dr("VersionCount").ToString
        dr.Close()

        ' Val reads the leading number with a period as the decimal separator in any culture. So
        ' 14.70 gives 14.7 and enters this branch, while 14.66 gives 14.66 and stays on the local
        ' connection. That matters because FORMATSERVER is created only by the 14.66 step.
        If Val(StrVersion) >= 14.7 Then
            cmd.CommandText = "SELECT * FROM FORMATSERVER"
            dr = cmd.ExecuteReader
            cmd.Dispose()
            ' If FORMATSERVER has no row, ServerName and DataLocation keep whatever values they
            ' already held.
            If dr.Read Then
                ServerName = CType(dr("ServerName"), String)
                DataLocation = CType(dr("DataLocation"), String)
            End If
            dr.Close()

            Connection.Close()
            ' Reconnects to the server named in FORMATSERVER and reads the version again from that
            ' server's database, so the upgrade chain below runs against it. With ServerName set
            ' to LocalHost, this is the same instance as before.
            Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName _
                                          & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
            Connection.Open()

            cmd = Connection.CreateCommand
            cmd.CommandText = "SELECT * FROM VERSION"
            dr = cmd.ExecuteReader
            cmd.Dispose()
            dr.Read()
            StrVersion = dr("VersionCount").ToString
            dr.Close()
        End If

        If StrVersion = "14" Then
            ' New columns are added first and then filled for existing rows, because ALTER TABLE
            ' ADD leaves them NULL. This add-then-update pattern repeats in most later steps.
            cmd.CommandText = "ALTER TABLE MEDICINE ADD Frequency VARCHAR(10), AfBf VARCHAR(5), Duration varchar(5)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDICINE SET Frequency='-'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDICINE SET AfBf='-'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDICINE SET Duration='-'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT ADD PrescType VARCHAR(15)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE FORMAT SET PrescType='Categorized'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE TREATMENTDONE ALTER COLUMN Treatment VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.1'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.1"
        End If
        If StrVersion = "14.1" Then
            ' This step changes only the version text. Such steps keep the chain connected,
            ' because each later block matches the exact text the previous one wrote.
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.11'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.11"
        End If
        If StrVersion = "14.11" Then
            cmd.CommandText = "ALTER TABLE FORMAT ADD Company VARCHAR(5)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE FORMAT SET Company='True'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' The CaseDetail column is removed from APQ in the same step that drops the
            ' EDITCASEDETAIL and CASEDETAIL tables.
            cmd.CommandText = "ALTER TABLE APQ DROP COLUMN CaseDetail"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "DROP TABLE EDITCASEDETAIL"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "DROP TABLE CASEDETAIL"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE PATIENT ALTER COLUMN ContactNumber VARCHAR(35)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.2'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.2"
        End If

        If StrVersion = "14.2" Then
            ' These three tables are replaced in the 14.50 step, which copies their rows into new
            ' EDIT tables and then drops them.
            cmd.CommandText = "CREATE TABLE EDITTRTAPP(Treatment VARCHAR(30) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITTRTPLAN(Treatment VARCHAR(30) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITTRTDONE(Treatment VARCHAR(30) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE APQ ADD Instruction SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APQ SET Instruction=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' INSTRUCTION rows are removed together with their CHECKUP row through ON DELETE
            ' CASCADE.
            cmd.CommandText = "CREATE TABLE INSTRUCTION(CheckupNumber VARCHAR(10) CONSTRAINT FK_INSTTRUCTION_CHECKUP FOREIGN KEY REFERENCES CHECKUP(CheckupNumber)ON DELETE CASCADE, Instruct VARCHAR(30))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.3'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.3"
        End If
        If StrVersion = "14.3" Then
            ' EDITOBS and EDITDIA are also copied into new tables and dropped in the 14.50 step.
            cmd.CommandText = "CREATE TABLE EDITOBS(Obs VARCHAR(30) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITDIA(Dia VARCHAR(30) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT ADD DoctorType VARCHAR(20), PrintPreview VARCHAR(5)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE FORMAT SET DoctorType='Other', PrintPreview='True'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.31'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.31"
        End If
        If StrVersion = "14.31" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.4'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.4"
        End If
        If StrVersion = "14.4" Then
            ' CHIEFCOMPLAINT starts out linked to PATIENT by PatientID. The 14.73 step moves it
            ' onto BASECASE and drops that column.
            cmd.CommandText = "CREATE TABLE CHIEFCOMPLAINT(PatientID VARCHAR(10) CONSTRAINT FK_CHIEFCOMPLAINT_PATIENT FOREIGN KEY REFERENCES PATIENT(PatientID)ON DELETE CASCADE, Complaint VARCHAR(30))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE APQ ADD Complaint SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APQ SET Complaint=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.41'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.41"
        End If
        If StrVersion = "14.41" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.42'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.42"
        End If
        If StrVersion = "14.42" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.43'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.43"
        End If
        If StrVersion = "14.43" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.44'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.44"
        End If
        If StrVersion = "14.44" Then
            cmd.CommandText = "ALTER TABLE FORMAT ADD ReportSize VARCHAR(10)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' ReportSize is seeded from the existing BillSize of each FORMAT row. Both columns
            ' later move to FORMATPRINT in the 14.64 step.
            cmd.CommandText = "UPDATE FORMAT SET ReportSize=BillSize"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE MEDICINE ADD Rate FLOAT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE PRESCRIPTION ADD QTY FLOAT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE PRESCRIPTION ADD Rate FLOAT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Existing medicines and prescriptions start with a zero rate and quantity instead of
            ' NULL.
            cmd.CommandText = "UPDATE MEDICINE Set Rate=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE PRESCRIPTION Set Qty=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE PRESCRIPTION Set Rate=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.45'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.45"
        End If
        If StrVersion = "14.45" Then
            cmd.CommandText = "ALTER TABLE INSTRUCTION ALTER COLUMN Instruct VARCHAR(100)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.46'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.46"
        End If
        If StrVersion = "14.46" Then
            cmd.CommandText = "ALTER TABLE FORMAT ADD HeaderInvoice SMALLINT, HeaderCheckup SMALLINT, HeaderReport SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' All three header flags start at 1 for existing FORMAT rows.
            cmd.CommandText = "UPDATE FORMAT SET HeaderInvoice=1, HeaderCheckup=1, HeaderReport=1"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE TREATMENTDONE ALTER COLUMN Treatment VARCHAR(100)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE MEDICINE ALTER COLUMN Frequency VARCHAR(20)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE PRESCRIPTION ALTER COLUMN Period VARCHAR(50)"
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.47'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.47"
        End If
        If StrVersion = "14.47" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.48'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.48"
        End If
        If StrVersion = "14.48" Then
            cmd.CommandText = "ALTER TABLE CHIEFCOMPLAINT ALTER COLUMN Complaint VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.49'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.49"
        End If
        If StrVersion = "14.49" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.50'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.50"
        End If
        If StrVersion = "14.50" Then
            ' The new list tables are created first, the old rows are copied across, and only then
            ' are the old tables dropped; reversing that order would lose the stored lists.
            ' EDITINVEST, EDITINSTRUCT, EDITOBSREG and EDITDIAREG start empty.
            cmd.CommandText = "CREATE TABLE EDITINVEST(Invest VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITINSTRUCT(Instruct VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITOBSVALUE(Obs VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITOBSREG(Obs VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITDIAVALUE(Dia VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITDIAREG(Dia VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITAPPTRT(Treatment VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITPLANTRT(Treatment VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITDONETRT(Treatment VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "INSERT INTO EDITOBSVALUE SELECT Obs FROM EDITOBS"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' INSERT ... SELECT * works here because each old and new table has a single column.
            cmd.CommandText = "INSERT INTO EDITDIAVALUE SELECT * FROM EDITDIA"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO EDITAPPTRT SELECT * FROM EDITTRTAPP"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO EDITDONETRT SELECT * FROM EDITTRTDONE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO EDITPLANTRT SELECT * FROM EDITTRTPLAN"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Drops all five old tables in one statement, after every copy above has run.
            cmd.CommandText = "DROP TABLE EDITOBS, EDITDIA, EDITTRTAPP, EDITTRTPLAN, EDITTRTDONE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Widens the stored observation, investigation, diagnosis and treatment plan columns
            ' to 50 characters, the width of the new list tables.
            cmd.CommandText = "ALTER TABLE OBSERVATION ALTER Column Region VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE OBSERVATION ALTER Column Value VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE INVESTIGATION ALTER Column Invest VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE DIAGNOSIS ALTER Column Region VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE DIAGNOSIS ALTER Column Value VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE TREATMENTPLAN ALTER Column Treatment VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION Set VersionCount='14.51'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.51"
        End If


        If StrVersion = "14.51" Then
            ' TREATMENTDATA is created without a foreign key. The 14.60 step adds one after
            ' removing rows that have no matching checkup.
            cmd.CommandText = "CREATE TABLE TREATMENTDATA(CheckupNumber VARCHAR(10), TrtData1 VARCHAR(20), TrtData2 VARCHAR(20), TrtData3 VARCHAR(20), TrtData4 VARCHAR(20))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE FORMATCHECKUP(Obs1 VARCHAR(15), Obs2 VARCHAR(15), Dia1 VARCHAR(15), Dia2 VARCHAR(15), TrtData1 VARCHAR(15), TrtData2 VARCHAR(15), TrtData3 VARCHAR(15), TrtData4 VARCHAR(15))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' FORMATCHECKUP gets a single row of default caption text.
            cmd.CommandText = "INSERT INTO FORMATCHECKUP VALUES('Region','Value','Region','Value','Column1','Column2','Column3','Column4')"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE APQ ADD TreatmentData SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APQ SET TreatmentData=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.52'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.52"
        End If

        If StrVersion = "14.52" Then
            cmd.CommandText = "ALTER TABLE PATIENT ADD PGroup VARCHAR(30)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE PATIENT SET PGroup='-'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.53'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.53"
        End If

        If StrVersion = "14.53" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.54'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.54"
        End If

        If StrVersion = "14.54" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.55'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.55"
        End If
        If StrVersion = "14.55" Then
            cmd.CommandText = "ALTER TABLE PATIENT ADD PrimaryContact VARCHAR(10)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' PrimaryContact is filled with an empty string for existing patients, not '-'.
            cmd.CommandText = "UPDATE PATIENT SET PrimaryContact=''"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE USERMASTER ADD Msg SMALLINT, RegNo VARCHAR(12)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Msg is set to 1 for users whose Type is Admin and 0 for everyone else. The 14.72
            ' step sets Trans the same way.
            cmd.CommandText = "UPDATE USERMASTER SET RegNo='-', Msg= CASE WHEN Type='Admin' THEN 1 ELSE 0 END"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "CREATE TABLE FORMATSMS(DocName VARCHAR(15), DocMail VARCHAR(35), DocPh VARCHAR(12))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO FORMATSMS VALUES('The Doctor','-','-')"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE SMSMASTER(RegTime DATETIME, PDKey VARCHAR(15), PCDKey VARCHAR(20))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE CONTACTS(Name VARCHAR(30) PRIMARY KEY, ContactNumber VARCHAR(13), ConGroup VARCHAR(20))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.60'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.60"
        End If

        If StrVersion = "14.60" Then
            ' Rows without a matching checkup are removed first, because adding a foreign key
            ' checks existing rows and would fail on any CheckupNumber that is not in CHECKUP.
            cmd.CommandText = "DELETE FROM TREATMENTDATA WHERE CheckupNumber NOT IN (SELECT CheckupNumber FROM CHECKUP)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE TREATMENTDATA ADD CONSTRAINT FK_TRETMENTDATA_CHECKUP FOREIGN KEY(CheckupNumber) REFERENCES CHECKUP(CheckupNumber)ON DELETE CASCADE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.61'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.61"
        End If

        If StrVersion = "14.61" Then
            ' The composite key on Name, ContactNumber and ConGroup lets one name appear with
            ' several numbers or groups. CONTACTS, with its Name-only key, is dropped only after
            ' its rows are copied.
            cmd.CommandText = "CREATE TABLE CONTACTLIST(Name VARCHAR(30), ContactNumber VARCHAR(13), ConGroup VARCHAR(20), PRIMARY KEY(Name,ContactNumber,ConGroup))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO CONTACTLIST SELECT Name,ContactNumber,ConGroup FROM CONTACTS"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "DROP TABLE CONTACTS"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.62'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.62"
        End If

        If StrVersion = "14.62" Then
            ' MEDCERTIFICATE rows are deleted together with their checkup. Existing FORMAT rows
            ' get '-' as Place.
            cmd.CommandText = "CREATE TABLE MEDCERTIFICATE(CheckupNumber VARCHAR(10) CONSTRAINT FK_MEDCERTIFICATE_CHECKUP FOREIGN KEY REFERENCES CHECKUP(CheckupNumber)ON DELETE CASCADE, DocName VARCHAR(30), RegNo VARCHAR(15), PatName VARCHAR(30), Sex VARCHAR(7), TrtDisease VARCHAR(30), TrtDate DATETIME, FromDate DATETIME, ToDate DATETIME, SugRest VARCHAR(10), NowDate DATETIME, Place VARCHAR(20))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT ADD Place VARCHAR(20)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE FORMAT SET Place='-'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.63'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.63"
        End If
        If StrVersion = "14.63" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.64'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.64"
        End If

        If StrVersion = "14.64" Then
            cmd.CommandText = "ALTER TABLE MEDCERTIFICATE ADD MedCertiContent VARCHAR(750)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDCERTIFICATE SET MedCertiContent=''"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Print settings move out of FORMAT into FORMATPRINT. The table is created, each
            ' FORMAT row is copied with all four margins set to Minimum, and only after the copy
            ' are those columns dropped from FORMAT at the end of the block.
            cmd.CommandText = "CREATE TABLE FORMATPRINT(H1 VARCHAR(100), H2 VARCHAR(100), H3 VARCHAR(100), H4 VARCHAR(100), H5 VARCHAR(150), BillSize VARCHAR(10), Footer TEXT, Company VARCHAR(5), PrintPreview VARCHAR(5), ReportSize VARCHAR(10), HeaderInvoice SMALLINT, HeaderCheckup SMALLINT, HeaderReport SMALLINT, MrgTop VARCHAR(10), MrgBtm VARCHAR(10), MrgLeft VARCHAR(10), MrgRight VARCHAR(10))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO FORMATPRINT SELECT H1,H2,H3,H4,H5,BillSize,Footer,Company,PrintPreview,ReportSize,HeaderInvoice,HeaderCheckup,HeaderReport,'Minimum' AS MrgTop,'Minimum' AS MrgBtm,'Minimum' AS MrgLeft,'Minimum' AS MrgRight FROM FORMAT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT ADD AutoBackupLocation VARCHAR(MAX)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' The backup location is a folder inside the application folder, with single quotes
            ' doubled as in the attach statement.
            cmd.CommandText = "UPDATE FORMAT SET AutoBackupLocation='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Backup of PELDEVO DOCTOR'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT DROP COLUMN H1, H2, H3, H4, H5, BillSize, Footer, Company, PrintPreview, ReportSize, HeaderInvoice, HeaderCheckup, HeaderReport"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.65'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.65"
        End If

        If StrVersion = "14.65" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.66'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.66"
        End If

        If StrVersion = "14.66" Then
            ' FORMATSERVER gets one row pointing at LocalHost and this application's Data folder.
            ' The shared ServerName and DataLocation values are set to match for the rest of this
            ' run.
            cmd.CommandText = "CREATE TABLE FORMATSERVER(ServerName VARCHAR(20), DataLocation VARCHAR(MAX))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO FORMATSERVER VALUES('LocalHost','" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data')"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ServerName = "LocalHost"
            DataLocation = My.Application.Info.DirectoryPath & "\Data"
            cmd.CommandText = "ALTER TABLE FORMATSERVER ADD AutoBackupLocation VARCHAR(MAX)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' The backup location in FORMATSERVER is written fresh from the application folder
            ' rather than copied from FORMAT, and then the FORMAT column is dropped.
            cmd.CommandText = "UPDATE FORMATSERVER SET AutoBackupLocation='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Backup of PELDEVO DOCTOR'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMAT DROP COLUMN AutoBackupLocation"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Writes 14.70 but leaves StrVersion at 14.66 and ends the process. On the next launch
            ' Val gives 14.7, so the FORMATSERVER branch above runs before the chain resumes at
            ' the 14.70 step.
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.70'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            MsgBox("The application will be closed now to change some version settings. Please reopen the application.", MsgBoxStyle.Information, "Alert")
            End
        End If


        If StrVersion = "14.70" Then
            cmd.CommandText = "CREATE TABLE EDITREVIEW(Review VARCHAR(30))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Seeds the two new editable lists with the distinct values already stored in
            ' PATIENTREVIEW and CHIEFCOMPLAINT.
            cmd.CommandText = "INSERT INTO EDITREVIEW SELECT DISTINCT(Review) FROM PATIENTREVIEW"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "CREATE TABLE EDITCOMPLAINT(Complaint VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "INSERT INTO EDITCOMPLAINT SELECT DISTINCT(Complaint) FROM CHIEFCOMPLAINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE APPOINTMENT ALTER COLUMN Treatment VARCHAR(50)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.71'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.71"
        End If

        If StrVersion = "14.71" Then
            ' Dur holds the appointment length as a number of minutes. It replaces the text
            ' Duration column, which is dropped at the end of this block.
            cmd.CommandText = "ALTER TABLE APPOINTMENT ADD Dur SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' Strips the dot from values not in hours and then swaps the unit for "0" before
            ' dividing by 10, which leaves only the digits. Hour values are read as a decimal and
            ' multiplied by 60. Examples: "30mins" becomes "300" and then 30; "2hrs" gives 120;
            ' "1.5hrs" gives 90. An empty value gives 0, and values of any other shape leave Dur
            ' NULL.
            cmd.CommandText = "UPDATE APPOINTMENT SET Duration=REPLACE(Duration,'.','') WHERE Duration NOT LIKE '%hrs'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APPOINTMENT SET Dur=0 WHERE Duration LIKE ''"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APPOINTMENT SET Dur=CONVERT(INT,REPLACE(Duration,'mins','0'))/10 WHERE Duration LIKE '%mins'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APPOINTMENT SET Dur=CONVERT(INT,CONVERT(FLOAT,REPLACE(Duration,'hrs',''))*60) WHERE Duration LIKE '%hrs'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Duration is dropped only after the three UPDATEs that read it have run.
            cmd.CommandText = "ALTER TABLE APPOINTMENT DROP COLUMN Duration"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.72'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.72"
        End If

        If StrVersion = "14.72" Then
            cmd.CommandText = "ALTER TABLE USERMASTER ADD Trans SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Trans follows the same rule as Msg: 1 for Admin users, 0 for everyone else.
            cmd.CommandText = "UPDATE USERMASTER SET Trans= CASE WHEN Type='Admin' THEN 1 ELSE 0 END"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.73'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.73"
        End If

        If StrVersion = "14.73" Then
            cmd.CommandText = "CREATE TABLE BASECASE(CaseNumber VARCHAR(10) PRIMARY KEY, PatientID VARCHAR(10) CONSTRAINT FK_BASECASE_PATIENT FOREIGN KEY REFERENCES PATIENT(PatientID)ON DELETE CASCADE, CaseTopic VARCHAR(30), RefBy VARCHAR(30), TrtDoctor VARCHAR(30))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Each existing patient gets one case whose CaseNumber equals its PatientID; patient
            ' P001 gets case P001. This lets CHECKUP and CHIEFCOMPLAINT rows be linked to their
            ' patient's case by copying PatientID, so the cases must exist before those updates.
            cmd.CommandText = "INSERT INTO BASECASE(CaseNumber,PatientID,CaseTopic,RefBy,TrtDoctor) SELECT PatientID, PatientID, '-', '-', '-' FROM PATIENT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' The old patient foreign key is dropped before the case key is added. CHECKUP keeps
            ' its PatientID column, while CHIEFCOMPLAINT loses its own once the copy is done.
            cmd.CommandText = "ALTER TABLE CHECKUP DROP FK_CHECKUP_PATIENT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE CHECKUP ADD CaseNumber VARCHAR(10) CONSTRAINT FK_CHECKUP_BASECASE FOREIGN KEY REFERENCES BASECASE(CaseNumber)ON DELETE CASCADE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE CHECKUP SET CaseNumber=PatientID"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE CHIEFCOMPLAINT DROP FK_CHIEFCOMPLAINT_PATIENT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE CHIEFCOMPLAINT ADD CaseNumber VARCHAR(10) CONSTRAINT FK_CHIEFCOMPLAINT_BASECASE FOREIGN KEY REFERENCES BASECASE(CaseNumber)ON DELETE CASCADE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE CHIEFCOMPLAINT SET CaseNumber=PatientID"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE CHIEFCOMPLAINT DROP COLUMN PatientID"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "ALTER TABLE APQ ADD TrtDoctor SMALLINT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APQ SET TrtDoctor=1"
            cmd.ExecuteNonQuery()
            cmd.Dispose()


            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.74'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.74"
        End If

        If StrVersion = "14.74" Then
            cmd.CommandText = "ALTER TABLE EDITAPPTRT ADD Limit INT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Every existing treatment entry gets a Limit of -1.
            cmd.CommandText = "UPDATE EDITAPPTRT SET Limit=-1"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' BLOCKAPP is keyed by date and ID together, so the same ID may be used on different
            ' dates.
            cmd.CommandText = "CREATE TABLE BLOCKAPP(AppDate DATE, FromTime DATETIME, TillTime DATETIME, Reason VARCHAR(30), ID INT, PRIMARY KEY(AppDate, ID))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.75'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.75"
        End If

        If StrVersion = "14.75" Then
            cmd.CommandText = "CREATE TABLE DEMO(DemoCount SMALLINT)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' DEMO starts with a single row holding 0.
            cmd.CommandText = "INSERT INTO DEMO VALUES(0)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.76'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.76"
        End If
        If StrVersion = "14.76" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='14.80'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "14.80"
        End If
        If StrVersion = "14.80" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.00'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.00"
        End If
        If StrVersion = "15.00" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.01'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.01"
        End If
        If StrVersion = "15.01" Then
            cmd.CommandText = "ALTER TABLE OTHERDETAILS DROP COLUMN RefBy"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.02'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.02"
        End If
        If StrVersion = "15.02" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.03'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.03"
        End If
        If StrVersion = "15.03" Then
            cmd.CommandText = "ALTER TABLE PATIENT ADD Note TEXT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE PATIENT SET Note=''"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.10'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.10"
        End If
        If StrVersion = "15.10" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.11'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.11"
        End If
        If StrVersion = "15.11" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.12'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.12"
        End If
        If StrVersion = "15.12" Then
            cmd.CommandText = "ALTER TABLE PATIENT ADD DOB DATE"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' Age becomes a date of birth by subtracting the rounded age in years from the current
            ' date. An Age of 29.6 rounds to 30 and gives today minus 30 years. Rows whose Age is
            ' not numeric get today's date, and Age is dropped only after both updates.
            cmd.CommandText = "UPDATE PATIENT SET DOB=DATEADD(year, CONVERT(SMALLINT, ROUND(Age,0))*(-1), GETDATE()) WHERE ISNUMERIC(Age)=1"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE PATIENT SET DOB=GETDATE() WHERE ISNUMERIC(Age)=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE PATIENT DROP COLUMN Age"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "CREATE TABLE EDITCASETOPIC(CaseTopic VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' The old primary key is removed first so that the new ID column can become the key.
            ' Adding an IDENTITY(1,1) column numbers the existing rows from 1 upward.
            cmd.CommandText = "ALTER TABLE MEDICINE DROP CONSTRAINT PK_MEDICINE_1"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE MEDICINE ADD ID INT IDENTITY(1,1) NOT NULL"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE MEDICINE ADD CONSTRAINT PK_MEDICINE_ID PRIMARY KEY(ID)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.20'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.20"
        End If
        If StrVersion = "15.20" Then
            cmd.CommandText = "CREATE TABLE EDITFREQUENCY(Frequency VARCHAR(20) PRIMARY KEY)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' EDITFREQUENCY is seeded with eight fixed entries, and its primary key rejects
            ' duplicates.
            cmd.CommandText = "INSERT INTO EDITFREQUENCY(Frequency) VALUES ('0-0-1'),('0-1-0'),('0-1-1'),('1-0-0'),('1-0-1'),('1-1-0'),('1-1-1'),('S.O.S')"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.21'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.21"
        End If

        If StrVersion = "15.21" Then
            ' PATIENTALLERGY rows are deleted together with their patient. DefaultAllergy starts
            ' as an empty string.
            cmd.CommandText = "CREATE TABLE PATIENTALLERGY(PatientID VARCHAR(10) CONSTRAINT FK_PATIENTALLERGY_PATIENT FOREIGN KEY REFERENCES PATIENT(PatientID)ON DELETE CASCADE, Allergy VARCHAR(30))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "ALTER TABLE FORMATCHECKUP ADD DefaultAllergy VARCHAR(30)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE FORMATCHECKUP SET DefaultAllergy=''"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='15.50'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "15.50"
        End If

        If StrVersion = "15.50" Then
            cmd.CommandText = "UPDATE VERSION SET VersionCount='16.10'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "16.10"
        End If

        If StrVersion = "16.10" Then
            cmd.CommandText = "CREATE TABLE EDITADDRESS(ShortName VARCHAR(20) PRIMARY KEY, Address VARCHAR(50))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='16.11'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "16.11"
        End If

        If StrVersion = "16.11" Then
            cmd.CommandText = "ALTER TABLE APQ ADD PcrbFees BIT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE APQ SET PcrbFees=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' The version jumps from 16.11 straight to 17.11. The chain only needs each block to
            ' write the exact text that the next block tests.
            cmd.CommandText = "UPDATE VERSION SET VersionCount='17.11'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "17.11"
        End If

        If StrVersion = "17.11" Then
            cmd.CommandText = "ALTER TABLE MEDICINE ADD FixedRate BIT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDICINE SET FixedRate=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "UPDATE VERSION SET VersionCount='18.11'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "18.11"
        End If

        If StrVersion = "18.11" Then
            cmd.CommandText = "ALTER TABLE MEDICINE ADD Stock FLOAT"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd.CommandText = "UPDATE MEDICINE SET Stock=0"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            cmd.CommandText = "CREATE TABLE PURCHASE(PurchaseNumber VARCHAR(10) NOT NULL PRIMARY KEY, BillTime DATETIME, BillNumber VARCHAR(20), Name VARCHAR(50), Phone VARCHAR(15), TIN VARCHAR(20), Address VARCHAR(100), InterState BIT, Discount FLOAT, Tax FLOAT, RoundOff FLOAT, Total FLOAT)"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            ' PURCHASEITEMS references PURCHASE without ON DELETE CASCADE, so a purchase cannot be
            ' deleted while it still has items.
            cmd.CommandText = "CREATE TABLE PURCHASEITEMS(PurchaseNumber VARCHAR(10), Item VARCHAR(30), Qty FLOAT, Unit VARCHAR(10), Rate FLOAT, Discount FLOAT, TaxPercent FLOAT, TaxAmount FLOAT, Amount FLOAT, CONSTRAINT FK_PURCHASE_PURCHASEITEMS FOREIGN KEY (PurchaseNumber) REFERENCES PURCHASE(PurchaseNumber))"
            cmd.ExecuteNonQuery()
            cmd.Dispose()

            ' 18.12 is the last step and the value that splash_FormClosing and the check below
            ' compare against. A further step would go after this block, and both 18.12
            ' comparisons would then need its new final value.
            cmd.CommandText = "UPDATE VERSION SET VersionCount='18.12'"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            StrVersion = "18.12"
        End If

        ' This label is set on the UI thread.
        Me.Invoke(New MethodInvoker(Sub() lblVersion.Text = "Version : " & StrVersion))

        Finally
            ' Runs even when a step throws, so the connection is closed before the error reaches
            ' RunWorkerCompleted.
            Connection.Close()
        End Try
        ' Any value other than 18.12 means the chain did not reach its end. That includes a
        ' VersionCount the chain does not recognise, such as a number above 18.12. In that case
        ' the user is offered Update.exe.
        If StrVersion <> "18.12" Then
            If MsgBox("You are running an outdated version. Are you sure want to update?", MsgBoxStyle.YesNo, "Update Required") = MsgBoxResult.Yes Then
                Try
                    ' Any running process named Update is stopped first, and errors while stopping
                    ' it are ignored.
                    For Each p As Process In Process.GetProcessesByName("Update")
                        p.Kill()
                    Next
                Catch ex As Exception

                End Try
                ' Starts Update.exe from the application folder. The process ends whether the user
                ' answers Yes or No, so DoWork returns normally only when the version is 18.12.
                Process.Start(My.Application.Info.DirectoryPath & "\Update.exe")
                End
            Else
                End
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs on the UI thread after DoWork returns or throws. An error is shown and the application
    ''' ends; otherwise the timer starts and its tick shows reg. Paths in DoWork that call End never
    ''' reach this handler.
    ''' </summary>
    Private Sub BackgroundUpdater_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundUpdater.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message, MsgBoxStyle.Critical, "Alert")
            End
        End If
        Timerr.Start()
    End Sub
End Class
