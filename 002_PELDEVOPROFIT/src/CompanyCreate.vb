' Lets the user create a new company: the name is filtered as it is typed, checked against the
' COMPANY table in PROFITSTORAGE, given the next CompID and inserted inside a transaction. Before
' that transaction commits, CompanyCreation restores a template backup into a new database named
' after the company and sets up its database user. On success the whole application ends so the
' user logs in again.
Imports System.Data.SqlClient

Public Class CompanyCreate

#Region "CLOSE TRANSACTION"
    ''' <summary>
    ''' Pressing Escape closes the form without creating anything.
    ''' </summary>
    Private Sub SMSMySMS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region

#Region "LOAD FORMS"
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Load sets the MDI parent again, whether or not MDIMain was visible in the constructor, and
    ''' copies the shared Minimizer setting into the minimize box.
    ''' </summary>
    Private Sub SMSBulk_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer

    End Sub
#End Region

#Region "COMPANY NAME CHECK"
    ''' <summary>
    ''' Only digits (48–57), letters (65–90, 97–122), space (32) and backspace get through; any
    ''' other key is swallowed with a beep. Letters are upper-cased, so typing "a" enters "A". The
    ''' name later becomes a folder name and a database name with spaces turned into underscores.
    ''' </summary>
    Private Sub txtCompanyName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompanyName.KeyPress
        If ((Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And _
            (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And _
            (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) And _
            Asc(e.KeyChar) <> 32 And e.KeyChar <> ControlChars.Back) Then e.Handled = True : Beep() Else e.KeyChar = UCase(e.KeyChar)
    End Sub
#End Region
    Private Sub cmdCreate_Click(sender As Object, e As EventArgs) Handles cmdCreate.Click

        If MsgBox("Once the company is created, it cannot be deleted. Are you sure want to create a new company?", MsgBoxStyle.YesNo, "Create Company") = MsgBoxResult.Yes Then

            Dim Conn As New SqlConnection
            Dim Command As SqlCommand
            Dim Reader, Reader2 As SqlDataReader
            Dim CompanyID As Integer = 1

            ' The lookup and insert run against the central PROFITSTORAGE database under its SQL
            ' login; the restore in CompanyCreation uses a separate Windows-authenticated
            ' connection.
            Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
            Conn.Open()
            Try

            Command = Conn.CreateCommand

            Command.CommandText = "SELECT CompName FROM COMPANY WHERE CompName = @CompName"
            Command.Parameters.AddWithValue("@CompName", txtCompanyName.Text.Trim)
            Reader = Command.ExecuteReader : Command.Dispose()

            ' Creation proceeds only if no existing row matched and the name is not PROFITSTORAGE,
            ' so a new company database cannot take the central database's name.
            If Not Reader.Read And UCase(txtCompanyName.Text.Trim) <> "PROFITSTORAGE" Then

                'ADD COMPANY LIST
                Reader.Close()
                ' The ID lookup and insert share one transaction. It commits only after
                ' CompanyCreation returns, so an exception during the restore leaves the row
                ' uncommitted, and closing the connection in Finally rolls it back.
                Dim Trans As SqlTransaction = Conn.BeginTransaction()
                Command.Transaction = Trans
                ' ISNULL turns an empty table into 0, so the first company gets ID 1; if the
                ' highest CompID is 7, the new one is 8.
                Command.CommandText = "SELECT ISNULL(MAX(CompID),0) AS CompID FROM COMPANY"
                Reader2 = Command.ExecuteReader : Command.Dispose()
                If Reader2.Read Then CompanyID = Reader2.Item("CompID") + 1
                Reader2.Close()
                ' The insert supplies values in table column order: ID, name, then a literal 1.
                ' @CompName is the parameter added for the lookup, still on the command.
                Command.CommandText = "INSERT INTO COMPANY VALUES" & _
                                      "(@CompID," & _
                                      "@CompName,1)"
                Command.Parameters.AddWithValue("@CompID", CStr(CompanyID)) : Command.ExecuteNonQuery() : Command.Dispose()

                'CREATE DATABASE
                CompanyCreation()
                Trans.Commit()

                ' End stops the whole application, not just this form.
                MsgBox("Company created successfully. Please login again.", MsgBoxStyle.OkOnly, "Company Created") : End

            ElseIf UCase(txtCompanyName.Text.Trim) = "PROFITSTORAGE" Then
                MsgBox("This company name is invalid. Therefore the company cannot be created.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Invalid Company")

            Else
                MsgBox("This company name is already existing. Therefore the company cannot be created.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Existing Company")
            End If

            Reader.Close()
            Conn.Close()
            Finally
                Conn.Close()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Creates the company's folder under Data\Company, then restores CreateCompany.bak from the
    ''' application directory into a database of the same name.
    ''' </summary>
    Private Sub CompanyCreation()

        Dim Conn As New SqlConnection
        Dim Command As SqlCommand
        ' Spaces become underscores, so "ACME TRADING" gets the folder Data\Company\ACME_TRADING
        ' and the database ACME_TRADING.
        My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_"))    'Create Folder for the Company Database

        'RESTORE DATABASE BACKUP
        Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
        Conn.Open()
        Try
        Command = Conn.CreateCommand
        ' In the bracketed database name, "]" is doubled; in the quoted paths, quotes are doubled.
        ' The logical names Storage and Storage_log are those inside the backup. Their files go to
        ' ACME_TRADING\ACME_TRADING.mdf and ACME_TRADING_log.ldf.
        Command.CommandText = "RESTORE DATABASE [" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("]", "]]") & "] FROM " & _
                                                     "DISK='" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\CreateCompany.bak'" & _
                                                     " WITH " & _
                                                     "MOVE 'Storage' TO '" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & "\" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & ".mdf', " & _
                                                     "MOVE 'Storage_log' TO '" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Company\" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & "\" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & "_log.ldf'"
        ' The same connection object is closed here so it can be reopened against the newly
        ' restored database.
        Command.ExecuteNonQuery() : Command.Dispose() : Conn.Close()

        'CREATE USER ACCOUNT
        Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database='" & txtCompanyName.Text.Trim.Replace(" ", "_").Replace("'", "''") & "';Integrated Security=SSPI"
        ' Any PeldevoProfitUser restored from the backup is dropped, then recreated for this
        ' server's UserPeldevoProfit login, made db_owner, and the login enabled.
        Conn.Open() : Command = Conn.CreateCommand

        'Drop User
        Command.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') DROP USER PeldevoProfitUser" : Command.ExecuteScalar() : Command.Dispose()

        'Create Login
        Command.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='<password>'" : Command.ExecuteNonQuery() : Command.Dispose()

        'Create USER
        Command.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit" : Command.ExecuteNonQuery() : Command.Dispose()

        'Give user db_owner rights
        Command.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'" : Command.CommandType = CommandType.Text : Command.ExecuteNonQuery() : Command.Dispose()

        'Enable Login
        Command.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE" : Command.CommandType = CommandType.Text : Command.ExecuteNonQuery() : Command.Dispose()

        Conn.Close()
        Finally
            ' Close on an already-closed SqlConnection does nothing, so this only matters when a
            ' step above threw.
            Conn.Close()
        End Try

    End Sub
    Private Sub txtCompanyName_TextChanged(sender As Object, e As EventArgs) Handles txtCompanyName.TextChanged

    End Sub
End Class
