' Sign-in form that lists company databases, fills the user list from the chosen database's
' BILLUSER table, and checks the typed password against that user's row. Choosing a company sets
' the shared DBName, which every later connection string reads, so a company must be chosen before
' users are listed, a hint is shown or sign-in runs. On a match the form records UserName,
' UserType and CompAllow, prepares any non-default database with DBAttacher and Updater, opens
' MDIMain and closes itself. Each query opens its own connection and closes it once the rows are
' read.
Imports System.Data.SqlClient
Partial Public Class front
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtpss As System.Windows.Forms.TextBox
    Friend WithEvents cmbuser As System.Windows.Forms.ComboBox
    Friend WithEvents cmdclue As System.Windows.Forms.Button
    Friend WithEvents cmbComp As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Enter moves to the password box only when a name is typed; either way it is marked handled,
    ''' so the combo box does no default processing of it.
    ''' </summary>
    Private Sub cmbuser_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbuser.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbuser.Text.Trim <> "" Then
                txtpss.Focus()
            End If
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps the hint button enabled only while the user box holds a name; this runs on list
    ''' selection, not on typing.
    ''' </summary>
    Private Sub cmbuser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbuser.SelectedIndexChanged
        If cmbuser.Text <> "" Then
            cmdclue.Enabled = True
        Else
            cmdclue.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Enter submits through cmdin_Click. Square brackets are refused with a beep, and a single
    ''' quote is turned into a backtick before it reaches the box, so a keyed password holds none of
    ''' these three characters.
    ''' </summary>
    Private Sub txtpss_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpss.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdin_Click(sender, e)
            e.Handled = True
        ElseIf CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
            e.Handled = True
            Beep()
        ElseIf CStr(e.KeyChar) = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    ''' <summary>
    ''' Looks up the user's row in the current DBName and shows its Clue column; an unknown name
    ''' shows nothing. The name is used untrimmed here, unlike in cmdin_Click.
    ''' </summary>
    Private Sub cmdclue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclue.Click
        Dim Cn As New SqlConnection
        Dim cmd As SqlCommand
        Dim i As SqlDataReader
        Cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cn.Open()
        cmd = Cn.CreateCommand
        cmd.CommandText = "SELECT * FROM BILLUSER WHERE UserName = @UserName"
        cmd.Parameters.AddWithValue("@UserName", cmbuser.Text)
        i = cmd.ExecuteReader
        If i.Read Then
            MsgBox("Password hint : " & i("Clue").ToString, MsgBoxStyle.Question, "Hint")
        End If
        cmd.Dispose()
        i.Close()
        Cn.Close()
    End Sub
    Private Sub txtpss_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpss.TextChanged
    End Sub
    Private Sub cmbComp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComp.SelectedIndexChanged
        Dim Cn As SqlConnection
        Dim CmdRec As SqlCommand
        Dim rec As SqlDataReader
        If cmbComp.Text = "Default" Then
            DBName = "PROFITSTORAGE"
        Else
            ' A company name becomes a database name by trimming and replacing spaces, e.g. " Acme
            ' Foods " becomes "Acme_Foods".
            DBName = cmbComp.Text.Trim.Replace(" ", "_")
        End If
        Cn = New SqlConnection
        CmdRec = New SqlCommand
        Cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cn.Open()
        CmdRec = Cn.CreateCommand
        CmdRec.CommandText = "SELECT UserName FROM BILLUSER"
        rec = CmdRec.ExecuteReader
        ' Disposing the command before reading still leaves the reader usable, because it depends
        ' on the connection, which stays open until after the loop.
        CmdRec.Dispose()
        ' Clearing first keeps the previous company's users out of the list.
        cmbuser.Items.Clear()
        While rec.Read
            cmbuser.Items.Add(CStr(rec("UserName").ToString))
        End While
        rec.Close()
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Builds the company list before anything else, because the later selection of index 0 fires
    ''' cmbComp_SelectedIndexChanged and so sets DBName for every other handler.
    ''' </summary>
    Private Sub front_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cn As New SqlConnection
        Dim CmdRec As SqlCommand
        Dim rec As SqlDataReader
        ' Default stands for PROFITSTORAGE; the companies listed in its COMPANY table follow.
        cmbComp.Items.Clear()
        cmbComp.Items.Add("Default")
        ' Without DisplayComp the list holds only Default.
        If DisplayComp Then
            Cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            Cn.Open()
            CmdRec = Cn.CreateCommand
            CmdRec.CommandText = "SELECT CompName FROM COMPANY"
            rec = CmdRec.ExecuteReader
            CmdRec.Dispose()
            While rec.Read
                cmbComp.Items.Add(rec("CompName").ToString)
            End While
            rec.Close()
            Cn.Close()
        End If
        ' Selecting Default sets DBName and loads its users through cmbComp_SelectedIndexChanged.
        cmbComp.SelectedIndex = 0
        txtpss.Text = ""
    End Sub
    ''' <summary>
    ''' Fetches the trimmed user's row from DBName. A wrong password clears the box for another try;
    ''' an unknown name sends focus back to the user list. The closing calls after the branches run
    ''' on every path, including after a successful sign-in, where the reader and connection are
    ''' already closed and closing them again does nothing.
    ''' </summary>
    Private Sub cmdin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdin.Click
        Dim Cn As New SqlConnection
        Dim cmd As SqlCommand
        Dim i As SqlDataReader
        Cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Cn.Open()
        cmd = Cn.CreateCommand
        cmd.CommandText = "SELECT * FROM BILLUSER WHERE UserName = @UserName"
        cmd.Parameters.AddWithValue("@UserName", cmbuser.Text.Trim)
        i = cmd.ExecuteReader
        If i.Read Then
            ' Exact, case-sensitive string equality against the stored Password column.
            If txtpss.Text = i("Password").ToString Then
                UserName = cmbuser.Text.Trim
                UserType = i("Type").ToString
                ' A program that may create companies (DisplayComp) may export each one it signs in to.
                CompAllow = DisplayComp
                ' The sign-in's reader and connection are let go first, so an error in the upgrade leaves neither open.
                i.Close() : Cn.Close()
                ' A company other than Default gets the login and the version upgrade that splash gives PROFITSTORAGE.
                If DBName <> "PROFITSTORAGE" Then DBAttacher() : Updater()
                MDIMain.Show()
                Me.Close()
            Else
                MsgBox("Incorrect Password.", MsgBoxStyle.Exclamation, "Incorrect")
                txtpss.Text = ""
                txtpss.Focus()
            End If
        Else
            MsgBox("Incorrect UserName.", MsgBoxStyle.Exclamation, "Incorrect")
            cmbuser.Focus()
        End If
        cmd.Dispose()
        i.Close()
        Cn.Close()
    End Sub

    ''' <summary>
    ''' Connects to the selected company database with Windows authentication and makes sure the
    ''' UserPeldevoProfit login exists, is enabled, and maps to a PeldevoProfitUser database user in
    ''' db_owner. This lets the later SQL-login connections to DBName open it.
    ''' </summary>
    Private Sub DBAttacher()
        Dim Cn As New SqlConnection
        Dim CmdRec As SqlCommand
        Cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";Integrated Security=TRUE"
        Cn.Open()
        CmdRec = Cn.CreateCommand
        ' Dropping the database user first means the CREATE USER below always rebuilds it bound to
        ' the UserPeldevoProfit login on this server.
        CmdRec.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') DROP USER PeldevoProfitUser"
        ' The statement returns no rows, so ExecuteScalar only runs it and returns Nothing.
        CmdRec.ExecuteScalar()
        CmdRec.Dispose()
        ' The login is server-wide, so it is created once and reused by every later company
        ' database.
        CmdRec.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='YOUR_DB_PASSWORD'"
        CmdRec.ExecuteNonQuery()
        CmdRec.Dispose()
        CmdRec.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit"
        CmdRec.ExecuteNonQuery()
        CmdRec.Dispose()
        ' Role membership is added on each call because the database user was just recreated
        ' above.
        CmdRec.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'"
        CmdRec.CommandType = CommandType.Text
        CmdRec.ExecuteNonQuery()
        CmdRec.Dispose()
        ' Also covers a login that already existed but was disabled.
        CmdRec.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE"
        CmdRec.CommandType = CommandType.Text
        CmdRec.ExecuteNonQuery()
        CmdRec.Dispose()
        Cn.Close()
    End Sub

End Class
