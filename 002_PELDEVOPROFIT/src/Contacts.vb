' A form for listing, searching, adding, editing and deleting rows of the CONTACTLIST table, where
' each row holds a name, a contact number and a group, shown in the dgpat grid. Each database
' method opens its own SqlConnection and closes it in a Finally block, so no connection is shared
' between calls. The grid is filled by loader, but after an add, edit or delete it is patched in
' place instead of being reloaded. Editing is a two-step state: clicking Edit stores the row's
' values and relabels cmdadd "Save Edit", the next cmdadd_Click deletes the old row and inserts
' the new one, and ReArrange then puts the form back in add mode.
Imports System.Data.SqlClient

Public Class Contacts
    Dim j As Integer
    ''' <summary>
    ''' These hold the values the edited row had when Edit was clicked. Rows are identified only by
    ''' name, number and group together, so these three values are the key that delete and the grid
    ''' search in cmdadd_Click use to find the old row.
    ''' </summary>
    Dim editName, editNumber, editGroup As String
    ''' <summary>
    ''' Escape closes the form, and Ctrl+Enter runs the same add-or-save path as the button.
    ''' </summary>
    Private Sub client_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub patient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MDI parent is set again here without checking MDIMain.Visible, unlike the
        ' constructor.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' The group list is filled before the grid so the combo already offers the existing
        ' groups.
        groupAdder()
        loader("AllClientsList...")
    End Sub
    Private Sub groupAdder()
        Dim SqlCon As New SqlConnection()
        SqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        SqlCon.Open()
        Try
        Dim SqlCmd As SqlCommand = SqlCon.CreateCommand
        ' Each group comes back once. The "-" that cmdadd_Click stores for a blank group also
        ' appears here as a choice.
        SqlCmd.CommandText = "SELECT DISTINCT(ConGroup) FROM CONTACTLIST"
        Dim SqlDR As SqlDataReader = SqlCmd.ExecuteReader
        SqlCmd.Dispose()
        cmbGroup.Items.Clear()
        While SqlDR.Read()
            cmbGroup.Items.Add(SqlDR.Item("ConGroup"))
        End While
        SqlDR.Close()
        Finally
            SqlCon.Close()
        End Try
    End Sub
    Private Sub delete(ByVal att As String, ByVal att1 As String, ByVal att2 As String)
        Dim SqlCon As New SqlConnection()
        SqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        SqlCon.Open()
        Try
        Dim SqlCmd As SqlCommand = SqlCon.CreateCommand
        ' Every row whose name, number and group all match is removed, so duplicate entries go
        ' together. The values are compared exactly, so % or _ inside them are plain characters.
        SqlCmd.CommandText = "DELETE FROM CONTACTLIST WHERE Name = @Name AND ContactNumber = @ContactNumber AND  ConGroup = @ConGroup"
        SqlCmd.Parameters.AddWithValue("@Name", att)
        SqlCmd.Parameters.AddWithValue("@ContactNumber", att1)
        SqlCmd.Parameters.AddWithValue("@ConGroup", att2)
        SqlCmd.ExecuteNonQuery()
        Finally
            SqlCon.Close()
        End Try
    End Sub
    Private Sub loader(ByVal ClientName As String)
        Dim SqlCon As New SqlConnection()
        SqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        SqlCon.Open()
        Try
        Dim SqlCmd As SqlCommand = SqlCon.CreateCommand
        ' "AllClientsList..." is a marker meaning no filter. Any other text is matched as a
        ' substring of name, number or group, so a search for "07" finds every row whose number
        ' contains 07.
        If ClientName = "AllClientsList..." Then
            SqlCmd.CommandText = "SELECT * FROM CONTACTLIST ORDER BY NAME ASC"
        Else
            SqlCmd.CommandText = "SELECT * FROM CONTACTLIST WHERE Name LIKE '%' + @Search + '%' OR ContactNumber LIKE '%' + @Search + '%' OR ConGroup LIKE '%' + @Search + '%' ORDER BY NAME ASC"
            ' The text is passed as a parameter, but % or _ typed into the search box still act as
            ' LIKE wildcards inside the pattern.
            SqlCmd.Parameters.AddWithValue("@Search", ClientName)
        End If
        Dim SqlDR As SqlDataReader = SqlCmd.ExecuteReader
        ' The grid is cleared only after the query has run, so a failing query leaves the old rows
        ' on screen.
        dgpat.Rows.Clear()
        While SqlDR.Read
            ' Columns 0 and 1 hold the Edit and Delete captions, and columns 2 to 4 hold name,
            ' number and group. The click handler and cmdadd_Click rely on these indexes.
            dgpat.Rows.Add("Edit", "Delete", SqlDR.Item("Name").ToString, SqlDR.Item("ContactNumber").ToString, SqlDR.Item("ConGroup").ToString)
        End While
        SqlDR.Close()
        Finally
            SqlCon.Close()
        End Try
    End Sub
    Private Sub saver()
        Dim SqlCon As New SqlConnection()
        SqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        SqlCon.Open()
        Try
        Dim SqlCmd As SqlCommand = SqlCon.CreateCommand
        SqlCmd.CommandText = "INSERT INTO CONTACTLIST(Name,ContactNumber,ConGroup) VALUES(@Name,@ContactNumber,@ConGroup)"
        ' The values are trimmed to match what ExistingCheck compared and what the grid row added
        ' afterwards shows.
        SqlCmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        SqlCmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        SqlCmd.Parameters.AddWithValue("@ConGroup", cmbGroup.Text.Trim)
        SqlCmd.ExecuteNonQuery()
        Finally
            SqlCon.Close()
        End Try
    End Sub
    Private Sub dgpat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgpat.CellClick

    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        ' Only the name is required. A blank number or group is replaced with "-" before the
        ' duplicate check, so it is stored and compared as "-".
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
        Else
            If txtcontact.Text.Trim = "" Then txtcontact.Text = "-"
            If cmbGroup.Text.Trim = "" Then cmbGroup.Text = "-"
            If cmdadd.Text = "Save Edit" Then
                ' The duplicate check runs on the new values before the old row is deleted. If any
                ' row already has all three values, nothing is changed and edit mode stays on.
                Dim ifExists As Integer = ExistingCheck()
                If ifExists = 1 Then
                    MsgBox("Contact detail is existing in the list.", MsgBoxStyle.Exclamation, "Existing Contact")
                    Exit Sub
                End If
                'If edit is checked
                delete(editName, editNumber, editGroup)
                ' The table delete has already run; here only the first grid row with the old
                ' values is taken off, in place of a reload.
                For Each row As DataGridViewRow In dgpat.Rows
                    ' IsNewRow is skipped because the grid's placeholder row has no cell values to
                    ' compare.
                    If Not row.IsNewRow AndAlso row.Cells(2).Value.ToString = editName AndAlso row.Cells(3).Value.ToString = editNumber AndAlso row.Cells(4).Value.ToString = editGroup Then
                        dgpat.Rows.Remove(row)
                        Exit For
                    End If
                Next
                saver()
            Else
                Dim ifExists As Integer = ExistingCheck()
                If ifExists = 1 Then
                    MsgBox("Contact detail is existing in the list.", MsgBoxStyle.Exclamation, "Existing Contact")
                    Exit Sub
                End If
                saver()
            End If
            ' The new values are appended and the grid is re-sorted by Column3, so the row moves
            ' into place without another query.
            dgpat.Rows.Add("Edit", "Delete", txtname.Text.Trim, txtcontact.Text.Trim, cmbGroup.Text.Trim)
            dgpat.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ' ReArrange also reloads the groups, so a group typed for the first time shows up in
            ' the combo.
            ReArrange()
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 when at least one row matches all three trimmed inputs and 0 otherwise; only the
    ''' first row is read. The connection is closed in each branch and again in Finally.
    ''' </summary>
    Function ExistingCheck() As Integer
        Dim SqlCon As New SqlConnection()
        SqlCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=AppUser;Password='YOUR_DB_PASSWORD'"
        SqlCon.Open()
        Try
        Dim SqlCmd As SqlCommand = SqlCon.CreateCommand
        SqlCmd.CommandText = "SELECT Name FROM CONTACTLIST  WHERE Name LIKE @Name AND ContactNumber LIKE @ContactNumber AND ConGroup LIKE @ConGroup"
        SqlCmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        SqlCmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        SqlCmd.Parameters.AddWithValue("@ConGroup", cmbGroup.Text.Trim)
        Dim SqlDR As SqlDataReader = SqlCmd.ExecuteReader
        SqlCmd.Dispose()
        If SqlDR.Read Then
            SqlDR.Close()
            SqlCon.Close()
            Return 1
        Else
            SqlDR.Close()
            SqlCon.Close()
            Return 0
        End If
        Finally
            SqlCon.Close()
        End Try
    End Function
    Private Sub ReArrange()
        txtname.Text = ""
        txtcontact.Text = ""
        cmbGroup.Text = ""
        cmdadd.Text = "Add contact"
        groupAdder()
        txtname.Focus()
    End Sub
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        ' Enter moves name to contact, contact to group, and group runs cmdadd_Click. Setting
        ' Handled stops the key from also reaching the box.
        If e.KeyChar = Chr(13) Then
            txtcontact.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick before it enters the text.
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbGroup.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub dgpat_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgpat.CellContentClick
        Try
            With dgpat
                ' The row index is kept before any branch, because the Delete branch removes the
                ' row at that same index after the table delete.
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .Rows(j)
                        txtname.Text = .Cells(2).Value.ToString
                        txtcontact.Text = .Cells(3).Value.ToString
                        cmbGroup.Text = .Cells(4).Value.ToString
                        ' The original values are stored apart from the text boxes, since the user
                        ' is about to change those boxes.
                        editName = .Cells(2).Value.ToString
                        editNumber = .Cells(3).Value.ToString
                        editGroup = .Cells(4).Value.ToString
                        txtname.Focus()
                    End With
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this contact?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                        ' The row is removed from the table first and then from the grid.
                        ' ReArrange afterwards also ends any edit that was in progress.
                        delete(.Rows(j).Cells(2).Value.ToString, .Rows(j).Cells(3).Value.ToString, .Rows(j).Cells(4).Value.ToString)
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged
    End Sub
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtadd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." acts as placeholder text. It is cleared on focus and put back on LostFocus
        ' when the box is left empty.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Pressing Enter with the placeholder or an empty box shows all contacts instead of
            ' searching for the placeholder text.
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
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Refresh resets the input boxes and edit mode, restores the search placeholder and
        ' reloads every contact.
        ReArrange()
        txtSearch.Text = "Search..."
        loader("AllClientsList...")
    End Sub

    Private Sub cmbGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbGroup.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the group combo ends the Enter chain by adding or saving the contact.
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtTIN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged

    End Sub

    Private Sub txtcontact_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontact.TextChanged

    End Sub
End Class
