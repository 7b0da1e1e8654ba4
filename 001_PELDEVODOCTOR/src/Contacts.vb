' Manages a contact list stored in the CONTACTLIST table of a SQL Server database, shown in the
' dgpat grid and edited through a name box, a number box and a group combo. Each database method
' opens its own connection, runs one command and closes it, so no connection is shared between
' calls. Edit and Delete are link cells in the first two grid columns, and the name, number and
' group values sit in columns 2, 3 and 4. Clicking Edit saves the old values in fields and
' switches cmdadd into "Save Edit" mode. ReArrange returns the form to "Add Contact" mode after
' each change.
Imports System.Data.SqlClient

Public Class Contacts

    ''' <summary>
    ''' Escape closes the form, F5 reloads the full list, and Ctrl+Enter runs the same add or save
    ''' path as the button.
    ''' </summary>
    Private Sub client_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()

        ElseIf (e.KeyCode = Keys.F5) Then
            cmdRefresh_Click(sender, e)
        ElseIf (e.KeyCode = Keys.Enter) And (e.Modifiers = Keys.Control) Then
            cmdadd_Click(sender, e)
        End If
    End Sub


    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The window state is reset to Normal before the form closes.
        Me.WindowState = FormWindowState.Normal

    End Sub


    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Loading fills the group suggestions first and then lists every contact.
    ''' </summary>
    Private Sub patient_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        MdiParent = MDIMain
        groupAdder()
        loader("AllClientsList...")
    End Sub

    ''' <summary>
    ''' Holds the index of the row last clicked in the grid.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Holds the values the contact had when Edit was clicked. Save Edit uses them to find the
    ''' record to replace.
    ''' </summary>
    Dim editName, editNumber, editGroup As String


    ''' <summary>
    ''' Lists each distinct group once. The combo is cleared first, so repeated calls from ReArrange
    ''' do not add duplicates.
    ''' </summary>
    Private Sub groupAdder()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"


        '//GROUP Codes
        cn.Open()
        Dim cmd1 As SqlCommand = cn.CreateCommand()

        cmd1.CommandText = "SELECT DISTINCT(ConGroup) FROM CONTACTLIST"


        Dim prd As SqlDataReader
        prd = cmd1.ExecuteReader
        cmd1.Dispose()
        cmbGroup.Items.Clear()
        While prd.Read
            cmbGroup.Items.Add(prd("ConGroup"))
        End While
        prd.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Matches on all three values. If the table holds several identical rows, all of them are
    ''' deleted. For example, two ("Ann", "-", "-") rows both go.
    ''' </summary>
    Private Sub delete(ByVal att As String, ByVal att1 As String, ByVal att2 As String)

        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()

        cmd.CommandText = "DELETE FROM CONTACTLIST WHERE Name = @Name AND ContactNumber = @ContactNumber AND  ConGroup = @ConGroup"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.Parameters.AddWithValue("@ContactNumber", att1)
        cmd.Parameters.AddWithValue("@ConGroup", att2)
        cmd.ExecuteNonQuery()
        cn.Close()

    End Sub
    ''' <summary>
    ''' The text "AllClientsList..." is a sentinel that lists every contact. Any other text is a
    ''' substring search across name, number and group.
    ''' </summary>
    Private Sub loader(ByVal ClientName As String)
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()

        ' Name Retrieval of the ENtire 
        If ClientName = "AllClientsList..." Then
            cmd.CommandText = "SELECT * FROM CONTACTLIST ORDER BY NAME ASC"
        Else
            ' The search text is passed as a parameter and wrapped in % wildcards. For example,
            ' "09" matches a number such as "+6309..." or a name that contains "09".
            cmd.CommandText = "SELECT * FROM CONTACTLIST WHERE Name LIKE '%' + @Search + '%'" & " OR ContactNumber LIKE '%' + @Search + '%'" & " OR ConGroup LIKE '%' + @Search + '%' ORDER BY NAME ASC"
            cmd.Parameters.AddWithValue("@Search", ClientName)
        End If


        Dim client As SqlDataReader
        client = cmd.ExecuteReader

        dgpat.Rows.Clear()
        While client.Read

            ' The two text cells fill the Edit and Delete columns, which keeps the data in columns
            ' 2 to 4 where the click and edit code reads it.
            dgpat.Rows.Add("Edit", "Delete", client("Name").ToString(), client("ContactNumber").ToString(), client("ConGroup").ToString())
        End While
        client.Close()
        cn.Close()
    End Sub


    ''' <summary>
    ''' Inserts the trimmed form values. It is reached only after cmdadd_Click has replaced a blank
    ''' number or group with "-".
    ''' </summary>
    Private Sub saver()

        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"

        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()

        cmd.CommandText = "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES(@Name,@ContactNumber,@ConGroup)"
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim())
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@ConGroup", cmbGroup.Text.Trim())

        cmd.ExecuteNonQuery()

        cn.Close()


    End Sub

    Private Sub dgpat_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgpat.CellClick

    End Sub

    ''' <summary>
    ''' The name is the only required field. Setting a blank number or group to "-" before the
    ''' duplicate check means that "-" is the value compared and stored.
    ''' </summary>
    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click

        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
            Exit Sub
        End If

        If txtcontact.Text.Trim() = "" Then
            txtcontact.Text = "-"
        End If

        If cmbGroup.Text.Trim() = "" Then
            cmbGroup.Text = "-"
        End If

        Dim i As Integer

        ' In both modes the duplicate check uses the three form values. Saving an edit with
        ' nothing changed finds the original row and stops there.
        If cmdadd.Text = "Save Edit" Then
            i = ExistingCheck()
            If i = 1 Then
                MsgBox("Contact detail is existing in the list.", MsgBoxStyle.Exclamation, "Existing Contact")
                Exit Sub
            End If

            ' The old values were kept when Edit was clicked, so a later selection or search does
            ' not change which contact is replaced.
            delete(editName, editNumber, editGroup)
            ' Walks the grid backwards, so RemoveAt does not shift rows that are still to be
            ' checked. Every row matching the old triple is removed, just as delete removes every
            ' match in the table.
            For r As Integer = dgpat.Rows.Count - 1 To 0 Step -1
                If Convert.ToString(dgpat.Rows(r).Cells(2).Value) = editName AndAlso Convert.ToString(dgpat.Rows(r).Cells(3).Value) = editNumber AndAlso Convert.ToString(dgpat.Rows(r).Cells(4).Value) = editGroup Then dgpat.Rows.RemoveAt(r)
            Next
            saver()
        Else
            i = ExistingCheck()
            If i = 1 Then
                MsgBox("Contact detail is existing in the list.", MsgBoxStyle.Exclamation, "Existing Contact")
                Exit Sub
            End If
            saver()

        End If
        ' The new row is added to the grid directly and then sorted, instead of reloading from the
        ' database. Any search filter already in the grid stays in place.
        dgpat.Rows.Add("Edit", "Delete", txtname.Text.Trim(), txtcontact.Text.Trim(), cmbGroup.Text.Trim())

        dgpat.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)

        ReArrange()
    End Sub
    ''' <summary>
    ''' Returns 1 when a row with exactly the same trimmed name, number and group exists, and 0
    ''' otherwise. It reads the form controls, so it must run after blanks are replaced with "-".
    ''' </summary>
    Public Function ExistingCheck() As Integer

        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"


        '//SPECIFIC Codes
        cn.Open()
        Dim cmd1 As SqlCommand = cn.CreateCommand()

        cmd1.CommandText = "SELECT Name FROM CONTACTLIST  WHERE Name = @Name AND ContactNumber = @ContactNumber AND ConGroup = @ConGroup"
        cmd1.Parameters.AddWithValue("@Name", txtname.Text.Trim())
        cmd1.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd1.Parameters.AddWithValue("@ConGroup", cmbGroup.Text.Trim())

        Dim res As SqlDataReader
        res = cmd1.ExecuteReader
        cmd1.Dispose()

        Dim found As Boolean = res.Read
        res.Close()
        cn.Close()
        If found Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Clears the inputs and returns to add mode. It also reloads the groups, so a group typed in
    ''' for the first time appears in the combo.
    ''' </summary>
    Private Sub ReArrange()
        txtname.Text = ""
        txtcontact.Text = ""
        cmbGroup.Text = ""
        cmdadd.Text = "Add Contact"
        groupAdder()

        txtname.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the number box. Square brackets are rejected with a beep, and a typed
    ''' apostrophe is replaced with a backtick.
    ''' </summary>
    Private Sub txtname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtcontact.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else
        End If
    End Sub

    Private Sub txtcontact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbGroup.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If ((Asc(e.KeyChar)) <> 43) And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Column 0 loads the row into the inputs for editing, and column 1 deletes it. Because AndAlso
    ''' is used, the confirmation box appears only for column 1.
    ''' </summary>
    Private Sub dgpat_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgpat.CellContentClick
        Try
            With Me.dgpat
                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then


                    With .Rows(j)
                        Me.txtname.Text = .Cells(2).Value.ToString()
                        Me.txtcontact.Text = .Cells(3).Value.ToString()
                        Me.cmbGroup.Text = .Cells(4).Value.ToString()
                        ' This snapshot decides which record Save Edit replaces, even if the text
                        ' boxes are changed afterwards.
                        editName = .Cells(2).Value.ToString()
                        editNumber = .Cells(3).Value.ToString()
                        editGroup = .Cells(4).Value.ToString()
                        txtname.Focus()


                    End With
                    cmdadd.Text = "Save Edit"
                ElseIf (.CurrentCell.ColumnIndex = 1) AndAlso _
               (MsgBox("Are you sure want to delete this contact?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes) Then
                    ' The database row is deleted before the grid row is removed. If the delete
                    ' throws, the grid keeps the row.
                    Me.delete(.Rows(j).Cells(2).Value.ToString(), .Rows(j).Cells(3).Value.ToString(), .Rows(j).Cells(4).Value.ToString())
                    .Rows.RemoveAt(j)
                    ReArrange()

                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtname_TextChanged(sender As Object, e As EventArgs) Handles txtname.TextChanged


    End Sub

    Private Sub txtadd_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else
        End If
    End Sub

    Private Sub txtadd_TextChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' "Search..." acts as placeholder text. It is cleared on focus and put back on LostFocus when
    ''' the box is left empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus

        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(13) Then


            ' Pressing Enter on the placeholder or on blank text lists all contacts instead of
            ' searching for the literal text.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)

            Else
                loader("AllClientsList...")

            End If


            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()


        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else

        End If
    End Sub

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged



    End Sub

    ''' <summary>
    ''' Resets the inputs and the search box and then lists every contact, which drops any filter in
    ''' place.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ReArrange()
        txtSearch.Text = "Search..."
        loader("AllClientsList...")

    End Sub

    Private Sub cmbGroup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbGroup.KeyPress
        ' Enter in the group combo submits the form, finishing the Enter-to-next-field chain that
        ' starts in the name box.
        If e.KeyChar = ChrW(13) Then

            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()


        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else

        End If
    End Sub

    Private Sub txtTIN_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGroup.SelectedIndexChanged

    End Sub
End Class
