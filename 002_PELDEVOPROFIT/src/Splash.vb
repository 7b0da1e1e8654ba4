' Shows a borderless splash window with a marquee progress bar while a background worker prepares
' the machine for the application. On load the worker runs these steps in order: regional format
' settings, SQL Server Express registry and service configuration, database attach and login
' setup, then UpDater. The administrator steps edit HKLM keys and start services. Two paths end
' the process with End after starting or restarting the SQL Server service and ask the user to
' reopen the application. When the Timer ticks it hands over to reg and closes the splash, but
' FormClosing cancels the close unless StrVersion holds the expected version string.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.ApplicationServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class splash
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Form is disposed even if disposing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(splash))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.BackgroundUpdater = New System.ComponentModel.BackgroundWorker()
        Me.progressSplash = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 5000
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVersion.Location = New System.Drawing.Point(0, 4)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(299, 22)
        Me.lblVersion.TabIndex = 0
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BackgroundUpdater
        '
        '
        'progressSplash
        '
        Me.progressSplash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.progressSplash.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.progressSplash.Location = New System.Drawing.Point(-2, 29)
        Me.progressSplash.Name = "progressSplash"
        Me.progressSplash.Size = New System.Drawing.Size(305, 5)
        Me.progressSplash.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.progressSplash.TabIndex = 1
        '
        'splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.start
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(300, 425)
        Me.Controls.Add(Me.progressSplash)
        Me.Controls.Add(Me.lblVersion)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = My.Resources.Resources.iconSmall
        Me.Name = "splash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELDEVO PROFIT"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' WithEvents is required so the Handles clauses below can bind to these controls' events.
    ''' </summary>
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents BackgroundUpdater As System.ComponentModel.BackgroundWorker
    Friend WithEvents progressSplash As System.Windows.Forms.ProgressBar

    ''' <summary>
    ''' The only shown use is the FormClosing check, where any value other than the exact version
    ''' string keeps the form from closing.
    ''' </summary>
    Private StrVersion As String

    ''' <summary>
    ''' P/Invoke used by RecoverSettings to load the barcode font file into the current session. The
    ''' return value is the number of fonts added.
    ''' </summary>
    <DllImport("gdi32", EntryPoint:="AddFontResource")> _
    Public Shared Function AddFontResource(ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Takes window handles and parameters as 32-bit integers. RecoverSettings passes it fixed
    ''' literal arguments after loading the font.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As Int32, ByVal Msg As UInt32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    End Function

    ''' <summary>
    ''' Writes the font entry to the "fonts" profile section so the font is still registered after
    ''' the session ends.
    ''' </summary>
    Public Declare Function WriteProfileString Lib "kernel32.dll" Alias "WriteProfileString" (ByVal lpszSection As String, ByVal lpszKeyName As String, ByVal lpszString As String) As Integer

    ''' <summary>
    ''' The timer is stopped first so the handover to reg runs only once, even if the close is
    ''' cancelled.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Timer.Stop()
        reg.Show()
        Me.Close()
    End Sub
    Private Sub splash_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If StrVersion <> "18.31" Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' The timer is stopped so it cannot fire while the background setup is still running.
    ''' Cross-thread checks are turned off because the worker thread's code may touch form controls
    ''' directly.
    ''' </summary>
    Private Sub splash_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Timer.Stop()
        CheckForIllegalCrossThreadCalls = False
        BackgroundUpdater.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' The order matters: services and registry settings must be in place before DBAttacher
    ''' connects, and DBAttacher must attach the database before anything later uses it. Exceptions
    ''' thrown here are caught by the BackgroundWorker rather than crashing the UI thread.
    ''' </summary>
    Private Sub BackgroundUpdater_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundUpdater.DoWork
        TimeSetting()
        RecoverSettings()
        DBAttacher()
        UpDater()
    End Sub

    ''' <summary>
    ''' These values are written to the current user's regional settings: day, full month name and
    ''' four-digit year for both date formats, 12-hour time with seconds and AM/PM, and the "3:2:0"
    ''' digit grouping. Because they are per-user values, no administrator rights are needed.
    ''' </summary>
    Private Sub TimeSetting() 'Regolazioni regionali sui settaggi della macchina
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortDate", "dd MMMM yyyy")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sLongDate", "dd MMMM yyyy")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sShortTime", "hh:mm:ss tt")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sTimeFormat", "hh:mm:ss tt")
        Registry.SetValue("HKEY_CURRENT_USER\Control Panel\International", "sGrouping", "3:2:0")
    End Sub
    Private Sub RecoverSettings() 'Recupero dei settagi del server
        ' Every step below writes under HKLM or controls services, so it is skipped for users who
        ' are not administrators.
        If Not My.User.IsInRole(BuiltInRole.Administrator) Then Exit Sub
        Dim Registry1 As RegistryKey = Registry.LocalMachine.OpenSubKey("System\\CurrentControlSet\\Services\\SQLBrowser", True)
        ' GetValue returns Nothing when a value is missing. A missing value compares as different,
        ' so the value gets written. Start 2 sets the service to start automatically.
        If Registry1.GetValue("ObjectName") <> "NT AUTHORITY\NetworkService" Then Registry1.SetValue("ObjectName", "NT AUTHORITY\NetworkService", RegistryValueKind.[String])
        If Registry1.GetValue("Start") <> 2 Then Registry1.SetValue("Start", 2, RegistryValueKind.DWord)
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("System\\CurrentControlSet\\Services\\MSSQL$SQLEXPRESS", True)
        If Registry1.GetValue("ObjectName") <> "NT AUTHORITY\NetworkService" Then Registry1.SetValue("ObjectName", "NT AUTHORITY\NetworkService", RegistryValueKind.[String])
        If Registry1.GetValue("Start") <> 2 Then Registry1.SetValue("Start", 2, RegistryValueKind.DWord)
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\FileStream", True)
        ' LastChange is deleted only when it exists, because DeleteValue on a missing value would
        ' throw.
        If Not IsNothing(Registry1.GetValue("LastChange")) Then Registry1.DeleteValue("LastChange")
        If Registry1.GetValue("ShareName") <> "SQLEXPRESS" Then Registry1.SetValue("ShareName", "SQLEXPRESS", RegistryValueKind.[String])
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Np", True)
        If Registry1.GetValue("Enabled") <> 1 Then Registry1.SetValue("Enabled", 1, RegistryValueKind.DWord)
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Sm", True)
        If Registry1.GetValue("Enabled") <> 1 Then Registry1.SetValue("Enabled", 1, RegistryValueKind.DWord)
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Tcp", True)
        If Registry1.GetValue("Enabled") <> 1 Then Registry1.SetValue("Enabled", 1, RegistryValueKind.DWord)
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER\\SuperSocketNetLib\\Tcp\\IPAll", True)
        ' Clearing the dynamic ports and fixing TcpPort at 1433 makes the instance listen on a
        ' fixed TCP port instead of one chosen at startup.
        If Registry1.GetValue("TCPDynamicPorts") <> "" Then Registry1.SetValue("TCPDynamicPorts", "", RegistryValueKind.[String])
        If Registry1.GetValue("TcpPort") <> "1433" Then Registry1.SetValue("TcpPort", "1433", RegistryValueKind.[String])
        Registry1.Close()
        Registry1 = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows NT\\CurrentVersion\\Fonts", True)
        ' The font is installed only when its registry entry is absent, so the install happens
        ' once per machine. The .ttf file must sit in the application directory.
        If Registry1.GetValue("IDAutomationHC39M (TrueType)") Is Nothing Then
            Dim path As String = My.Application.Info.DirectoryPath & "\IDAutomationHC39M.ttf"
            Dim ret As Integer = AddFontResource(path)
            Dim recp As Integer = SendMessage(&HFFFF, &H1D, 0, 0)
            ret = WriteProfileString("fonts", "IDAutomationHC39M (TrueType)", path)
        End If
        Registry1.Close()
        If My.User.IsInRole(BuiltInRole.Administrator) Then  'Se l'utente che utilizza il programma è un amministratore
            Dim WinService As New ServiceController()
            WinService.MachineName = My.Computer.Name
            WinService.ServiceName = "MSSQL$SQLEXPRESS"
            ' If starting the service fails, the exception is swallowed and setup goes on. If it
            ' succeeds, End terminates the whole process right after the message, so the user must
            ' restart the application.
            If WinService.Status <> ServiceControllerStatus.Running Then 'Start the service if it is not running.
                Try
                    WinService.Refresh()
                    WinService.Start()
                    WinService.WaitForStatus(ServiceControllerStatus.Running)
                    MsgBox("The SQLServer was not running. The application is starting the server. Please reopen the application.", MsgBoxStyle.Information, "Alert")
                    End
                Catch ex As Exception

                End Try
            End If
            ' The same controller object is reused for the browser service. Its status is read
            ' fresh for the new service name.
            WinService.ServiceName = "SQLBROWSER"
            If WinService.Status <> ServiceControllerStatus.Running Then 'Start the service if it is not running.
                Try
                    WinService.Refresh()
                    WinService.Start()
                    WinService.WaitForStatus(ServiceControllerStatus.Running)
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub
    Private Sub DBAttacher() 'Effettua operazioni sul database
        Dim sqlStorage As New SqlConnection
        Try
        ' Integrated Security connects as the current Windows user, so this user needs rights to
        ' create databases and logins on the instance.
        sqlStorage.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=TRUE"
        sqlStorage.Open()
        Dim Cmd As SqlCommand = sqlStorage.CreateCommand
        ' The database is attached from Data\Storage.mdf and Storage_Log.ldf only when no database
        ' with that name exists. Single quotes in the path are doubled so the path stays a valid
        ' T-SQL string literal: for example C:\O'Brien\App becomes C:\O''Brien\App.
        Cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASES WHERE [Name]='PROFITSTORAGE') CREATE DATABASE PROFITSTORAGE ON(FILENAME='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Storage.mdf'),(FILENAME='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Storage_Log.ldf') FOR ATTACH"
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        sqlStorage.Close()
        ' The second connection targets PROFITSTORAGE directly, so CREATE USER and
        ' sp_addrolemember act inside that database.
        sqlStorage.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;Integrated Security=TRUE"
        sqlStorage.Open()
        Cmd = sqlStorage.CreateCommand
        Cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='YOUR_DB_PASSWORD'"
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        ' Each create step is guarded by an existence check, so running it again on later startups
        ' does nothing. The sp_addrolemember call below is not guarded.
        Cmd.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit"
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Cmd.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'"
        Cmd.CommandType = System.Data.CommandType.Text
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        Dim Registry1 As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Microsoft SQL Server\\MSSQL10.SQLEXPRESS\\MSSQLSERVER", True)
        ' LoginMode 1 allows Windows logins only and 2 allows mixed mode. The SQL login
        ' UserPeldevoProfit needs mode 2, and the change only applies after a service restart.
        If Registry1.GetValue("LoginMode") = 1 Then
            ' The connection is closed before the service restarts, because a restart would break
            ' it.
            sqlStorage.Close()
            Registry1.SetValue("LoginMode", 2, RegistryValueKind.DWord)
            Dim WinService As New ServiceController()
            WinService.MachineName = My.Computer.Name
            WinService.ServiceName = "MSSQL$SQLEXPRESS"
            Try
                WinService.Refresh()
                WinService.Stop()
                WinService.WaitForStatus(ServiceControllerStatus.Stopped)
                WinService.Refresh()
                WinService.Start()
                WinService.WaitForStatus(ServiceControllerStatus.Running)
                MsgBox("The application will be closed now to change some network settings. Please reopen the application.", MsgBoxStyle.Information, "Alert")
                End
            Catch ex As Exception
                ' If the restart fails, the connection is reopened so ALTER LOGIN below can still
                ' run. The new LoginMode takes effect only at the next service restart.
                sqlStorage.Open()

            End Try
        End If
        Registry1.Close()
        ' Enables the login on every run, whether it was just created or already existed.
        Cmd.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE"
        Cmd.CommandType = System.Data.CommandType.Text
        Cmd.ExecuteNonQuery()
        Cmd.Dispose()
        sqlStorage.Close()
        Finally
            ' Disposes the connection on every path, including exceptions thrown partway through.
            ' Those exceptions still propagate to DoWork.
            sqlStorage.Dispose()
        End Try
    End Sub

End Class
