Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
''' <summary>
''' SMS package registration: DOCTOR's counterpart of PROFIT's regAddon for its SMS package. The
''' package key is looked up on the vendor's server and the activation is kept in SMSMASTER, where
''' MDIMain checks it at sign-in.
''' </summary>
Public Class regSMS
    ''' <summary>
    ''' CDKey holds this install's registration key, read from MASTER when the form loads. PCDKey
    ''' holds the value stored against the package key, and LicenseReg compares it with
    ''' MDIMain.macSMS(CDKey).
    ''' </summary>
    Dim CDKey As String
    Dim PCDKey As String

    ''' <summary>
    ''' Only the first MASTER row is read. If there is no row, or its CDKey is empty, the form
    ''' closes at once, so cmdreg_Click can rely on CDKey being set.
    ''' </summary>
    Private Sub reg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim conSQL As New SqlConnection
        conSQL.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conSQL.Open()
        Dim cmdSQL As SqlCommand = conSQL.CreateCommand
        cmdSQL.CommandText = "SELECT * FROM MASTER"
        Dim rstSQL As SqlDataReader = cmdSQL.ExecuteReader
        cmdSQL.Dispose()
        CDKey = ""
        If rstSQL.Read Then CDKey = rstSQL("CDKey").ToString
        rstSQL.Close()
        conSQL.Close()
        If CDKey = "" Then
            MsgBox("Packages cannot be activated unless the software is registered.", MsgBoxStyle.Information, "Package activation")
            Me.Close()
        End If
    End Sub

    Private Sub cmdreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreg.Click
        ' A blank package key does nothing. No connection is tried.
        If txtPD.Text.Trim = "" Then Exit Sub
        Dim conSQL As New MySqlConnection
        Try
            ' Failure to open the MySQL connection to the server in My.Settings.VendorServer is
            ' reported as a missing internet connection, whatever the cause.
            conSQL.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=activation_user; PWD=<password>;"
            conSQL.Open()
        Catch ex As Exception
            MsgBox("Internet connection is needed to register the package. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")
            Exit Sub
        End Try
        Dim cmdSQL As MySqlCommand = conSQL.CreateCommand
        cmdSQL.CommandText = "SELECT * FROM SMSMASTER WHERE PDKey LIKE @PDKey"
        cmdSQL.Parameters.AddWithValue("@PDKey", txtPD.Text.Trim)
        Dim rstSQL As MySqlDataReader = cmdSQL.ExecuteReader
        ' There are four outcomes. An unused key (empty CDKey) is bound to this install, a key
        ' already bound to this CDKey is accepted again, a key bound to another CDKey is refused,
        ' and no matching row means the key is invalid.
        If rstSQL.Read Then
            If rstSQL("CDKey").ToString.Trim = "" Then
                ' A key not yet used is bound to this computer's CD key.
                rstSQL.Close()
                ' The reader must be closed before the UPDATE runs on the same connection, because
                ' a MySQL connection allows only one open reader.
                PCDKey = MDIMain.macSMS(CDKey)
                ' The WHERE clause reuses @PDKey, which is still in the Parameters collection from
                ' the SELECT. The three new parameters are appended to it.
                cmdSQL.CommandText = "UPDATE SMSMASTER SET RegDate=@RegDate, CDKey=@CDKey, PCDKey=@PCDKey, Product='PELDEVO DOCTOR' WHERE PDKey LIKE @PDKey"
                cmdSQL.Parameters.AddWithValue("@RegDate", Now.ToString("yyyy-MM-dd HH:mm:ss"))
                cmdSQL.Parameters.AddWithValue("@CDKey", CDKey)
                cmdSQL.Parameters.AddWithValue("@PCDKey", PCDKey)
                cmdSQL.ExecuteNonQuery()
                LicenseReg()
            ElseIf rstSQL("CDKey").ToString = CDKey Then
                ' PCDKey is read before the reader closes. After that, its values are no longer
                ' available.
                PCDKey = rstSQL("PCDKey").ToString
                rstSQL.Close()
                LicenseReg()
            Else
                rstSQL.Close()
                MsgBox("The PACKAGE KEY is already used by another computer.", MsgBoxStyle.Exclamation, "Invalid")
            End If
        Else
            rstSQL.Close()
            MsgBox("Invalid PACKAGE KEY.", MsgBoxStyle.Exclamation, "Invalid")
        End If
        cmdSQL.Dispose()
        conSQL.Close()
    End Sub

    ''' <summary>
    ''' Keeps the package in SMSMASTER and opens the SMS menus when the activation matches, as
    ''' MDIMain's Loader decides at sign-in.
    ''' </summary>
    Private Sub LicenseReg()
        ' The local SMSMASTER keeps a single row. Deleting everything before the insert makes a
        ' re-registration replace the previous package rather than add a second one.
        Dim conSQL As New SqlConnection
        conSQL.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conSQL.Open()
        Dim cmdSQL As SqlCommand = conSQL.CreateCommand
        cmdSQL.CommandText = "DELETE FROM SMSMASTER"
        cmdSQL.ExecuteNonQuery()
        ' The INSERT gives no column list, so the values must follow the table's column order:
        ' time, package key, then PCDKey.
        cmdSQL.CommandText = "INSERT INTO SMSMASTER VALUES(@RegTime,@PDKey,@PCDKey)"
        cmdSQL.Parameters.AddWithValue("@RegTime", Now)
        cmdSQL.Parameters.AddWithValue("@PDKey", txtPD.Text.Trim)
        cmdSQL.Parameters.AddWithValue("@PCDKey", PCDKey)
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        conSQL.Close()
        PDKey = txtPD.Text.Trim
        ' SMS is enabled and the form closes only when the stored PCDKey equals macSMS(CDKey) now.
        ' For an unused key, PCDKey was just set from this same call. If the values differ, the
        ' row is still saved, but the form stays open with AllowSMS unchanged.
        If PCDKey = MDIMain.macSMS(CDKey) Then
            AllowSMS = 1
            Me.Close()
        End If
    End Sub

    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPD.KeyPress
        ' Enter submits the key. Apart from Enter, only the digits (codes 48 to 57) and Backspace
        ' get through. Any other key, such as "A" (65), is swallowed with a beep.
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
End Class
