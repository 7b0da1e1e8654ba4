Imports System.Data.SqlClient
Public Class editpassword
    ''' <summary>
    ''' Writes the new password exactly as typed, with no trimming, and the clue with surrounding
    ''' spaces trimmed. It opens its own connection, and the shown code calls it only from
    ''' cmdpss_Click once both password checks have passed.
    ''' </summary>
    Private Sub updater()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        Dim cm As SqlCommand = con.CreateCommand
        ' Only the table name is built by concatenation from UserTable(). The three values go in
        ' as parameters.
        cm.CommandText = "UPDATE " & UserTable() & " SET Password=@Password, Clue=@Clue WHERE UserName = @UserName"
        cm.Parameters.AddWithValue("@Password", txtpssnew.Text)
        cm.Parameters.AddWithValue("@Clue", txtclue.Text.Trim)
        ' If UserName is Nothing, an empty string is sent instead, so the parameter always carries
        ' a value.
        cm.Parameters.AddWithValue("@UserName", If(UserName, ""))
        cm.ExecuteNonQuery()
        cm.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Reads the current user's row, compares the old password with it, then compares the new
    ''' password with its confirmation. Only if both match does it call updater.
    ''' </summary>
    Private Sub cmdpss_Click(sender As Object, e As EventArgs) Handles cmdpss.Click
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        Dim cmp As SqlCommand = con.CreateCommand
        cmp.CommandText = "SELECT * FROM " & UserTable() & " WHERE UserName = @UserName"
        cmp.Parameters.AddWithValue("@UserName", If(UserName, ""))
        Dim k As SqlDataReader
        k = cmp.ExecuteReader
        If k.Read Then
            ' This is an exact, case-sensitive comparison with no trimming. If the stored value is
            ' "abc", typing "abc " fails and clears all three boxes.
            If txtpssold.Text = k("Password").ToString Then
                ' The new password and its confirmation are also compared untrimmed, so a trailing
                ' space in one of them counts as a mismatch.
                If txtpssnew.Text = txtpsscon.Text Then
                    Dim [on] As String = txtpssold.Text.Trim.Replace("'", "`")
                    Dim tw As String = txtpssnew.Text.Trim.Replace("'", "`")
                    Dim th As String = txtpsscon.Text.Trim.Replace("'", "`")
                    Dim cl As String = txtclue.Text.Trim.Replace("'", "`")
                    ' The reader k is still open on con here. updater works anyway because it uses
                    ' a separate connection.
                    updater()
                    MsgBox("Password Changed Successfully.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Password Changed")
                    ' Execution continues after Close, so the reader and connection below are
                    ' still released.
                    Close()
                Else
                    MsgBox("Password mismatch between New Password and Password Confirmation.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Password Mismatch")
                    txtpssnew.Text = ""
                    txtpsscon.Text = ""
                    txtpssnew.Focus()
                End If
            Else
                MsgBox("Current Password Mismatch.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Mismatch")
                txtpssold.Text = ""
                txtpssnew.Text = ""
                txtpsscon.Text = ""
                txtpssold.Focus()
            End If
        Else
            MsgBox("UserName is not found in the database. It must be deleted.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Not Found")
        End If
        ' Every branch reaches this cleanup, including the not-found case.
        k.Close()
        cmp.Dispose()
        con.Close()
    End Sub

    Private Sub editpassword_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
            Exit Sub
        End If
        ' Ctrl must be the only modifier held, so Ctrl+Shift+S does not save.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            ' The key event arguments are passed through as EventArgs, and cmdpss_Click does not
            ' read them.
            cmdpss_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Whatever state the form was in, it is returned to Normal as it closes.
        WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub edit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' This is set unconditionally on Load, even when the constructor skipped it because
        ' MDIMain was not visible.
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        ' The clue box is prefilled from the database, so an untouched clue is written back
        ' unchanged when the password is saved.
        ClueLoader()
    End Sub
    ''' <summary>
    ''' If no row matches, txtclue keeps its designer text.
    ''' </summary>
    Private Sub ClueLoader()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"
        con.Open()
        Dim cmp As SqlCommand = con.CreateCommand
        cmp.CommandText = "SELECT * FROM " & UserTable() & " WHERE UserName = @UserName"
        cmp.Parameters.AddWithValue("@UserName", If(UserName, ""))
        Dim k As SqlDataReader
        k = cmp.ExecuteReader
        If k.Read Then
            txtclue.Text = k("Clue").ToString
        End If
        k.Close()
        cmp.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Enter moves focus along the chain old, new, confirm, clue, and Enter in the clue box
    ''' submits. Brackets are refused with a beep. Only typed characters pass through here, since
    ''' pasted text does not raise KeyPress.
    ''' </summary>
    Private Sub txtpssold_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpssold.KeyPress
        If e.KeyChar = Chr(13) Then
            txtpssnew.Focus()
            e.Handled = True
            Exit Sub

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        Else
            If e.KeyChar = "'" Then
                ' Replacing KeyChar changes the character that gets inserted, so typing O'Neil
                ' produces O`Neil.
                e.KeyChar = "`"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rules as the old-password box, with Enter moving focus to the confirmation.
    ''' </summary>
    Private Sub txtpssnew_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpssnew.KeyPress
        If e.KeyChar = Chr(13) Then
            txtpsscon.Focus()
            e.Handled = True
            Exit Sub

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        Else
            If e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same rules, with Enter moving focus to the clue box.
    ''' </summary>
    Private Sub txtpsscon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpsscon.KeyPress
        If e.KeyChar = Chr(13) Then
            txtclue.Focus()
            e.Handled = True
            Exit Sub

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        Else
            If e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub

    Private Sub txtclue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtclue.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter here submits the form, which closes it if the change succeeds.
            cmdpss_Click(sender, e)
            e.Handled = True
            Exit Sub

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        Else
            If e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub

    Private Sub txtpssold_TextChanged(sender As Object, e As EventArgs) Handles txtpssold.TextChanged

    End Sub

    Private Sub txtpssnew_TextChanged(sender As Object, e As EventArgs) Handles txtpssnew.TextChanged

    End Sub

    Private Sub txtpsscon_TextChanged(sender As Object, e As EventArgs) Handles txtpsscon.TextChanged

    End Sub

    Private Sub txtclue_TextChanged(sender As Object, e As EventArgs) Handles txtclue.TextChanged

    End Sub
End Class
