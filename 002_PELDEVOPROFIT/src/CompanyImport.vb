' Restores a company from a SQL Server backup file into its own local SQL Server Express database
' and records it in the COMPANY table of the storage database. Browse fills in the file path and
' suggests a company name from the file name. Import checks the name, looks it up in COMPANY, and
' asks before replacing an existing company. ImportCompany then adds a COMPANY row only for a new
' company, restores the database into a per-company folder, removes that row again if the restore
' fails, and maps a database user with db_owner rights to a shared login. After a successful
' import the whole application ends.
#Region "Imports"

#End Region
Imports System.IO
Imports System.Data.SqlClient

Public Class CompanyImport

#Region "Form Events"

    Private Sub SMSMySMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes this form.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub SMSBulk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load makes the form an MDI child whether or not the constructor already did.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
    End Sub

#End Region

#Region "Textboxes Events"
    Private Sub txtCompanyName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyName.KeyPress
        ' Only digits (48–57), A–Z (65–90), a–z (97–122), space (32) and Backspace (8) are
        ' accepted; anything else is swallowed with a beep. For example, typing "-" beeps, and
        ' typing "a" enters "A".
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) And Not Asc(e.KeyChar) = 32 And Not e.KeyChar = Chr(8) Then
            e.Handled = True
            Beep()
        Else
            e.KeyChar = UCase(e.KeyChar)
        End If
    End Sub

    Private Sub txtCompanyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyName.TextChanged

    End Sub

#End Region

