Imports MySql.Data.MySqlClient
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
''' <summary>
''' Registration form that runs before the main window, keeping the fields below as state shared by
''' its methods. reg_Load calls IDLoader to read the stored license and this machine's adapter
''' addresses, then Loader checks the stored key against them. If that fails, the user can register
''' a CD key against the vendor MySQL tables or start a counted demo from the local DEMO table.
''' </summary>
Public Class reg
    ''' <summary>
    ''' id holds the encoded machine key (RKey), read from local MASTER or computed by macPROFIT
    ''' from a MAC. CDKey holds the license key string. IDLoader and LicenseReg set them, and
    ''' Loader, ContiReg and LicenseAutoReg read them.
    ''' </summary>
    Dim id As String, mac As String, CDKey As String
    ''' <summary>
    ''' max holds one physical-address string per network interface, filled from index 0 by
    ''' IDLoader, with room for 1001 entries. n is the count filled, and every loop here runs 0 To
    ''' n, so it also visits slot n, which IDLoader never sets.
    ''' </summary>
    Dim max(1000) As String
    Dim n As Integer

    ''' <summary>
    ''' Succeeds when the stored id equals the encoding of any local adapter address: it opens front
    ''' and closes this form. Otherwise it falls through to ContiReg for an online check. ContiReg
    ''' only calls back here after setting id from a MAC equal to some max(i), so that second call
    ''' matches and does not recurse again.
    ''' </summary>
    Private Sub Loader()
        Dim i As Integer = 0
        For i = 0 To n
            If id = macPROFIT(max(i)) Then
                ' The CB prefix check is case-insensitive here, and CBasic is only ever set to
                ' True, never cleared.
                If UCase(Microsoft.VisualBasic.Left(CDKey, 2)) = "CB" Then
                    CBasic = True
                End If
                front.Show()
                Me.Close()
                Exit Sub
            End If
        Next
        ContiReg()
    End Sub

    ''' <summary>
    ''' Returns 1 when the vendor row for the stored CDKey carries a MAC equal to one of this
    ''' machine's addresses; the local license is then rewritten and the main form opened. Returns 0
    ''' when no row or MAC matches and on any exception, such as no network or a failed connection,
    ''' since the Catch swallows everything.
    ''' </summary>
    Public Function ContiReg() As Integer
        Dim ret As Integer = 0
        Dim conId As New MySqlConnection
        Try
            ' The Boolean result of the ping is not used; only an exception from it cuts the
            ' method short through the Catch.
            My.Computer.Network.Ping("www.registration.example")
            conId.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<db-user>; PWD=<db-password>;"
            conId.Open()
            Dim cmd As MySqlCommand = conId.CreateCommand
            ' The key's first two characters pick the table: CB keys are looked up in BILLMASTER
            ' and every other key in PROFITMASTER. The same split is used in cmdreg_Click and
            ' NewReg.
            If Microsoft.VisualBasic.Left(CDKey, 2) = "CB" Then
                cmd.CommandText = "SELECT * FROM BILLMASTER WHERE CDKey LIKE @CDKey"
            Else
                cmd.CommandText = "SELECT * FROM PROFITMASTER WHERE CDKey LIKE @CDKey"
            End If
            cmd.Parameters.AddWithValue("@CDKey", CDKey)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            If dr.Read Then
                For i As Integer = 0 To n
                    ' In VB an unset String (Nothing) compares equal to "", so this guard skips
                    ' the unfilled slot at index n.
                    If Not (max(i) = "") Then
                        If max(i) = "" & dr.Item("MAC").ToString Then
                            id = macPROFIT("" & dr.Item("MAC").ToString)
                            ' The local MASTER row is rewritten with the recomputed id before
                            ' Loader re-checks, so the next launch passes Loader offline.
                            LicenseAutoReg()
                            Loader()
                            ret = 1
                            Exit For
                        End If
                    End If
                Next
            End If
            dr.Close()
            conId.Close()
        Catch ex As Exception
            ret = 0
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Keeps local MASTER at a single row: it deletes every row, then inserts the date, CDKey, id
    ''' and 0. It writes the CDKey field as it stands, while LicenseReg first takes the key from the
    ''' text box.
    ''' </summary>
    Private Sub LicenseAutoReg()
        Dim conId As New SqlClient.SqlConnection
        Dim cmdId As New SqlCommand
        conId.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
        conId.Open()
        cmdId = conId.CreateCommand
        cmdId.CommandText = "DELETE FROM MASTER"
        cmdId.ExecuteNonQuery()
        cmdId.Dispose()
        cmdId.CommandText = "INSERT INTO MASTER VALUES(@RegDate,@CDKey,@RKey,0)"
        ' The local date is stored as CStr(Now), which follows the machine's culture, unlike the
        ' fixed yyyy-MM-dd HH:mm:ss text written to the vendor tables.
        cmdId.Parameters.AddWithValue("@RegDate", CStr(Now))
        cmdId.Parameters.AddWithValue("@CDKey", CDKey)
        cmdId.Parameters.AddWithValue("@RKey", id)
        cmdId.ExecuteNonQuery()
        cmdId.Dispose()
        conId.Close()
    End Sub

    ''' <summary>
    ''' Empties local MASTER, so on the next load IDLoader leaves id as "" and reg_Load keeps this
    ''' form open for registration.
    ''' </summary>
    Private Sub NewYear()
        Dim conId As New SqlClient.SqlConnection
        Dim cmdId As New SqlCommand
        conId.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
        conId.Open()
        cmdId = conId.CreateCommand
        cmdId.CommandText = "DELETE FROM MASTER"
        cmdId.ExecuteNonQuery()
        cmdId.Dispose()
        conId.Close()
    End Sub

    ''' <summary>
    ''' Encodes the first 12 characters of an address one at a time through the fixed table below
    ''' and always returns 12 characters. Anything outside 0-9 and uppercase A-F, including
    ''' positions past the end of a short string (Mid returns ""), becomes Z. For example, the
    ''' prefix "0A1F" encodes to "ASB1", and a lowercase "a" becomes "Z".
    ''' </summary>
    Private Function macPROFIT(ByVal macAddr As String) As String
        Dim macId As String, pos As Integer, sel As String
        Dim returnVal As String = ""
        Dim strArr(16) As String
        For pos = 1 To 12 Step 1
            sel = Mid(macAddr, pos, 1)
            If sel = "0" Then
                macId = "A"
            ElseIf sel = "1" Then
                macId = "B"
            ElseIf sel = "2" Then
                macId = "C"
            ElseIf sel = "3" Then
                macId = "D"
            ElseIf sel = "4" Then
                macId = "E"
            ElseIf sel = "5" Then
                macId = "F"
            ElseIf sel = "6" Then
                macId = "G"
            ElseIf sel = "7" Then
                macId = "P"
            ElseIf sel = "8" Then
                macId = "Q"
            ElseIf sel = "9" Then
                macId = "R"
            ElseIf sel = "A" Then
                macId = "S"
            ElseIf sel = "B" Then
                macId = "T"
            ElseIf sel = "C" Then
                macId = "7"
            ElseIf sel = "D" Then
                macId = "8"
            ElseIf sel = "E" Then
                macId = "9"
            ElseIf sel = "F" Then
                macId = "1"
            Else
                macId = "Z"
            End If
            returnVal = returnVal & macId
        Next pos
        Return returnVal
    End Function

    ''' <summary>
    ''' Checks the form first: every field must be non-blank and the mobile number at least 10
    ''' characters after trimming. There are three outcomes. A key with no vendor row is rejected. A
    ''' row whose MAC is already set is accepted only if that MAC is one of this machine's
    ''' addresses. A row with an empty MAC is bound to this machine through NewReg.
    ''' </summary>
    Private Sub cmdreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreg.Click
        If Not (txtCD.Text.Trim = "") And Not (txtName.Text.Trim = "") And Not (txtEmail.Text.Trim = "") And Len(txtMobile.Text.Trim) >= 10 And Not (txtContact.Text.Trim = "") And Not (txtAddress.Text.Trim = "") Then
            Dim conId As New MySqlConnection
            Dim valid As Integer = 0
            Try
                conId.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<db-user>; PWD=<db-password>;"
                conId.Open()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Registration Failed")
                Exit Sub
            End Try
            Dim cmd As MySqlCommand = conId.CreateCommand
            ' Uses the same CB/other table split as ContiReg, applied here to the typed key.
            If UCase(Microsoft.VisualBasic.Left(txtCD.Text.Trim, 2)) = "CB" Then
                cmd.CommandText = "SELECT * FROM BILLMASTER WHERE CDKey LIKE @CDKey"
            Else
                cmd.CommandText = "SELECT * FROM PROFITMASTER WHERE CDKey LIKE @CDKey"
            End If
            cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
            Dim dr As MySqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                ' A non-blank MAC means the key is already bound to some machine.
                If Not (dr.Item("MAC").ToString.Trim = "") Then
                    valid = 0
                    For i As Integer = 0 To n
                        ' Because the MAC is non-blank, the unset slot at index n cannot match
                        ' here.
                        If max(i) = "" & dr.Item("MAC").ToString Then
                            id = macPROFIT("" & dr.Item("MAC").ToString)
                            ' LicenseReg copies the typed key into CDKey, so Loader's CB check
                            ' sees the new key rather than any stale stored one.
                            LicenseReg()
                            Loader()
                            valid = 1
                            Exit For
                        End If
                    Next
                    If valid = 0 Then
                        MsgBox("The CD-KEY is already used by another computer.", MsgBoxStyle.Exclamation, "Invalid")
                    End If
                Else
                    ' The order matters: NewReg sets id from max(0), LicenseReg stores that id,
                    ' and Loader then matches it against max(0) at i = 0.
                    NewReg()
                    LicenseReg()
                    Loader()
                End If
            Else
                MsgBox("Invalid CD-KEY.", MsgBoxStyle.Exclamation, "Invalid")
            End If
            dr.Close()
            cmd.Dispose()
            conId.Close()
        Else
            If Len(txtMobile.Text.Trim) < 10 Then
                MsgBox("Incorrect ContactNumber.", MsgBoxStyle.Exclamation, "Validation")
                txtMobile.Focus()
            Else
                MsgBox("Don't leave any fields blank.", MsgBoxStyle.Exclamation, "Validation")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same single-row rewrite of local MASTER as LicenseAutoReg, except CDKey is first taken from
    ''' the trimmed key text box.
    ''' </summary>
    Private Sub LicenseReg()
        Dim conId As New SqlClient.SqlConnection
        Dim cmdId As New SqlCommand
        conId.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
        conId.Open()
        cmdId = conId.CreateCommand
        cmdId.CommandText = "DELETE FROM MASTER"
        cmdId.ExecuteNonQuery()
        cmdId.Dispose()
        CDKey = txtCD.Text.Trim
        cmdId.CommandText = "INSERT INTO MASTER VALUES(@RegDate,@CDKey,@RKey,0)"
        cmdId.Parameters.AddWithValue("@RegDate", CStr(Now))
        cmdId.Parameters.AddWithValue("@CDKey", CDKey)
        cmdId.Parameters.AddWithValue("@RKey", id)
        cmdId.ExecuteNonQuery()
        cmdId.Dispose()
        conId.Close()
    End Sub

    ''' <summary>
    ''' Binds the typed key to the first adapter, max(0). It writes the customer details, MAC and
    ''' encoded id onto the key's master row, then adds a BEGIN row for the key only if none exists
    ''' yet. On a failed connection it only shows a message and returns.
    ''' </summary>
    Private Sub NewReg()
        Dim conId As New MySqlConnection
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        ' id is computed before the connection attempt, so it is already set even when the method
        ' exits early in the Catch.
        id = macPROFIT("" & max(0))
        Try
            conId.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<db-user>; PWD=<db-password>;"
            conId.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to register the product. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            Exit Sub
        End Try
        cmd = conId.CreateCommand
        If UCase(Microsoft.VisualBasic.Left(txtCD.Text.Trim, 2)) = "CB" Then
            cmd.CommandText = "UPDATE BILLMASTER SET RegDate=@RegDate, MAC=@MAC, CustomerName=@CustomerName, Email=@Email, Mobile=@Mobile, ContactNumber=@ContactNumber, Address=@Address, RKey=@RKey WHERE CDKey LIKE @CDKey"
        Else
            cmd.CommandText = "UPDATE PROFITMASTER SET RegDate=@RegDate, MAC=@MAC, CustomerName=@CustomerName, Email=@Email, Mobile=@Mobile, ContactNumber=@ContactNumber, Address=@Address, RKey=@RKey WHERE CDKey LIKE @CDKey"
        End If
        ' Vendor-side dates are written as culture-independent yyyy-MM-dd HH:mm:ss text.
        cmd.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        cmd.Parameters.AddWithValue("@MAC", "" & max(0))
        cmd.Parameters.AddWithValue("@CustomerName", txtName.Text.Trim)
        cmd.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
        cmd.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
        cmd.Parameters.AddWithValue("@RKey", id)
        cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        If UCase(Microsoft.VisualBasic.Left(txtCD.Text.Trim, 2)) = "CB" Then
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT CDKey FROM BILLBEGIN WHERE CDKey LIKE @CDKey"
            cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
            dr = cmd.ExecuteReader
            cmd.Dispose()
            ' The insert runs only when no BEGIN row exists, so a key registered again keeps its
            ' first BEGIN record and its date.
            If Not dr.Read Then
                ' The reader must be closed before the insert runs, because the MySQL connection
                ' allows one open reader at a time.
                dr.Close()
                cmd.Parameters.Clear()
                ' The final column is written as 0 for CB keys, and as 1800 in the PROFITBEGIN
                ' branch below.
                cmd.CommandText = "INSERT INTO BILLBEGIN VALUES(@RegDate,@MAC,@CDKey,@CustomerName,@Email,@Mobile,@ContactNumber,@Address,@RKey, 0)"
                cmd.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
                cmd.Parameters.AddWithValue("@MAC", "" & max(0))
                cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
                cmd.Parameters.AddWithValue("@CustomerName", txtName.Text.Trim)
                cmd.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
                cmd.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
                cmd.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
                cmd.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
                cmd.Parameters.AddWithValue("@RKey", id)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Else
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT CDKey FROM PROFITBEGIN WHERE CDKey LIKE @CDKey"
            cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
            dr = cmd.ExecuteReader
            cmd.Dispose()
            If Not dr.Read Then
                dr.Close()
                cmd.Parameters.Clear()
                cmd.CommandText = "INSERT INTO PROFITBEGIN VALUES(@RegDate,@MAC,@CDKey,@CustomerName,@Email,@Mobile,@ContactNumber,@Address,@RKey, 1800)"
                cmd.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
                cmd.Parameters.AddWithValue("@MAC", "" & max(0))
                cmd.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
                cmd.Parameters.AddWithValue("@CustomerName", txtName.Text.Trim)
                cmd.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
                cmd.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
                cmd.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
                cmd.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
                cmd.Parameters.AddWithValue("@RKey", id)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        End If
        conId.Close()
    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
    End Sub

    ''' <summary>
    ''' On Enter, focus moves to the email box when the name is non-blank, and the key is swallowed
    ''' either way. ASCII letters, space, period (46) and backspace pass through; any other key is
    ''' swallowed with a beep.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtName.Text.Trim = "" Then txtEmail.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Not Asc(e.KeyChar) = Keys.Space And Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, plus (43) and backspace, and beeps on anything else. Enter moves to the
    ''' contact box and is swallowed only when the mobile box is non-blank.
    ''' </summary>
    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobile.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtMobile.Text.Trim = "" Then
                txtContact.Focus()
                e.Handled = True
            End If
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the first local MASTER row into id and CDKey, leaving id as "" when the table is
    ''' empty. It then stores every interface's physical address in max, in the order
    ''' GetAllNetworkInterfaces returns them, so max(0) is whichever comes first. n is set to the
    ''' number stored.
    ''' </summary>
    Private Sub IDLoader()
        Dim conId As New SqlClient.SqlConnection
        conId.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
        conId.Open()
        Dim cmdId As SqlCommand = conId.CreateCommand
        cmdId.CommandText = "SELECT * FROM MASTER"
        Dim drId As SqlDataReader = cmdId.ExecuteReader
        cmdId.Dispose()
        id = ""
        If drId.Read Then
            id = drId.Item("RKey").ToString
            CDKey = drId.Item("CDKey").ToString
        End If
        drId.Close()
        conId.Close()
        Dim i As Integer = 0
        Dim netAdptr As NetworkInterface = Nothing
        For Each ni As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces
            max(i) = ni.GetPhysicalAddress.ToString
            i += 1
        Next
        n = i
    End Sub

    ''' <summary>
    ''' IDLoader must run first, since Loader reads id, CDKey, max and n. With no stored id, the
    ''' form stays open for registration or the demo.
    ''' </summary>
    Private Sub reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IDLoader()
        If Not id = "" Then
            Loader()
        End If
    End Sub

    ''' <summary>
    ''' Typed keys are limited to ASCII letters, digits and backspace, so a typed key contains none
    ''' of the LIKE wildcards used by the lookups. Enter moves focus to the name box when the key
    ''' box is non-blank.
    ''' </summary>
    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCD.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtCD.Text.Trim = "" Then
                txtName.Focus()
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Not e.KeyChar = Chr(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Space and apostrophe are blocked in the email box. Enter moves focus to the mobile box when
    ''' it is non-blank and is always swallowed.
    ''' </summary>
    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtEmail.Text.Trim = "" Then txtMobile.Focus()
            e.Handled = True
        ElseIf e.KeyChar = " " Or e.KeyChar = "'" Then
            e.Handled = True
            Beep()
        End If
    End Sub

    ''' <summary>
    ''' Square brackets are blocked, and an apostrophe is replaced with a backtick as it is typed.
    ''' Enter moves focus to the address box when the contact box is non-blank.
    ''' </summary>
    Private Sub txtocp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContact.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtContact.Text.Trim = "" Then
                txtAddress.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub

    ''' <summary>
    ''' Same bracket and apostrophe handling as the contact box, with no Enter handling.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub cmdFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFree.Click
        DisplayComp = False
        ContinueFree()
    End Sub

    ''' <summary>
    ''' Reads DemoCount from the first DEMO row. At 50 or more it shows the expiry message and stays
    ''' on this form. Below that it adds one to the count and opens front against the local
    ''' database. For example, a count of 49 allows one more start and becomes 50, after which every
    ''' start is refused. An empty DEMO table does nothing.
    ''' </summary>
    Private Sub ContinueFree()
        Dim conId As New SqlClient.SqlConnection
        conId.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='<password>'"
        conId.Open()
        Dim cmdId As SqlCommand = conId.CreateCommand
        cmdId.CommandText = "SELECT DemoCount FROM DEMO"
        Dim dr As SqlDataReader = cmdId.ExecuteReader
        cmdId.Dispose()
        If dr.Read Then
            If dr.Item("DemoCount") >= 50 Then
                MsgBox("Demo version of PELDEVO PROFIT is expired." & vbNewLine & "Please register with the full version.", MsgBoxStyle.Exclamation, "Demo Version Expired")
            Else
                ' The reader is closed before the update because the SqlConnection allows only one
                ' open reader at a time.
                dr.Close()
                ' The update has no WHERE clause, so every DEMO row is incremented.
                cmdId.CommandText = "UPDATE DEMO SET DemoCount=DemoCount+1"
                cmdId.ExecuteNonQuery()
                cmdId.Dispose()
                DBName = "PROFITSTORAGE"
                front.Show()
                Me.Close()
            End If
        End If
        dr.Close()
        conId.Close()
    End Sub

    Private Sub txtCD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCD.TextChanged

    End Sub
End Class
