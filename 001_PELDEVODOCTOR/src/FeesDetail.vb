' Keeps a table of named fees and their rates in a SQL Server database, shown in a grid with an
' entry form. On load the form reads the currency label, fills the name combo with the distinct
' names, and fills the grid with every row. Each database method opens its own connection built
' from ServerName and closes it before returning. Adding goes through saver, which refuses a name
' that already exists. Editing starts from the grid's Edit cell, which locks the name, and saves
' through updater; both paths then redraw the grid row locally, re-sort it and reset the entry
' fields through ReArrange.
Partial Public Class FeesDetail
    ''' <summary>
    ''' Row index of the last clicked grid cell, set in dgdoc_CellContentClick and used for its edit
    ''' and delete.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Set to 1 when Ctrl+Enter saves while the combo has focus, so cmbCat_KeyPress swallows the
    ''' Enter key press that follows and does not move focus to the rate box; that handler resets it
    ''' to 0.
    ''' </summary>
    Dim EnAlt As Integer
    Private Sub Urine_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            If cmbCat.ContainsFocus Then EnAlt = 1
            cmdadd_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub MedicineDetail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        currncy()
        Loader()
        Loader("AllParList...")
    End Sub
    Private Sub currncy()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd = cmd.ExecuteReader
        ' Only the first row of FORMAT is used; if the table is empty, Read returns False and the
        ' Item lookup below throws.
        rd.Read()
        cmd.Dispose()
        Dim crncy As String = rd.Item("Currency").ToString()
        rd.Close()
        con.Close()

        lblRt.Text = "Rate(" & crncy & ") :"

        ' Column index 3 is the rate column, the fourth value each row gets in Loader.
        dgdoc.Columns.Item(3).HeaderText = "Rate(" & crncy & ")"
    End Sub
    Private Sub Loader()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd = con.CreateCommand
        cmd.CommandText = "SELECT DISTINCT(Name) FROM FEES"
        Dim rd = cmd.ExecuteReader
        cmd.Dispose()
        ' Cleared first so that reloading after an insert does not list names twice.
        cmbCat.Items.Clear()
        Do While rd.Read = True
            cmbCat.Items.Add(rd.Item("Name").ToString())
        Loop
        rd.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' "AllParList..." is a marker meaning no filter; any other text is a substring match, so "con"
    ''' matches "Consultation".
    ''' </summary>
    Private Sub Loader(ByVal UriName As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd = con.CreateCommand
        If UriName = "AllParList..." Then
            cmd.CommandText = "SELECT * FROM FEES ORDER BY Name ASC"
        Else
            cmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE @Name ORDER BY Name ASC"
            cmd.Parameters.AddWithValue("@Name", "%" & UriName & "%")
        End If
        Dim rd = cmd.ExecuteReader
        Me.dgdoc.Rows.Clear()
        Do While rd.Read = True
            ' Row layout: 0 Edit link, 1 Delete link, 2 name, 3 rate at two decimals, e.g. 1500
            ' shows as "1,500.00". This grouping is why rate text is stripped of commas before Val
            ' elsewhere.
            Me.dgdoc.Rows.Add("Edit", "Delete", rd.Item("Name"), FormatNumber(rd.Item("Rate"), 2))
        Loop
        rd.Close()
        con.Close()
    End Sub
    Private Sub delete(ByVal att As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd = con.CreateCommand
        ' Removes every row with this name; saver keeps names from being duplicated.
        cmd.CommandText = "DELETE FROM FEES WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.ExecuteNonQuery()
        con.Close()
    End Sub
    ''' <summary>
    ''' Returns 0 when the name already exists, after the warning and refocusing, and 1 after
    ''' inserting. cmdadd_Click stops on 0.
    ''' </summary>
    Public Function saver()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT Name FROM FEES WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbCat.Text.Trim)
        Dim rdr As SqlClient.SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        If rdr.Read = True Then
            rdr.Close()
            con.Close()
            MsgBox("This fees detail is existing.", MsgBoxStyle.Exclamation, "Existing Fees Detail")
            cmbCat.Focus()
            Return 0
        End If
        rdr.Close()
        ' The @Name parameter from the duplicate check is still on the command and is reused here;
        ' values go in table column order, name then rate.
        cmd.CommandText = "INSERT INTO FEES VALUES(@Name, @Rate)"
        ' Commas are removed before Val, so "1,500.50" gives 1500.5; text that does not start with
        ' a number gives 0.
        cmd.Parameters.AddWithValue("@Rate", Val(txtRate.Text.Trim.Replace(",", "")))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        Return 1
    End Function
    ''' <summary>
    ''' Changes only the rate; the name comes from the combo, which is disabled during an edit, so
    ''' it still matches the chosen row.
    ''' </summary>
    Private Sub updater()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd = con.CreateCommand
        cmd.CommandText = "UPDATE FEES SET Rate=@Rate WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Rate", Val(txtRate.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Name", cmbCat.Text.Trim)
        cmd.ExecuteNonQuery()
        con.Close()
    End Sub
    Private Sub cmdadd_Click(sender As System.Object, e As System.EventArgs) Handles cmdadd.Click
        If cmbCat.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbCat.Focus()
        Else
            Dim Abs As String = cmbCat.Text.Trim.Replace("'", "`")
            If cmdadd.Text = "Save Edit" Then
                ' The edited row is found by its name, which is locked during an edit. The row is
                ' dropped here and added again below with the new rate.
                For r As Integer = Me.dgdoc.Rows.Count - 1 To 0 Step -1
                    If Convert.ToString(Me.dgdoc.Rows(r).Cells(2).Value) = cmbCat.Text.Trim Then Me.dgdoc.Rows.RemoveAt(r)
                Next
                updater()
            Else
                ' On a duplicate, nothing is redrawn and the fields keep their text for
                ' correction.
                If saver() = 0 Then Return
                ' Reloads the combo list so the new name is offered next time.
                Loader()
            End If
            ' The grid is updated in place rather than requeried, using the same formatting as
            ' Loader; the new row lands at the end until the sort below.
            Me.dgdoc.Rows.Add("Edit", "Delete", cmbCat.Text.Trim, FormatNumber(Val(txtRate.Text.Trim.Replace(",", "")), 2))
            dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange()
        End If
    End Sub
    ''' <summary>
    ''' Puts the form back in add mode; cmdadd_Click tells add from edit only by the button text set
    ''' here and in the Edit branch.
    ''' </summary>
    Private Sub ReArrange()
        cmbCat.Enabled = True
        cmbCat.Text = ""
        txtRate.Text = ""
        cmdadd.Text = "Add Fee"
        cmbCat.Focus()
    End Sub
    Private Sub dgdoc_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        ' Any exception in this handler is swallowed, so a failed edit or delete shows no message.
        Try
            With dgdoc
                ' The row comes from CurrentCell, which the click has already moved to the clicked
                ' cell.
                j = .CurrentCell.RowIndex
                ' Edit loads the row into the fields, locks the name and switches the button to
                ' "Save Edit".
                If .CurrentCell.ColumnIndex = 0 Then
                    With .Rows.Item(j)
                        cmbCat.Text = .Cells(2).Value.ToString
                        cmbCat.Enabled = False
                        txtRate.Text = .Cells(3).Value.ToString
                    End With
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record anyway?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The database row is deleted by name first, then the grid row is removed.
                        delete(.Rows.Item(j).Cells(2).Value.ToString)
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." serves as placeholder text; it is cleared on focus and put back by the
        ' LostFocus handler when the box is left empty.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter runs the search; the placeholder or blank text loads every row instead.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then Loader(txtSearch.Text.Trim) Else Loader("AllParList...")
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Apostrophes are replaced by backquotes as they are typed.
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ReArrange()
        Loader("AllParList...")

        txtSearch.Text = ""
        txtSearch.Text = "Search..."
    End Sub
    Private Sub cmbCat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCat.KeyPress
        ' When EnAlt is 1, this key press is the Enter from Ctrl+Enter, which has already saved
        ' the entry, so it is consumed once.
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                txtRate.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    Private Sub txtRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRate.KeyPress
        ' Enter in the rate box saves, just as the add button does.
        If e.KeyChar = Chr(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' Refuses a second "." anywhere in the current text; with "12.5", typing "."
                ' beeps.
                For i = 1 To Len(Me.txtRate.Text)
                    If Mid(Me.txtRate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged

    End Sub
    Private Sub cmbCat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCat.SelectedIndexChanged

    End Sub
End Class