#Region "Button Events"

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With OpenFileImport
            .Title = "Import Company"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                lblFileLoc.Text = .FileName
                ' Setting Text here does not raise KeyPress, so the suggested name can hold
                ' characters the key filter would reject. For example, "Acme_Trading.bak" becomes
                ' "Acme Trading".
                txtCompanyName.Text = Path.GetFileName(lblFileLoc.Text).Replace(".bak", "").Replace("_", " ")
            End If

        End With
    End Sub
    ''' <summary>
    ''' The backup path is read from lblFileLoc and the name from txtCompanyName. CreateRow is True
    ''' for a new company and False when an existing one is replaced.
    ''' </summary>
    Private Sub ImportCompany(ByVal FPath As String, ByVal FName As String, ByVal CreateRow As Boolean)
        Dim ConnSC As SqlConnection = New SqlConnection
        Dim CommSC As SqlCommand
        Dim StorageConn As String = ""
        Dim NewCompID As Integer = 0
        If CreateRow Then
            ConnSC.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            StorageConn = ConnSC.ConnectionString

            ConnSC.Open()
            CommSC = ConnSC.CreateCommand
            Dim ReaderSC As SqlDataReader

            'get maxid()
            Dim MaxID As Integer
            ' ISNULL turns an empty table into 0, so the first company gets id 1; with ids 1, 2
            ' and 5 the next id is 6.
            CommSC.CommandText = ("SELECT ISNULL(MAX(CompID),0) AS CompID FROM COMPANY")
            ReaderSC = CommSC.ExecuteReader
            CommSC.Dispose()
            If ReaderSC.Read = True Then
                MaxID = ReaderSC("CompID") + 1
            End If
            ReaderSC.Close()


            CommSC.CommandText = "INSERT INTO COMPANY VALUES(@CompID,@CompName,1)"
            CommSC.Parameters.AddWithValue("@CompID", MaxID)
            CommSC.Parameters.AddWithValue("@CompName", txtCompanyName.Text.Trim)
            CommSC.ExecuteNonQuery()
            ' NewCompID stays 0 when no row was added, so the Catch below deletes nothing in that
            ' case.
            NewCompID = MaxID
            CommSC.Dispose()

            ConnSC.Close()
        End If

        Try
        ' Spaces become underscores, so "Acme Trading" uses the folder and database name
        ' "Acme_Trading".
        My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_"))

        ' Windows authentication is used for the server-level RESTORE.
        ConnSC.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
        ConnSC.Open()
        CommSC = ConnSC.CreateCommand
        ' 'Storage' and 'Storage_log' must be the logical file names inside the backup, or the
        ' restore fails. REPLACE is added only when overwriting, so it lets RESTORE overwrite the
        ' existing database.
        CommSC.CommandText = "RESTORE DATABASE @DbName FROM DISK=@Disk WITH MOVE 'Storage' TO @MdfFile, MOVE 'Storage_log' TO @LdfFile"
        If Not CreateRow Then CommSC.CommandText &= ", REPLACE"
        CommSC.Parameters.AddWithValue("@DbName", txtCompanyName.Text.Trim.Replace(" ", "_"))
        CommSC.Parameters.AddWithValue("@Disk", lblFileLoc.Text)
        ' For example: <app folder>\Data\Company\Acme_Trading\Acme_Trading.mdf, with the log file
        ' named Acme_Trading_log.ldf.
        CommSC.Parameters.AddWithValue("@MdfFile", My.Application.Info.DirectoryPath & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_") & "\" & txtCompanyName.Text.Trim.Replace(" ", "_") & ".mdf")
        CommSC.Parameters.AddWithValue("@LdfFile", My.Application.Info.DirectoryPath & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_") & "\" & txtCompanyName.Text.Trim.Replace(" ", "_") & "_log.ldf")
        CommSC.ExecuteNonQuery()
        CommSC.Dispose()
        ConnSC.Close()
        Catch
            ' A COMPANY row added above is taken out again when the restore does not complete.
            If CreateRow AndAlso NewCompID > 0 Then
                Dim ConnDel As New SqlConnection(StorageConn)
                ConnDel.Open()
                Dim CommDel As SqlCommand = ConnDel.CreateCommand
                CommDel.CommandText = "DELETE FROM COMPANY WHERE CompID=@CompID"
                CommDel.Parameters.AddWithValue("@CompID", NewCompID)
                CommDel.ExecuteNonQuery()
                CommDel.Dispose()
                ConnDel.Close()
            End If
            ' Rethrowing means the caller never reaches its success message.
            Throw
        End Try

        ' Single quotes in the name are doubled because it sits inside a quoted Database value.
        ConnSC.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database='" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & "';Integrated Security=SSPI"
        ConnSC.Open()
        CommSC = ConnSC.CreateCommand
        ' Any database user with this name, including one brought in by the backup, is dropped and
        ' then recreated for the server login. The login is created first if it is missing.
        CommSC.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') DROP USER PeldevoProfitUser"
        CommSC.ExecuteScalar()
        CommSC.Dispose()
        CommSC.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='YOUR_DB_PASSWORD'"
        CommSC.ExecuteNonQuery()
        CommSC.Dispose()
        CommSC.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit"
        CommSC.ExecuteNonQuery()
        CommSC.Dispose()
        ' db_owner gives the user full rights in the restored database, and the login is then
        ' enabled.
        CommSC.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'"
        CommSC.CommandType = CommandType.Text
        CommSC.ExecuteNonQuery()
        CommSC.Dispose()
        CommSC.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE"
        CommSC.CommandType = CommandType.Text
        CommSC.ExecuteNonQuery()
        CommSC.Dispose()
        ConnSC.Close()

    End Sub
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        ' The name of the storage database is rejected in any letter case.
        If UCase(txtCompanyName.Text.Trim) = "PROFITSTORAGE" Then
            MsgBox("This company name is invalid. Therefore the company cannot be created.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Invalid Company")
            Exit Sub
        End If
        If txtCompanyName.Text.Trim = "" Or Not File.Exists(lblFileLoc.Text) Then
            MsgBox("Choose a backup file to import.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Import Company")
            Exit Sub
        End If
        Dim ConnSC As New SqlConnection
        Dim CommSC As SqlCommand

        ConnSC.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        ConnSC.Open()
        CommSC = ConnSC.CreateCommand
        ' An exact name match in COMPANY decides between replacing an existing company and
        ' creating a new one.
        CommSC.CommandText = "SELECT CompName FROM COMPANY WHERE CompName = @CompName"
        CommSC.Parameters.AddWithValue("@CompName", txtCompanyName.Text.Trim)
        Dim ReaderSC As SqlDataReader
        ReaderSC = CommSC.ExecuteReader
        CommSC.Dispose()
        ' The reader and connection are closed before the dialog and the import, so closing them
        ' again below has no effect.
        If ReaderSC.Read = True Then
            ReaderSC.Close()
            ConnSC.Close()
            If MsgBox("This company is already existing. Are you sure want to replace it?", MsgBoxStyle.YesNo, "Replace Company") = MsgBoxResult.Yes Then

                ImportCompany(lblFileLoc.Text, Path.GetFileName(lblFileLoc.Text), False)
            Else
                Exit Sub
            End If
        Else
            ImportCompany(lblFileLoc.Text, Path.GetFileName(lblFileLoc.Text), True)
        End If
        ReaderSC.Close()
        ConnSC.Close()

        ' End stops the whole application at once, as the message asks the user to reopen it.
        MsgBox("Company successfully. Reopen PELDEVO PROFIT.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Imported")
        End
    End Sub
#End Region





End Class
