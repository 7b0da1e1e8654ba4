Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
''' <summary>
''' Activates one of three optional packages (SMS, barcode or membership, chosen by the global
''' ForActivation) by binding a package key typed by the user to this computer's key. On load the
''' form picks the package table, reads the computer key from the local MASTER table and the stored
''' activation code from the package table, and Loader checks that code against a fixed character
''' substitution of the computer key. A match sets the package's Allow flag and closes the form; a
''' mismatch empties the local package table. Registering looks the package key up on the MySQL
''' server in My.Settings.VendorServer: an unbound key is bound here by NewReg, a key already bound
''' to this computer reuses its stored code, and a key bound elsewhere is refused. Accepted keys are
''' written locally by LicenseReg, which enables the package's menus, and then Loader runs again.
''' </summary>
Public Class regAddon

    Dim id, mac As String
    Dim max(100) As String
    ''' <summary>
    ''' Computer key read from the local MASTER table by PCDLoader; it is both the input to the
    ''' substitution functions and the value compared against the server row's CDKey.
    ''' </summary>
    Dim CDKey As String
    ''' <summary>
    ''' Activation code: loaded from the local package table, replaced by the server's stored code
    ''' or a freshly computed one during registration, and compared by Loader.
    ''' </summary>
    Dim PCDKey As String
    ''' <summary>
    ''' Name of the package table (SMSMASTER, BARCODEMASTER or MEMBERSHIPMASTER) set in reg_Load;
    ''' the same name is used for the local SQL Server table and the remote MySQL table.
    ''' </summary>
    Dim strTable As String
    Dim n As Integer

    ''' <summary>
    ''' Runs the substitution that matches ForActivation on CDKey and compares it with PCDKey. Each
    ''' branch that matches closes the form and returns early, so DeleteMAC is reached only when the
    ''' stored code is wrong or empty.
    ''' </summary>
    Private Sub Loader()

        If ForActivation = 1 Then
            If PCDKey = macSMS(CDKey) Then
                AllowSMS = True
                Me.Close()
                Exit Sub
            End If
        ElseIf ForActivation = 2 Then
            If PCDKey = macBarcode(CDKey) Then
                AllowBarcode = True
                Me.Close()
                Exit Sub
            End If
        Else
            If PCDKey = macCard(CDKey) Then
                AllowCard = True
                Me.Close()
                Exit Sub
            End If
        End If

        ' Clears a stale or mismatched local activation so a later PCDLoader finds no code for
        ' this package.
        DeleteMAC()
    End Sub

    ''' <summary>
    ''' Deletes every row of the package table on the SQL Server Express instance named by
    ''' ServerName and DBName, removing the local activation for the current package.
    ''' </summary>
    Private Sub DeleteMAC()
        Dim conSQL As New SqlConnection
        Dim cmdSQL As New SqlCommand
        conSQL.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & _
                "\SQLEXPRESS;Database=" & DBName & ";" & _
                "User Id=UserPeldevoProfit;Password='<password>'"
        conSQL.Open()
        cmdSQL = conSQL.CreateCommand
        cmdSQL.CommandText = "DELETE FROM " & strTable
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        conSQL.Close()
    End Sub

    ''' <summary>
    ''' Builds the SMS activation code by mapping each of the first 16 characters of m through a
    ''' fixed table. The result is always 16 characters, because positions past the end of m make
    ''' Mid return an empty string, which takes the Else branch.
    ''' </summary>
    Private Function macSMS(ByVal m As String) As String
        Dim n As Integer
        Dim max(16), temp, n1 As String
        n1 = ""
        For n = 1 To 16
            ' Mid is 1-based, so n runs 1 to 16 and slot 0 of max is never filled.
            temp = Mid(m, n, 1)
            If temp = "0" Then
                max(n) = "Q"
            ElseIf temp = "1" Then
                max(n) = "W"
            ElseIf temp = "2" Then
                max(n) = "E"
            ElseIf temp = "3" Then
                max(n) = "R"
            ElseIf temp = "4" Then
                max(n) = "T"
            ElseIf temp = "5" Then
                max(n) = "Y"
            ElseIf temp = "6" Then
                max(n) = "U"
            ElseIf temp = "7" Then
                max(n) = "I"
            ElseIf temp = "8" Then
                max(n) = "O"
            ElseIf temp = "9" Then
                max(n) = "P"
            ElseIf temp = "A" Then
                max(n) = "L"
            ElseIf temp = "B" Then
                max(n) = "K"
            ElseIf temp = "C" Then
                max(n) = "J"
            ElseIf temp = "D" Then
                max(n) = "H"
            ElseIf temp = "E" Then
                max(n) = "G"
            ElseIf temp = "F" Then
                max(n) = "F"
            ElseIf temp = "G" Then
                max(n) = "D"
            ElseIf temp = "H" Then
                max(n) = "S"
            ElseIf temp = "I" Then
                max(n) = "A"

            ElseIf temp = "J" Then
                max(n) = "1"
            ElseIf temp = "K" Then
                max(n) = "2"
            ElseIf temp = "L" Then
                max(n) = "3"
            ElseIf temp = "M" Then
                max(n) = "4"
            ElseIf temp = "N" Then
                max(n) = "5"
            ElseIf temp = "O" Then
                max(n) = "6"
            ElseIf temp = "P" Then
                max(n) = "7"
            ElseIf temp = "Q" Then
                max(n) = "8"
            ElseIf temp = "R" Then
                max(n) = "9"
            ElseIf temp = "S" Then
                max(n) = "0"

            ElseIf temp = "T" Then
                max(n) = "M"
            ElseIf temp = "U" Then
                max(n) = "N"
            ElseIf temp = "V" Then
                max(n) = "B"
            ElseIf temp = "W" Then
                max(n) = "V"
            ElseIf temp = "X" Then
                max(n) = "C"
            ElseIf temp = "Y" Then
                max(n) = "X"
            Else
                max(n) = "Z"
            End If
            ' The output is built by appending, so position n of the result depends only on
            ' position n of m.
            n1 = n1 & max(n)
        Next
        Return n1
    End Function

    ''' <summary>
    ''' Same scheme as macSMS with a different table, so the same computer key yields a different
    ''' code for the membership package and codes cannot be reused across packages.
    ''' </summary>
    Private Function macCard(ByVal m As String) As String
        Dim n As Integer
        Dim max(16), temp, n1 As String
        n1 = ""
        For n = 1 To 16
            temp = Mid(m, n, 1)
            If temp = "0" Then
                max(n) = "M"
            ElseIf temp = "1" Then
                max(n) = "N"
            ElseIf temp = "2" Then
                max(n) = "B"
            ElseIf temp = "3" Then
                max(n) = "V"
            ElseIf temp = "4" Then
                max(n) = "C"
            ElseIf temp = "5" Then
                max(n) = "X"
            ElseIf temp = "6" Then
                max(n) = "Z"
            ElseIf temp = "7" Then
                max(n) = "P"
            ElseIf temp = "8" Then
                max(n) = "O"
            ElseIf temp = "9" Then
                max(n) = "I"
            ElseIf temp = "A" Then
                max(n) = "U"
            ElseIf temp = "B" Then
                max(n) = "Y"
            ElseIf temp = "C" Then
                max(n) = "T"
            ElseIf temp = "D" Then
                max(n) = "R"
            ElseIf temp = "E" Then
                max(n) = "E"
            ElseIf temp = "F" Then
                max(n) = "W"
            ElseIf temp = "G" Then
                max(n) = "Q"
            ElseIf temp = "H" Then
                max(n) = "1"
            ElseIf temp = "I" Then
                max(n) = "2"

            ElseIf temp = "J" Then
                max(n) = "3"
            ElseIf temp = "K" Then
                max(n) = "4"
            ElseIf temp = "L" Then
                max(n) = "5"
            ElseIf temp = "M" Then
                max(n) = "0"
            ElseIf temp = "N" Then
                max(n) = "9"
            ElseIf temp = "O" Then
                max(n) = "8"
            ElseIf temp = "P" Then
                max(n) = "7"
            ElseIf temp = "Q" Then
                max(n) = "6"

            ElseIf temp = "R" Then
                max(n) = "A"
            ElseIf temp = "S" Then
                max(n) = "S"
            ElseIf temp = "T" Then
                max(n) = "D"
            ElseIf temp = "U" Then
                max(n) = "F"
            ElseIf temp = "V" Then
                max(n) = "G"
            ElseIf temp = "W" Then
                max(n) = "L"
            ElseIf temp = "X" Then
                max(n) = "K"
            ElseIf temp = "Y" Then
                max(n) = "J"
            Else
                max(n) = "H"
            End If
            n1 = n1 & max(n)
        Next
        Return n1
    End Function

    ''' <summary>
    ''' Barcode variant of the substitution; its table differs from both macSMS and macCard, so each
    ''' package's stored code only matches its own function in Loader.
    ''' </summary>
    Private Function macBarcode(ByVal m As String) As String
        Dim n As Integer
        Dim max(16), temp, n1 As String
        n1 = ""
        For n = 1 To 16
            temp = Mid(m, n, 1)
            If temp = "0" Then
                max(n) = "Q"
            ElseIf temp = "1" Then
                max(n) = "W"
            ElseIf temp = "2" Then
                max(n) = "R"
            ElseIf temp = "3" Then
                max(n) = "E"
            ElseIf temp = "4" Then
                max(n) = "Y"
            ElseIf temp = "5" Then
                max(n) = "T"
            ElseIf temp = "6" Then
                max(n) = "I"
            ElseIf temp = "7" Then
                max(n) = "U"
            ElseIf temp = "8" Then
                max(n) = "O"
            ElseIf temp = "9" Then
                max(n) = "P"
            ElseIf temp = "A" Then
                max(n) = "J"
            ElseIf temp = "B" Then
                max(n) = "K"
            ElseIf temp = "C" Then
                max(n) = "G"
            ElseIf temp = "D" Then
                max(n) = "F"
            ElseIf temp = "E" Then
                max(n) = "D"
            ElseIf temp = "F" Then
                max(n) = "S"
            ElseIf temp = "G" Then
                max(n) = "2"

            ElseIf temp = "H" Then
                max(n) = "X"
            ElseIf temp = "I" Then
                max(n) = "B"
            ElseIf temp = "J" Then
                max(n) = "V"
            ElseIf temp = "K" Then
                max(n) = "C"
            ElseIf temp = "L" Then
                max(n) = "N"
            ElseIf temp = "M" Then
                max(n) = "M"
            ElseIf temp = "N" Then
                max(n) = "9"
            ElseIf temp = "O" Then
                max(n) = "5"
            ElseIf temp = "P" Then
                max(n) = "1"
            ElseIf temp = "Q" Then
                max(n) = "8"
            ElseIf temp = "R" Then
                max(n) = "6"
            ElseIf temp = "S" Then
                max(n) = "A"
            ElseIf temp = "T" Then
                max(n) = "4"
            ElseIf temp = "U" Then
                max(n) = "Z"
            ElseIf temp = "V" Then
                max(n) = "3"
            ElseIf temp = "W" Then
                max(n) = "7"

            ElseIf temp = "X" Then
                max(n) = "H"
            ElseIf temp = "Y" Then
                max(n) = "L"
            Else
                max(n) = "0"
            End If
            n1 = n1 & max(n)
        Next
        Return n1
    End Function

    ''' <summary>
    ''' Looks up the entered package key on the remote server and decides between reusing an
    ''' existing binding, creating a new one or refusing.
    ''' </summary>
    Private Sub cmdreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreg.Click
        ' A blank key does nothing, so no connection is attempted.
        If txtPD.Text.Trim = "" Then Exit Sub
        Dim conSQL As New MySqlConnection
        Dim cmdSQL As MySqlCommand
        Dim rstSQL As MySqlDataReader
        Dim n As Integer = 0
        ' Any failure to open the remote connection is reported as missing internet access and the
        ' registration stops before any local change.
        Try
            conSQL.ConnectionString = "SERVER=" & My.Settings.VendorServer & ";" & _
                                      "PORT=3306; " & _
                                      "DATABASE=ckeyin_CKEYSTORAGE; " & _
                                      "UID=activation_user; " & _
                                      "PWD=<password>;"
            conSQL.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to register the package. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            Exit Sub
        End Try

        ' Only the SMS package copies the key into the global PDKey.
        If ForActivation = 1 Then PDKey = txtPD.Text.Trim

        cmdSQL = conSQL.CreateCommand
        ' The table name is concatenated while the key is passed as a parameter; only the first
        ' matching row is read below.
        cmdSQL.CommandText = "SELECT * FROM " & strTable & " WHERE PDKey LIKE @PDKey"
        cmdSQL.Parameters.AddWithValue("@PDKey", txtPD.Text.Trim)
        rstSQL = cmdSQL.ExecuteReader

        If rstSQL.Read Then
            ' An empty CDKey column on the server row means the package key has not yet been bound
            ' to any computer.
            If rstSQL("CDKEY").ToString.Trim <> "" Then
                ' The key is already bound; re-registration is allowed only from the same computer
                ' key, and then the server's stored code is reused instead of recomputed.
                If CDKey = rstSQL("CDKey").ToString Then
                    PCDKey = rstSQL("PCDKey").ToString
                    LicenseReg()
                    Loader()
                Else
                    MsgBox("The PACKAGE KEY is already used by another computer.", MsgBoxStyle.Exclamation, "Invalid")
                End If
            Else
                ' First use of the key: NewReg computes PCDKey and writes the binding to the
                ' server, LicenseReg stores it locally, and Loader then closes the form if the
                ' code matches.
                NewReg()
                LicenseReg()
                Loader()
            End If
        Else
            MsgBox("Invalid PACKAGE KEY.", MsgBoxStyle.Exclamation, "Invalid")
        End If
        rstSQL.Close()
        cmdSQL.Dispose()
        conSQL.Close()
    End Sub

    ''' <summary>
    ''' Replaces the local activation for the current package with a single row holding the time,
    ''' the entered package key and PCDKey, then enables the package's menus on MDIMain.
    ''' </summary>
    Private Sub LicenseReg()
        Dim conSQL As New SqlConnection
        Dim cmdSQL As New SqlCommand

        conSQL.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & _
                 "\SQLEXPRESS;Database=" & DBName & ";" & _
                 "User Id=UserPeldevoProfit;Password='<password>'"
        conSQL.Open()
        cmdSQL = conSQL.CreateCommand
        ' Deleting first keeps the local table at one row, which PCDLoader relies on when it reads
        ' only the first row.
        cmdSQL.CommandText = "DELETE FROM " & strTable
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()

        ' VALUES has no column list, so the local table's columns must be in the order RegDate,
        ' PDKey, PCDKey.
        cmdSQL.CommandText = "INSERT INTO " & strTable & " VALUES(@RegDate,@PDKey,@PCDKey)"
        ' The local date uses CStr, which follows the machine's regional format, unlike the fixed
        ' yyyy-MM-dd HH:mm:ss text sent to the server in NewReg.
        cmdSQL.Parameters.AddWithValue("@RegDate", CStr(Now))
        cmdSQL.Parameters.AddWithValue("@PDKey", txtPD.Text.Trim)
        cmdSQL.Parameters.AddWithValue("@PCDKey", PCDKey)
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        conSQL.Close()

        ' The menus enabled here must match the package whose code was just stored, using the same
        ' ForActivation numbering as reg_Load.
        If ForActivation = 1 Then
            With MDIMain
                .MySMSMenu.Enabled = True
                .MyContactsMenu.Enabled = True
                .BulkSMSMenu.Enabled = True
            End With
        ElseIf ForActivation = 2 Then
            With MDIMain
                .EditBarcodeGenerationMenu.Enabled = True
            End With
        Else
            With MDIMain
                .CardDetailMenu.Enabled = True
                .WishMembersMenu.Enabled = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Binds an unbound package key on the server to this computer by storing the computer key, the
    ''' computed activation code, the time and the product name.
    ''' </summary>
    Private Sub NewReg()
        Dim conSQL As New MySqlConnection
        Dim cmdSQL As MySqlCommand

        ' PCDKey is computed before connecting, so it holds the new code for the LicenseReg and
        ' Loader calls that follow in cmdreg_Click whether or not the update below runs.
        If ForActivation = 1 Then
            PCDKey = macSMS(CDKey)
        ElseIf ForActivation = 2 Then
            PCDKey = macBarcode(CDKey)
        Else
            PCDKey = macCard(CDKey)
        End If

        Try
            conSQL.ConnectionString = "SERVER=" & My.Settings.VendorServer & ";" & _
                                      "PORT=3306; " & _
                                      "DATABASE=ckeyin_CKEYSTORAGE; " & _
                                      "UID=activation_user; " & _
                                      "PWD=<password>;"
            conSQL.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to register the package. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            Exit Sub
        End Try

        cmdSQL = conSQL.CreateCommand
        cmdSQL.CommandText = "UPDATE " & strTable & " SET RegDate=@RegDate, CDKey=@CDKey, PCDKey=@PCDKey, Product='PELDEVO PROFIT' WHERE PDKey LIKE @PDKey"
        ' The timestamp is formatted as text in a fixed year-first layout for the server's RegDate
        ' column.
        cmdSQL.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
        cmdSQL.Parameters.AddWithValue("@CDKey", CDKey)
        cmdSQL.Parameters.AddWithValue("@PCDKey", PCDKey)
        cmdSQL.Parameters.AddWithValue("@PDKey", txtPD.Text.Trim)
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        conSQL.Close()
    End Sub

    ''' <summary>
    ''' Loads the state that Loader checks: CDKey from the first row of MASTER and PCDKey from the
    ''' first row of the package table. Both are reset to empty first so a missing row leaves an
    ''' empty value rather than an old one.
    ''' </summary>
    Private Sub PCDLoader()
        Dim conSQL As New SqlConnection
        Dim cmdSQL As SqlCommand
        Dim rstSQL As SqlDataReader

        conSQL.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & _
                "\SQLEXPRESS;Database=" & DBName & ";" & _
                "User Id=UserPeldevoProfit;Password='<password>'"
        conSQL.Open()

        cmdSQL = conSQL.CreateCommand
        cmdSQL.CommandText = "SELECT * FROM MASTER"
        rstSQL = cmdSQL.ExecuteReader
        cmdSQL.Dispose()
        CDKey = ""
        ' An empty MASTER table leaves CDKey empty, which triggers the message below.
        If rstSQL.Read Then CDKey = rstSQL("CDKey").ToString
        rstSQL.Close()

        cmdSQL.CommandText = "SELECT * FROM " & strTable
        rstSQL = cmdSQL.ExecuteReader
        cmdSQL.Dispose()
        PCDKey = ""
        If rstSQL.Read Then
            PCDKey = rstSQL("PCDKey").ToString
            ' As in cmdreg_Click, only the SMS package restores the global PDKey.
            If ForActivation = 1 Then PDKey = rstSQL("PDKey").ToString
        End If
        rstSQL.Close()

        conSQL.Close()

        ' Without a computer key no package code can be derived, so the form is closed instead of
        ' offering registration.
        If CDKey = "" Then
            MsgBox("Packages cannot be activated unless the software is registered.", MsgBoxStyle.Information, "Package activation")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Sets the title and package table from ForActivation (1 SMS, 2 barcode, anything else
    ''' membership) before loading keys; strTable must be set here because every other method builds
    ''' its SQL from it.
    ''' </summary>
    Private Sub reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If ForActivation = 1 Then
            Me.Text = "SMS PACKAGE REGISTRATION"
            lblhead.Text = "SMS PACKAGE REGISTRATION"
            strTable = "SMSMASTER"
        ElseIf ForActivation = 2 Then
            Me.Text = "BARCODE PACKAGE REGISTRATION"
            lblhead.Text = "BARCODE PACKAGE REGISTRATION"
            strTable = "BARCODEMASTER"
        Else
            Me.Text = "MEMBERSHIP PACKAGE REGISTRATION"
            lblhead.Text = "MEMBERSHIP PACKAGE REGISTRATION"
            strTable = "MEMBERSHIPMASTER"
        End If
        PCDLoader()
        ' Checks the stored activation at once, so an already activated package sets its Allow
        ' flag and closes the form without user input.
        Loader()
    End Sub

    ''' <summary>
    ''' Restricts the package key box to digits and backspace, and makes Enter behave like the
    ''' register button.
    ''' </summary>
    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPD.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdreg_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtcd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPD.TextChanged
    End Sub
End Class
