Imports System.Data.SqlClient
Public Class front

    ''' <summary>
    ''' Loading the user list here means the combo box already offers every name from USERMASTER
    ''' before the user types anything.
    ''' </summary>
    Private Sub front_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        loader()
    End Sub
    ''' <summary>
    ''' Each call clears the combo box first and then adds one item per UserName row, so reloading
    ''' never leaves duplicate names.
    ''' </summary>
    Private Sub loader()
        Dim conn As New SqlConnection
        ' The connection goes to the SQLEXPRESS instance on the machine named by the shared
        ' ServerName value, using the DOCTORSTORAGE database.
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='DB_PASSWORD_PLACEHOLDER'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "SELECT UserName FROM USERMASTER"
        Dim rd As SqlDataReader
        rd = cmd.ExecuteReader
        cmbuser.Items.Clear()
        While rd.Read
            cmbuser.Items.Add(rd.Item("UserName").ToString)
        End While
        cmd.Dispose()
        rd.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' This finds the user with a parameterised query on the trimmed name. Only when a row exists
    ''' and the password box matches its Password column does the main MDI window open and this form
    ''' close.
    ''' </summary>
    Private Sub cmdin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdin.Click
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='DB_PASSWORD_PLACEHOLDER'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM USERMASTER WHERE UserName = @UserName"
        cmd.Parameters.AddWithValue("@UserName", cmbuser.Text.Trim)
        Dim rd As SqlDataReader
        rd = cmd.ExecuteReader
        If rd.Read = True Then
            ' The shared UserName and UserRegNo values are filled from the matched row before the
            ' password comparison runs.
            UserName = cmbuser.Text.Trim
            UserRegNo = rd.Item("RegNo").ToString
            Dim enteredpassword As String = txtpss.Text.Trim
            enteredpassword = enteredpassword.Replace("'", "`")
            ' String equality here is ordinal and case-sensitive, so "Secret" does not match a
            ' stored "secret".
            If txtpss.Text = rd.Item("Password").ToString Then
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
        ' Cleanup runs only after any message box is dismissed, so the connection stays open while
        ' a dialog is showing.
        cmd.Dispose()
        rd.Close()
        conn.Close()
    End Sub
    Private Sub cmbuser_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbuser.GotFocus
        ' The literal "UserName" works as hint text: it is cleared when the box gains focus and
        ' put back when the box is left empty.
        If cmbuser.Text.Trim = "UserName" Then
            cmbuser.Text = ""
        End If

    End Sub
    Private Sub cmbuser_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbuser.LostFocus
        If cmbuser.Text.Trim = "" Then
            cmbuser.Text = "UserName"
        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter moves focus to the password box, and setting Handled keeps the keystroke from
    ''' reaching the combo box.
    ''' </summary>
    Private Sub cmbuser_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbuser.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtpss.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbuser_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbuser.SelectedIndexChanged
        ' The hint button is enabled only while a user name is showing.
        If cmbuser.Text <> "" Then
            cmdclue.Enabled = True
        Else : cmdclue.Enabled = False
        End If

    End Sub

    Private Sub txtpss_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtpss.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enter submits the login by calling the click handler directly with this key event's
            ' arguments.
            cmdin_Click(sender, e)
            e.Handled = True

        ElseIf CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
            e.Handled = True
            Beep()
        ElseIf CStr(e.KeyChar) = "'" Then
            ' Replacing KeyChar changes the character inserted, so typing ' puts ` into the box.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub


    ''' <summary>
    ''' This shows the Clue column for the selected user, using the untrimmed name. When no row
    ''' matches, nothing is shown.
    ''' </summary>
    Private Sub cmdclue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdclue.Click
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='DB_PASSWORD_PLACEHOLDER'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM USERMASTER WHERE UserName = @UserName"
        cmd.Parameters.AddWithValue("@UserName", cmbuser.Text)
        Dim rd As SqlDataReader
        rd = cmd.ExecuteReader
        If rd.Read = True Then
            MsgBox("Password Hint : " + rd.Item("Clue").ToString, MsgBoxStyle.Question, "Hint")
        End If
        cmd.Dispose()
        rd.Close()
        conn.Close()
    End Sub

    Private Sub txtpss_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtpss.TextChanged

    End Sub
End Class
