Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

''' <summary>
''' Registration and start-up gate form. On load it reads the locally stored license row and
''' compares its key with keys derived from this machine's adapter addresses, opening the front form
''' on a match. Otherwise it checks the vendor's MySQL server, and it also offers manual CD-key
''' registration and a counted demo mode.
''' </summary>
Public Class reg
    ''' <summary>
    ''' id starts as the RKey read from the local MASTER table and is later overwritten with a
    ''' freshly derived key; CDKey is the key read from that same row and is used by the online
    ''' recheck.
    ''' </summary>
    Dim id, mac, CDKey As String
    ''' <summary>
    ''' max holds one physical-address string per network interface at indices 0 to n-1, and n is
    ''' that count; the loops elsewhere run 0 To n inclusive.
    ''' </summary>
    Dim max(100) As String, n As Integer
    ''' <summary>
    ''' Tries to match the stored key against every local adapter. On a match it opens front and
    ''' closes this form. Otherwise it falls back to the online recheck, and clears the local
    ''' license table if that recheck returns 0.
    ''' </summary>
    Private Sub Loader()
        Dim c As Integer = 0
        Dim nic As System.Net.NetworkInformation.NetworkInterface = Nothing
        ' PhysicalAddress.ToString yields the address as hex digits with no separators, which is
        ' the form macDOCTOR expects.
        For Each nic In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            max(c) = nic.GetPhysicalAddress().ToString()
            c = c + 1
        Next
        n = c
        For ctr = 0 To n
            ' The derived key depends on the current year's parity, so a stored id only matches
            ' when it was derived under the same parity.
            If id = macDOCTOR(max(ctr)) Then
                front.Show()
                Me.Close()
                ' Leaving here skips the online recheck entirely.
                Exit Sub
            End If
        Next
        ' A 0 covers no vendor record, no matching MAC, or any exception during the online check.
        If ContiReg() = 0 Then
            NewYear()
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 only when the vendor record for the stored CDKey carries a MAC equal to one of
    ''' this machine's addresses. In that case it rebuilds id, rewrites the local MASTER row and
    ''' re-enters Loader, which then finds the match and closes the form.
    ''' </summary>
    Function ContiReg() As Integer
        Dim Mycon_online As New MySql.Data.MySqlClient.MySqlConnection
        Dim mymulcmd_online As MySqlCommand
        Dim myreader_online As MySqlDataReader
        ContiReg = 0
        Try
            ' The Boolean result of the ping is discarded, so only an exception thrown by it
            ' reaches the Catch and yields 0.
            My.Computer.Network.Ping("www.product.example")
            Mycon_online.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            Mycon_online.Open()
            mymulcmd_online = Mycon_online.CreateCommand
            'MySQL QUERY
            mymulcmd_online.CommandText = "SELECT * FROM DOCTORMASTER WHERE CDKey = @CDKey"
            mymulcmd_online.Parameters.AddWithValue("@CDKey", CDKey)
            myreader_online = mymulcmd_online.ExecuteReader
            mymulcmd_online.Dispose()
            If myreader_online.Read = True Then
                For ctr = 0 To n
                    ' Blank slots, such as unfilled array entries, are skipped so they are never
                    ' compared with the vendor MAC.
                    If max(ctr) <> "" Then
                        If max(ctr) = myreader_online("MAC").ToString Then
                            ' id is rebuilt from the vendor's MAC rather than taken from the old
                            ' row, so it reflects the current year parity.
                            id = macDOCTOR(myreader_online("MAC").ToString)
                            Call LicenseAutoReg()
                            ' Loader is re-entered with the new id; its first loop now matches, so
                            ' it shows front and closes this form instead of recursing again.
                            Call Loader()
                            ContiReg = 1
                            ' Jumps past the remaining adapters so the reader and connection are
                            ' closed exactly once.
                            GoTo donereg
                        End If
                    End If
                Next
            End If
donereg:    myreader_online.Close()
            Mycon_online.Close()
        Catch ex As Exception
            ' Any failure (ping, connection, query) is treated as "not re-registered", which makes
            ' Loader clear the local table.
            ContiReg = 0
        End Try
    End Function
    ''' <summary>
    ''' Replaces the local license with a single row holding the current time, the stored CDKey, the
    ''' freshly derived id and a trailing 0. IDLoader reads only the first row, so keeping one row
    ''' keeps that read unambiguous.
    ''' </summary>
    Private Sub LicenseAutoReg()
        Dim myCon_ps As New SqlConnection 'Declaration of SQL Objects
        Dim myCmd_ps As New SqlCommand

        myCon_ps.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myCon_ps.Open()

        myCmd_ps = myCon_ps.CreateCommand

        ' Every existing row is removed first so the insert below leaves exactly one row.
        myCmd_ps.CommandText = "DELETE FROM MASTER"
        myCmd_ps.ExecuteNonQuery()
        myCmd_ps.Dispose()

        myCmd_ps.CommandText = "INSERT INTO MASTER VALUES(@RegDate,@CDKey,@RKey,0)"
        ' CStr(Now) formats the date with the current culture, unlike the fixed format used for
        ' the MySQL writes.
        myCmd_ps.Parameters.AddWithValue("@RegDate", CStr(Now))
        myCmd_ps.Parameters.AddWithValue("@CDKey", CDKey)
        myCmd_ps.Parameters.AddWithValue("@RKey", id)
        myCmd_ps.ExecuteNonQuery()
        myCmd_ps.Dispose()

        myCon_ps.Close()
    End Sub
    ''' <summary>
    ''' Deletes every local license row. The next IDLoader then gets an empty id, which can never
    ''' equal a derived key, so the user lands back on registration.
    ''' </summary>
    Private Sub NewYear()
        Dim myCon_ps As New SqlConnection 'Declaration of SQL Objects
        Dim myCmd_ps As New SqlCommand

        myCon_ps.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myCon_ps.Open()
        myCmd_ps = myCon_ps.CreateCommand

        ''''''''''''EMERGENCY CLEARING''''''''''''''
        myCmd_ps.CommandText = "DELETE FROM MASTER"
        myCmd_ps.ExecuteNonQuery()
        myCmd_ps.Dispose()
        myCon_ps.Close()
    End Sub
    ''' <summary>
    ''' Builds the machine key from the first 12 characters of m, mapping each one through one of
    ''' two fixed substitution tables; the table is chosen by whether the current year is even. Mid
    ''' past the end of m returns an empty string, which falls to the final Else. So a 6-character
    ''' input still yields 12 characters: 6 mapped ones followed by 6 copies of the fallback
    ''' character. The result is therefore always 12 characters long.
    ''' </summary>
    Private Function macDOCTOR(ByVal m As String) As String
        Dim c, dr, sc As String
        macDOCTOR = ""
        Dim ar(16) As String

        ' Even years use this table and odd years use the second one, so the same address gives
        ' different keys in consecutive years.
        If Year(Now) Mod 2 = 0 Then
            For i = 1 To 12 Step 1
                c = Mid(m, i, 1)
                If c = "0" Then
                    dr = "F"
                ElseIf c = "1" Then
                    dr = "G"
                ElseIf c = "2" Then
                    dr = "H"
                ElseIf c = "3" Then
                    dr = "J"
                ElseIf c = "4" Then
                    dr = "K"
                ElseIf c = "5" Then
                    dr = "L"
                ElseIf c = "6" Then
                    dr = "Q"
                ElseIf c = "7" Then
                    dr = "W"
                ElseIf c = "8" Then
                    dr = "E"
                ElseIf c = "9" Then
                    dr = "6"
                ElseIf c = "A" Then
                    dr = "5"
                ElseIf c = "B" Then
                    dr = "0"
                ElseIf c = "C" Then
                    dr = "9"
                ElseIf c = "D" Then
                    dr = "N"
                ElseIf c = "E" Then
                    dr = "C"
                Else
                    ' "F", lowercase letters and the empty string from positions past the end of m
                    ' all take this fallback.
                    dr = "1"
                End If
                macDOCTOR = macDOCTOR & dr
            Next
        Else
            For i = 1 To 12 Step 1
                sc = Mid(m, i, 1)
                If sc = "0" Then
                    dr = "M"
                ElseIf sc = "1" Then
                    dr = "N"
                ElseIf sc = "2" Then
                    dr = "B"
                ElseIf sc = "3" Then
                    dr = "V"
                ElseIf sc = "4" Then
                    dr = "C"
                ElseIf sc = "5" Then
                    dr = "X"
                ElseIf sc = "6" Then
                    dr = "Z"
                ElseIf sc = "7" Then
                    dr = "8"
                ElseIf sc = "8" Then
                    dr = "6"
                ElseIf sc = "9" Then
                    dr = "5"
                ElseIf sc = "A" Then
                    dr = "W"
                ElseIf sc = "B" Then
                    dr = "R"
                ElseIf sc = "C" Then
                    dr = "T"
                ElseIf sc = "D" Then
                    dr = "Y"
                ElseIf sc = "E" Then
                    dr = "O"
                Else
                    ' Same fallback rule as the even-year table, with its own character.
                    dr = "I"
                End If
                macDOCTOR = macDOCTOR & dr
            Next
        End If
        Return macDOCTOR
    End Function
    ''' <summary>
    ''' Registers a CD key typed by the user. An unknown key is rejected. A key with no MAC yet is
    ''' bound to this machine online and then stored locally. A key already bound to a MAC is
    ''' accepted only when that MAC is one of this machine's adapters.
    ''' </summary>
    Private Sub cmdreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreg.Click
        ' All six fields must be non-blank and the mobile number must be at least 10 characters
        ' after trimming; And evaluates every condition.
        If txtCD.Text.Trim <> "" And txtName.Text.Trim <> "" And txtEmail.Text.Trim <> "" And Len(txtMobile.Text.Trim) >= 10 And txtContact.Text.Trim <> "" And txtAddress.Text.Trim <> "" Then
            Dim Mycon_online As New MySql.Data.MySqlClient.MySqlConnection
            Dim mymulcmd_online As MySqlCommand
            Dim myreader_online As MySqlDataReader
            Dim ch As Integer = 0
            Try
                Mycon_online.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
                Mycon_online.Open()
            Catch ex As Exception
                MsgBox("Internet connection is needed to register the product. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
                Exit Sub
            End Try
            mymulcmd_online = Mycon_online.CreateCommand
            'MySQL QUERY
            mymulcmd_online.CommandText = "SELECT * FROM DOCTORMASTER WHERE CDKey = @CDKey"
            mymulcmd_online.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
            myreader_online = mymulcmd_online.ExecuteReader
            If myreader_online.Read = True Then
                ' A blank MAC on the vendor record means the key has never been activated.
                If myreader_online("MAC").ToString.Trim <> "" Then
                    ch = 0
                    For ctr = 0 To n
                        ' The stored MAC is compared untrimmed against each local address,
                        ' including slot n.
                        If max(ctr) = myreader_online("MAC").ToString Then
                            id = macDOCTOR(myreader_online("MAC").ToString)
                            Call LicenseReg()
                            Call Loader()
                            ch = 1
                            Exit For
                        End If
                    Next
                    If ch = 0 Then
                        ' No local adapter matched the MAC the key is bound to.
                        MsgBox("The CD-KEY is already used by another computer.", vbExclamation, "Invalid")
                    End If
                Else
                    ' First activation: NewReg binds the key online using the first adapter,
                    ' LicenseReg stores it locally, and Loader then finds the match.
                    Call NewReg()
                    Call LicenseReg()
                    Call Loader()
                End If
            Else
                MsgBox("Invalid CD-KEY.", MsgBoxStyle.Exclamation, "Invalid")
            End If
            myreader_online.Close()
            mymulcmd_online.Dispose()
            Mycon_online.Close()
        ElseIf Len(txtMobile.Text.Trim) < 10 Then
            MsgBox("Incorrect ContactNumber.", MsgBoxStyle.Exclamation, "Validation")
            txtMobile.Focus()
        Else
            MsgBox("Don't leave any fields blank.", MsgBoxStyle.Exclamation, "Validation")
        End If
    End Sub
    ''' <summary>
    ''' Same single-row replacement as LicenseAutoReg, but the CD key comes from the text box rather
    ''' than from the stored CDKey.
    ''' </summary>
    Private Sub LicenseReg()
        Dim myCon_ps As New SqlConnection
        Dim myCmd_ps As New SqlCommand
        myCon_ps.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myCon_ps.Open()
        myCmd_ps = myCon_ps.CreateCommand
        myCmd_ps.CommandText = "DELETE FROM MASTER"
        myCmd_ps.ExecuteNonQuery()
        myCmd_ps.Dispose()

        myCmd_ps.CommandText = "INSERT INTO MASTER VALUES(@RegDate,@CDKey,@RKey,0)"
        myCmd_ps.Parameters.AddWithValue("@RegDate", CStr(Now))
        myCmd_ps.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
        myCmd_ps.Parameters.AddWithValue("@RKey", id)
        myCmd_ps.ExecuteNonQuery()
        myCmd_ps.Dispose()
        myCon_ps.Close()
    End Sub
    ''' <summary>
    ''' Binds the CD key to this machine on the vendor server. It sets id from the first adapter's
    ''' address and updates the DOCTORMASTER row with the MAC, customer details and RKey. It then
    ''' adds a DOCTORBEGIN row only when none exists for the key.
    ''' </summary>
    Private Sub NewReg()
        Dim Mycon_online As New MySql.Data.MySqlClient.MySqlConnection
        Dim mymulcmd_online As MySqlCommand
        Dim myreader_online As MySqlDataReader
        ' Only the first adapter (index 0) is used for a new binding, so later matches in Loader
        ' depend on that adapter still being present.
        id = macDOCTOR(max(0))
        Try
            Mycon_online.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            Mycon_online.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to register the product. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            ' Returning here leaves the vendor record unchanged, but cmdreg_Click still goes on to
            ' LicenseReg and Loader.
            Exit Sub
        End Try
        mymulcmd_online = Mycon_online.CreateCommand
        mymulcmd_online.CommandText = "UPDATE DOCTORMASTER SET RegDate=@RegDate, MAC=@MAC, CustomerName=@CustomerName, Email=@Email, Mobile=@Mobile, ContactNumber=@ContactNumber, Address=@Address, RKey=@RKey WHERE CDKey = @CDKey"
        mymulcmd_online.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        mymulcmd_online.Parameters.AddWithValue("@MAC", max(0))
        mymulcmd_online.Parameters.AddWithValue("@CustomerName", txtName.Text.Trim)
        mymulcmd_online.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
        mymulcmd_online.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
        mymulcmd_online.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
        mymulcmd_online.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
        mymulcmd_online.Parameters.AddWithValue("@RKey", id)
        mymulcmd_online.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
        mymulcmd_online.ExecuteNonQuery()
        mymulcmd_online.Dispose()
        'Begin---------------DOCTORBEGIN---------------->>
        mymulcmd_online.Parameters.Clear()
        mymulcmd_online.CommandText = "SELECT CDKey FROM DOCTORBEGIN WHERE CDKey = @CDKey"
        mymulcmd_online.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
        myreader_online = mymulcmd_online.ExecuteReader
        mymulcmd_online.Dispose()
        ' The insert only runs when no DOCTORBEGIN row exists yet, so re-registering a key adds no
        ' second row.
        If myreader_online.Read = False Then
            ' The reader is closed before the next command runs on the same connection, which
            ' allows only one open reader.
            myreader_online.Close()
            mymulcmd_online.Parameters.Clear()
            mymulcmd_online.CommandText = "INSERT INTO DOCTORBEGIN VALUES(@RegDate,@MAC,@CDKey,@CustomerName,@Email,@Mobile,@ContactNumber,@Address,@RKey, 1800)"
            mymulcmd_online.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
            mymulcmd_online.Parameters.AddWithValue("@MAC", max(0))
            mymulcmd_online.Parameters.AddWithValue("@CDKey", txtCD.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@CustomerName", txtName.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@Email", txtEmail.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@Mobile", txtMobile.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@ContactNumber", txtContact.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@Address", txtAddress.Text.Trim)
            mymulcmd_online.Parameters.AddWithValue("@RKey", id)
            mymulcmd_online.ExecuteNonQuery()
            mymulcmd_online.Dispose()
        End If
        'End----------------DOCTORBEGIN----------------<<
        Mycon_online.Close()
    End Sub

    ''' <summary>
    ''' Name field: Enter moves on to Email only when the name is non-blank and is always swallowed.
    ''' Otherwise only letters, space, period and backspace get through; any other key is dropped
    ''' with a beep.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtName.Text.Trim <> "" Then
                txtEmail.Focus()
            End If
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Asc(e.KeyChar) <> 32 And Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mobile field: only digits, '+' and backspace are accepted. Enter moves to Contact and is
    ''' swallowed only when the field is non-blank.
    ''' </summary>
    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobile.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtMobile.Text.Trim <> "" Then
                txtContact.Focus()
                e.Handled = True
            End If
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the first local MASTER row into id and CDKey. id is reset to empty first, so an empty
    ''' table leaves an id that no 12-character derived key can equal.
    ''' </summary>
    Private Sub IDLoader()
        Dim myCon_ps As New SqlConnection 'Declaration of SQL Objects
        Dim myCmd_ps As New SqlCommand
        Dim myread_ps As SqlDataReader

        myCon_ps.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myCon_ps.Open()
        myCmd_ps = myCon_ps.CreateCommand
        myCmd_ps.CommandText = "SELECT * FROM MASTER"
        myread_ps = myCmd_ps.ExecuteReader
        id = ""
        If myread_ps.Read = True Then
            id = myread_ps("RKey").ToString
            CDKey = myread_ps("CDKey").ToString
        End If
        myCmd_ps.Dispose()
        myread_ps.Close()
        myCon_ps.Close()
    End Sub
    ''' <summary>
    ''' IDLoader must run before Loader because Loader compares against the id it loads.
    ''' </summary>
    Private Sub reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call IDLoader()
        Call Loader()
    End Sub
    ''' <summary>
    ''' CD-key field accepts only letters, digits and backspace; Enter advances to Name when the
    ''' field is non-blank.
    ''' </summary>
    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCD.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtCD.Text.Trim <> "" Then
                txtName.Focus()
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Email field rejects spaces and apostrophes; Enter always gets swallowed and advances only
    ''' when the field is non-blank.
    ''' </summary>
    Private Sub txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmail.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtEmail.Text.Trim <> "" Then
                txtMobile.Focus()
            End If
            e.Handled = True
        ElseIf e.KeyChar = " " Or e.KeyChar = "'" Then
            e.Handled = True
            Beep()
        End If
    End Sub
    ''' <summary>
    ''' Contact field blocks square brackets and silently turns an apostrophe into a backtick.
    ''' </summary>
    Private Sub txtocp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContact.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtContact.Text.Trim <> "" Then
                txtAddress.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' Address field applies the same bracket block and apostrophe substitution as Contact.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub cmdFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFree.Click
        Call ContinueFree()
    End Sub
    ''' <summary>
    ''' Allows a demo start while the DEMO counter is below 100, incrementing it each time. For
    ''' example, a count of 99 lets the user in and becomes 100, and the next attempt is refused. If
    ''' DEMO has no row, nothing happens and the form stays open.
    ''' </summary>
    Private Sub ContinueFree()
        Dim myCon_ps As New SqlConnection
        Dim myCmd_ps As New SqlCommand
        Dim myread_ps As SqlDataReader
        myCon_ps.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myCon_ps.Open()
        myCmd_ps = myCon_ps.CreateCommand
        myCmd_ps.CommandText = "SELECT DemoCount FROM DEMO"
        myread_ps = myCmd_ps.ExecuteReader
        myCmd_ps.Dispose()
        If myread_ps.Read = True Then
            If myread_ps("DemoCount") >= 100 Then
                MsgBox("Demo version of PELDEVO DOCTOR is expired." & vbNewLine & "Please register with the full version.", vbExclamation, "Demo Version Expired")
            Else
                ' The reader must be closed before the update runs on the same connection.
                myread_ps.Close()
                myCmd_ps.CommandText = "UPDATE DEMO SET DemoCount=DemoCount+1"
                myCmd_ps.ExecuteNonQuery()
                myCmd_ps.Dispose()
                front.Show()
                Me.Close()
            End If
        End If
        myread_ps.Close()
        myCon_ps.Close()
    End Sub
End Class
