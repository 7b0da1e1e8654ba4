''' <summary>
''' A Windows Forms screen that lists, creates, edits and deletes the users of whichever table
''' UserTable() names, together with their permission flags. Loader fills the user list and selects
''' the first entry, and that selection makes UserDisplayer load the user's type and check the
''' permission items from the row's columns. New clears the fields and switches to insert mode. Save
''' copies each checked item into per as 1 or 0. Saver or Updater then writes per, depending on
''' updt. For USERMASTER the DoctorRights columns map to the first six items; otherwise eleven fixed
''' columns map to items 0–10.
''' </summary>
Public Class user
    ''' <summary>
    ''' Save mode flag: 0 (set by cmdNew_Click) makes cmdSave_Click insert through Saver, and 1 (set
    ''' on every user selection) makes it update through Updater.
    ''' </summary>
    Dim updt As Integer
    ''' <summary>
    ''' Eleven slots, indexes 0–10, one per permission item, each 1 or 0; cmdSave_Click fills them
    ''' and Saver, Updater and AddDoctorRights read them.
    ''' </summary>
    Dim per(10) As Integer
    ''' <summary>
    ''' DOCTOR's USERMASTER columns, in the order of the permission items this screen shows there
    ''' (MDIMain.Permissions reads them).
    ''' </summary>
    Dim DoctorRights() As String = {"Editing", "Appointment", "Checkup", "Reports", "Trans", "Msg"}


    ''' <summary>
    ''' Enter moves from the type box to the permission list, and the key is marked handled so the
    ''' combo does nothing more with it.
    ''' </summary>
    Private Sub cmbtype_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtype.KeyPress
        If e.KeyChar = ChrW(13) Then
            listpermission.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Picking a type presets the checks: Admin checks everything; Receptionist or Manager checks
    ''' everything but a few items; any other text, including the empty text after cmdNew_Click
    ''' clears the selection, unchecks all.
    ''' </summary>
    Private Sub cmbdc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtype.SelectedIndexChanged
        Dim i As Integer
        If cmbtype.Text = "Admin" Then
            For i = 0 To listpermission.Items.Count - 1
                listpermission.SetItemChecked(i, True)
            Next
        Else
            If cmbtype.Text = "Receptionist" Or cmbtype.Text = "Manager" Then
                For i = 0 To listpermission.Items.Count - 1
                    listpermission.SetItemChecked(i, True)
                Next
                ' Indexes 5, 7 and 8 are the TransReport, Msg and Membership columns; DOCTOR's list has
                ' six items, and its index 5 is Msg.
                listpermission.SetItemChecked(5, False)
                If UserTable() = "BILLUSER" Then
                    listpermission.SetItemChecked(7, False)
                    listpermission.SetItemChecked(8, False)
                End If
            Else
                For i = 0 To listpermission.Items.Count - 1
                    listpermission.SetItemChecked(i, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exact modifier matches are required, so Ctrl+Shift+N does not count as Ctrl+N.
    ''' </summary>
    Private Sub user_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            cmdNew_Click(sender, e)
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            cmdSave_Click(sender, e)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+D acts only while the button reads Delete, so the shortcut never triggers the
            ' Cancel path of a new-user entry.
            If cmdDeleteCancel.Text = "Delete" Then
                cmdDeleteCancel_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' For USERMASTER the list is rebuilt with six labels in DoctorRights order, because item i is
    ''' read and written as column DoctorRights(i).
    ''' </summary>
    Private Sub user_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        If UserTable() = "USERMASTER" Then
            listpermission.Items.Clear()
            listpermission.Items.AddRange(New Object() {"Editing masters", "Appointments", "Checkup", "Viewing reports", "Transactions", "Messages"})
        End If
        ' Loader ends by selecting the first user, so the form opens in update mode with that user
        ' shown.
        Loader()
        listuser.Focus()
    End Sub

    ''' <summary>
    ''' Reads every UserName of the current table into listuser, one item per row, in the order the
    ''' reader returns them.
    ''' </summary>
    Private Sub Loader()
        Dim connection As New SqlClient.SqlConnection
        Dim selectionquery As SqlClient.SqlCommand
        Dim reading As SqlClient.SqlDataReader
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connection.Open()

        selectionquery = connection.CreateCommand
        ' The table comes from UserTable(), so one form serves both user tables.
        selectionquery.CommandText = "SELECT * FROM " & UserTable()
        reading = selectionquery.ExecuteReader

        listuser.Items.Clear()
        While reading.Read
            listuser.Items.Add(reading("UserName").ToString)
        End While

        selectionquery.Dispose()
        reading.Close()
        connection.Close()

        ' Selecting index 0 raises listuser_SelectedIndexChanged, so after every reload (start,
        ' save, delete, cancel) the first user is shown and updt is 1.
        listuser.SetSelected(0, True)

    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' Zero sends the next Save to Saver instead of Updater.
        updt = 0
        For i = 0 To listpermission.Items.Count - 1
            listpermission.SetItemChecked(i, False)
        Next
        txtuser.Enabled = True
        cmbtype.Enabled = True
        listpermission.Enabled = True
        cmbtype.SelectedIndex = -1
        txtuser.Text = ""
        txtuser.Focus()
        ' The caption is the button's mode: while it reads Cancel, cmdDeleteCancel_Click reloads
        ' instead of deleting.
        cmdDeleteCancel.Text = "Cancel"
    End Sub

    Private Sub listuser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listuser.SelectedIndexChanged
        updt = 1
        ' The Admin row keeps its type and rights: both controls are disabled while it is
        ' selected.
        If listuser.SelectedItem.ToString = "Admin" Then
            cmbtype.Enabled = False
            listpermission.Enabled = False
        Else
            cmbtype.Enabled = True
            listpermission.Enabled = True
        End If
        ' The name box is locked in update mode because Updater and Deleter use its text as the
        ' WHERE key.
        txtuser.Enabled = False
        cmdDeleteCancel.Text = "Delete"
        UserDisplayer()
    End Sub

    Private Sub UserDisplayer()
        Dim connection As New SqlClient.SqlConnection
        Dim selectionquery As SqlClient.SqlCommand
        Dim reading As SqlClient.SqlDataReader
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connection.Open()

        selectionquery = connection.CreateCommand
        selectionquery.CommandText = "SELECT * FROM " & UserTable() & " WHERE UserName = @UserName"
        selectionquery.Parameters.AddWithValue("@UserName", listuser.SelectedItem.ToString)
        reading = selectionquery.ExecuteReader

        selectionquery.Dispose()
        Dim i As Integer
        ' All items are cleared first, so when no row matches the name, every item stays
        ' unchecked.
        For i = listpermission.Items.Count - 1 To 0 Step -1
            listpermission.SetItemChecked(i, False)
        Next

        If reading.Read Then

            txtuser.Text = reading("UserName").ToString
            ' If setting the type fires the type box's preset handler, the checks it sets are
            ' overwritten below, so the stored rights win.
            cmbtype.Text = reading("Type").ToString
            If UserTable() = "USERMASTER" Then
                For i = 0 To DoctorRights.Length - 1
                    listpermission.SetItemChecked(i, CBool(reading(DoctorRights(i))))
                Next
            Else
                ' This index-to-column order must match the per order used in the BILLUSER
                ' statements of Saver and Updater.
                listpermission.SetItemChecked(0, CBool(reading("Billing")))
                listpermission.SetItemChecked(1, CBool(reading("EstMaking")))
                listpermission.SetItemChecked(2, CBool(reading("Purchase")))
                listpermission.SetItemChecked(3, CBool(reading("OtherTrans")))
                listpermission.SetItemChecked(4, CBool(reading("Editing")))
                listpermission.SetItemChecked(5, CBool(reading("TransReport")))
                listpermission.SetItemChecked(6, CBool(reading("Accounts")))
                listpermission.SetItemChecked(7, CBool(reading("Msg")))
                listpermission.SetItemChecked(8, CBool(reading("Membership")))
                listpermission.SetItemChecked(9, CBool(reading("ChangeDate")))
                listpermission.SetItemChecked(10, CBool(reading("ServiceIntake")))
            End If

        End If

        reading.Close()
        connection.Close()

    End Sub

    Private Sub cmdDeleteCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteCancel.Click
        ' Cancel drops the unsaved new user by reloading, which reselects the first user and
        ' restores the Delete caption.
        If cmdDeleteCancel.Text = "Cancel" Then
            Loader()
            cmdDeleteCancel.Text = "Delete"
        Else
            If listuser.SelectedItem.ToString = "Admin" Then
                MsgBox("Admin can't be deleted.", MsgBoxStyle.Exclamation, "Cannot Delete")
            Else
                If MsgBox("Are you sure want to delete the user?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                    ' Deleter removes the row named in txtuser, which the selection handler filled
                    ' with the selected user's name.
                    Deleter()
                    Loader()
                End If
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' A name of Admin, after trimming, is ignored without any message.
        If txtuser.Text.Trim <> "Admin" Then
            If txtuser.Text.Trim <> "" And cmbtype.Text <> "" Then
                Dim i As Integer
                ' Example: if only items 0 and 2 are checked, per becomes 1,0,1,0,… for the
                ' checked range.
                For i = 0 To listpermission.Items.Count - 1 Step 1
                    If listpermission.GetItemChecked(i) = True Then
                        per(i) = 1
                    Else
                        per(i) = 0
                    End If
                Next
                If updt = 0 Then
                    ' Saver returns 0 when the name is taken and has already shown the message, so
                    ' the entry stays on screen for correction.
                    If Saver() = 0 Then
                        Exit Sub
                    End If
                Else
                    Updater()
                End If
            Else
                MsgBox("Don't leave UserName and UserType fields blank.", MsgBoxStyle.Exclamation, "Validation")
            End If
        End If
    End Sub

    Private Sub Deleter()
        Dim connection As New SqlClient.SqlConnection
        Dim deletionquery As SqlClient.SqlCommand
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connection.Open()

        deletionquery = connection.CreateCommand
        deletionquery.CommandText = "DELETE FROM " & UserTable() & " WHERE UserName = @UserName"
        deletionquery.Parameters.AddWithValue("@UserName", txtuser.Text.Trim)
        deletionquery.ExecuteNonQuery()
        deletionquery.Dispose()

        connection.Close()

        MsgBox("User deleted successfully.", MsgBoxStyle.Information, "Deleted")
    End Sub

    ''' <summary>
    ''' Returns 1 after inserting and reloading, or 0 when the trimmed name already exists; the new
    ''' row gets an empty Password and the Clue 'No Password'.
    ''' </summary>
    Public Function Saver()
        Dim connection As New SqlClient.SqlConnection
        Dim reading As SqlClient.SqlDataReader
        Dim insertionquery As SqlClient.SqlCommand
        Dim p As Integer
        p = 0

        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connection.Open()

        insertionquery = connection.CreateCommand
        ' One command object serves both the duplicate check and the INSERT, so this @UserName
        ' binding is still in place when the INSERT runs.
        insertionquery.CommandText = "SELECT UserName FROM " & UserTable() & " WHERE UserName = @UserName"
        insertionquery.Parameters.AddWithValue("@UserName", txtuser.Text.Trim)
        reading = insertionquery.ExecuteReader
        insertionquery.Dispose()
        If reading.Read Then
            ' The reader must be closed before the same connection runs another command.
            reading.Close()
            MsgBox("The UserName is already existing. Please try another Name.", MsgBoxStyle.Exclamation, "Existing UserName")
        Else
            reading.Close()
            If UserTable() = "USERMASTER" Then
                insertionquery.CommandText = "INSERT INTO USERMASTER(UserName,Type,Password,Clue,Editing,Appointment,Checkup,Reports,Trans,Msg) VALUES(@UserName,@Type,'','No Password',@Editing,@Appointment,@Checkup,@Reports,@Trans,@Msg)"
                AddDoctorRights(insertionquery)
            Else
                ' Each per value is written as a 0 or 1 literal into the column at the same
                ' position.
                insertionquery.CommandText = "INSERT INTO BILLUSER(UserName,Type,Password,Clue,Billing,EstMaking,Purchase,OtherTrans,Editing,TransReport,Accounts,Msg,Membership,ChangeDate,ServiceIntake) VALUES(@UserName,@Type,'','No Password'," & per(0) & "," & per(1) & "," & per(2) & "," & per(3) & "," & per(4) & "," & per(5) & "," & per(6) & "," & per(7) & "," & per(8) & "," & per(9) & "," & per(10) & ")"
            End If
            insertionquery.Parameters.AddWithValue("@Type", cmbtype.Text)
            insertionquery.ExecuteNonQuery()
            insertionquery.Dispose()
            p = 1
            MsgBox("User created successfully." & Chr(13) & Chr(10) & "No Password is set, Please Sign In from the created account and set the new password.", MsgBoxStyle.Information, "User Created")
            ' Reloading reselects the first user, which ends insert mode by setting updt back to
            ' 1.
            Loader()
        End If
        connection.Close()
        Return p
    End Function

    ''' <summary>
    ''' Gives a USERMASTER statement each checked right as the parameter named after its column.
    ''' </summary>
    Private Sub AddDoctorRights(ByVal command As SqlClient.SqlCommand)
        ' Each right becomes the parameter @ plus its column name, holding per(i), so every
        ' statement passed here must use exactly those parameter names.
        For i = 0 To DoctorRights.Length - 1
            command.Parameters.AddWithValue("@" & DoctorRights(i), per(i))
        Next
    End Sub

    Private Sub Updater()
        Dim connection As New SqlClient.SqlConnection
        Dim updateionquery As SqlClient.SqlCommand
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connection.Open()

        updateionquery = connection.CreateCommand
        If UserTable() = "USERMASTER" Then
            ' Only Type and the rights change; UserName is the key and Password is left untouched.
            updateionquery.CommandText = "UPDATE USERMASTER SET Type=@Type, Editing=@Editing, Appointment=@Appointment, Checkup=@Checkup, Reports=@Reports, Trans=@Trans, Msg=@Msg WHERE UserName = @UserName"
            AddDoctorRights(updateionquery)
        Else
            updateionquery.CommandText = "UPDATE BILLUSER SET Type=@Type, Billing=" & per(0) & ", EstMaking=" & per(1) & ", Purchase=" & per(2) & ", OtherTrans=" & per(3) & ", Editing=" & per(4) & ", TransReport=" & per(5) & ", Accounts=" & per(6) & ", Msg=" & per(7) & ", Membership=" & per(8) & ", ChangeDate=" & per(9) & ", ServiceIntake=" & per(10) & " WHERE UserName = @UserName"
        End If
        updateionquery.Parameters.AddWithValue("@Type", cmbtype.Text)
        updateionquery.Parameters.AddWithValue("@UserName", txtuser.Text.Trim)
        updateionquery.ExecuteNonQuery()
        updateionquery.Dispose()
        connection.Close()

        MsgBox("User updated successfully.", MsgBoxStyle.Information, "Updated")
    End Sub


    Private Sub txtuser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtuser.KeyPress
        ' Enter moves to the type box; other keys are filtered.
        If e.KeyChar = ChrW(13) Then
            cmbtype.Focus()
            e.Handled = True
        Else
            ' Accepts only A–Z (65–90), a–z (97–122), space (32), period (46) and backspace; for
            ' example, '5' (53) is outside every range, so it is suppressed with a beep.
            If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                If Asc(e.KeyChar) <> 32 And Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(Keys.Back) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
End Class
