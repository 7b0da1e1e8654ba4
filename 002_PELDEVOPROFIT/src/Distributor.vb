''' <summary>
''' A Windows Forms MDI child for listing, searching, adding, editing and deleting rows of the
''' DISTRIBUTOR table, which is shown in the dgdoc grid. Every database method opens its own
''' SqlConnection from the global ServerName and DBName and closes it before returning. The grid
''' rows carry Edit and Delete text in cells 0 and 1, followed by Name, TIN, ContactNumber, Address
''' and Area in cells 2 to 6. The field j remembers which grid row was picked for editing, between
''' the grid click and cmdadd_Click. The cmdadd caption ("Add Distributor" or "Save Edit") is the
''' only flag that tells whether a save inserts or updates.
''' </summary>
Public Class Distributor
    ''' <summary>
    ''' Row index of the last clicked grid cell, set in dgdoc_CellContentClick; cmdadd_Click removes
    ''' this row before it adds the edited copy back.
    ''' </summary>
    Dim j As Integer
    Private Sub Distributor_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the window back to the normal state as the form closes.
        WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Distributor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Assigned again on Load without the Visible check that the constructor uses.
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        loader("AllDistList...")
    End Sub
    ''' <summary>
    ''' Fills the grid from the DISTRIBUTOR table. The sentinel "AllDistList..." lists every row,
    ''' and any other text is matched as a substring, so "ab" matches "Cabot". Cell order in
    ''' Rows.Add must stay in step with the Cells(2) to Cells(6) reads in dgdoc_CellContentClick.
    ''' </summary>
    Private Sub loader(ByVal DistName As String)
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        If DistName = "AllDistList..." Then
            cmd.CommandText = "SELECT * FROM DISTRIBUTOR ORDER BY NAME ASC"
        Else
            cmd.CommandText = "SELECT * FROM DISTRIBUTOR WHERE Name LIKE '%' + @Name + '%' ORDER BY NAME ASC"
            cmd.Parameters.AddWithValue("@Name", DistName)
        End If
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
        ' The grid is cleared only after the query has run, so a failing query leaves the old rows
        ' on screen.
        dgdoc.Rows.Clear()
        While reader.Read
            dgdoc.Rows.Add("Edit", "Delete", reader("Name"), reader("TIN"), reader("ContactNumber"), reader("Address"), reader("Area"))
        End While
        reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Removes the distributor rows whose Name matches att under LIKE, so % or _ in the name act as
    ''' wildcards.
    ''' </summary>
    Private Sub delete(ByVal att As String)
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand

        cmd.CommandText = "DELETE FROM DISTRIBUTOR WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.ExecuteNonQuery()

        conn.Close()
    End Sub
    ''' <summary>
    ''' Returns 0 when a matching Name already exists (after warning the user and focusing txtname),
    ''' and 1 after inserting. cmdadd_Click stops on 0 so that the grid gets no duplicate row.
    ''' </summary>
    Function saver()
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        cmd.CommandText = "SELECT Name FROM DISTRIBUTOR WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If reader.Read = True Then
            reader.Close()
            MsgBox("This distributor detail is existing.", MsgBoxStyle.Exclamation, "Existing Distributor Detail")
            txtname.Focus()
            conn.Close()
            Return 0
        End If
        reader.Close()
        ' The VALUES list is positional, so it depends on the table's columns being ordered Name,
        ' TIN, ContactNumber, Address, Area. @Name is not added again because the parameter from
        ' the duplicate check is still on cmd.
        cmd.CommandText = "INSERT INTO DISTRIBUTOR VALUES(@Name, @TIN, @ContactNumber, @Address, @Area)"
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        conn.Close()
        Return 1

    End Function
    ''' <summary>
    ''' Updates the row matched by txtname rather than by att; the two agree because cmdadd_Click
    ''' passes the same trimmed text.
    ''' </summary>
    Private Sub updater(ByVal att As String)
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        cmd.CommandText = "UPDATE DISTRIBUTOR SET TIN=@TIN, ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name LIKE @Name"
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()

    End Sub
    ''' <summary>
    ''' Copies the edited contact, address and area into PURCHASE, RETURNPURCHASE and PURCHASEORDER
    ''' rows with the same Name. One parameter set serves all three statements, and TIN is not
    ''' carried into these tables.
    ''' </summary>
    Private Sub TransUpdater(ByVal att As String)
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand
        cmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)

        cmd.CommandText = "UPDATE PURCHASE SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name LIKE @Name"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = "UPDATE RETURNPURCHASE SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name LIKE @Name"
        cmd.ExecuteNonQuery()
        cmd.Dispose()


        cmd.CommandText = "UPDATE PURCHASEORDER SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name LIKE @Name"
        cmd.ExecuteNonQuery()
        cmd.Dispose()


        conn.Close()

    End Sub

    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
        Else

            ' In edit mode the old grid row at j is dropped and the re-added row below takes its
            ' place; the sort then restores name order.
            If cmdadd.Text = "Save Edit" Then
                dgdoc.Rows.RemoveAt(j)
                updater(txtname.Text.Trim)

                If ChkUpdateTrans.Checked = True Then
                    TransUpdater(txtname.Text.Trim)
                End If


            Else
                ' When saver returns 0 (a duplicate), the form keeps its inputs and the grid is
                ' left unchanged.
                If saver() = 0 Then Exit Sub

            End If
            ' The grid is updated locally from the text boxes rather than reloaded from the
            ' database.
            dgdoc.Rows.Add("Edit", "Delete", txtname.Text.Trim, txtTIN.Text.Trim, txtph.Text.Trim, txtadd.Text.Trim, cmbArea.Text.Trim)
            dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange()
        End If

    End Sub
    ''' <summary>
    ''' Clears the inputs and goes back to add mode. It re-enables txtname, which edit mode disables
    ''' so that the Name key used by updater's WHERE clause cannot change.
    ''' </summary>
    Private Sub ReArrange()
        txtname.Text = ""
        txtTIN.Text = ""
        txtph.Text = ""
        txtadd.Text = ""
        cmbArea.Text = ""
        ChkUpdateTrans.Checked = False

        cmdadd.Text = "Add Distributor"
        txtname.Enabled = True
        txtname.Focus()
    End Sub

    Private Sub txtname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtname.Text.Trim <> "" Then
                txtTIN.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            ' A typed apostrophe is swapped for a backtick before it reaches the box; the address,
            ' search and area handlers below do the same.
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtph.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtph.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub dgdoc_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            With dgdoc
                ' j is set on any content click, including clicks in data cells, and is not reset
                ' when the form returns to add mode.
                j = .CurrentCell.RowIndex
                ' Column 0 is the Edit cell. It loads the row into the inputs, locks txtname and
                ' turns cmdadd into "Save Edit".
                If .CurrentCell.ColumnIndex = 0 Then

                    With .Rows(j)
                        txtname.Text = .Cells(2).Value.ToString
                        txtname.Enabled = False
                        txtTIN.Text = .Cells(3).Value.ToString
                        txtph.Text = .Cells(4).Value.ToString
                        txtadd.Text = .Cells(5).Value.ToString
                        cmbArea.Text = .Cells(6).Value.ToString
                        txtTIN.Focus()
                    End With
                    cmdadd.Text = "Save Edit"
                ' Column 1 is the Delete cell. After a Yes answer the database row is removed
                ' first, so an exception there stops the grid row from being removed.
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete(.Rows(j).Cells(2).Value.ToString)
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtname_TextChanged(sender As Object, e As EventArgs) Handles txtname.TextChanged

    End Sub

    Private Sub txtTIN_TextChanged(sender As Object, e As EventArgs) Handles txtTIN.TextChanged

    End Sub

    Private Sub txtadd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        ' Clears the "Search..." placeholder on focus, and txtSearch_LostFocus puts it back when
        ' the box is left empty.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' An empty box or the placeholder text reloads every row; any other text runs a
            ' substring search.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllDistList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode, resets the search placeholder and reloads every distributor.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ReArrange()
        txtSearch.Text = "Search..."
        loader("AllDistList...")
    End Sub

    Private Sub cmbArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the area box saves straight away, since Area is the last input in the
            ' Enter-key chain name → TIN → phone → address.
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then

            e.KeyChar = CChar("`")
        End If
    End Sub


End Class
