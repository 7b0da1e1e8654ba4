' Maintains a REFERENCE table in a SQL Server database, where each row holds a name, specialist,
' contact number and address, through a grid and four entry boxes. loader fills the grid, either
' with every row or with rows whose name contains the search text. The grid's first two columns
' act as Edit and Delete buttons. cmdadd_Click either inserts through saver or updates through
' updater, then changes the grid in place instead of reloading it. Name acts as the key, and the
' caption of cmdadd doubles as the add/edit mode flag that ReArrange resets.
Imports System.Data.SqlClient
Public Class ReferenceDetail
    ''' <summary>
    ''' Index of the grid row last clicked; set on each cell click and used by the Delete button.
    ''' </summary>
    Private j As Integer
    ''' <summary>
    ''' Escape closes the form, F5 runs the same reload as the Refresh button, and Ctrl+Enter runs
    ''' Add; e.Modifiers must equal Control alone, so Ctrl+Shift+Enter does nothing.
    ''' </summary>
    Private Sub Reference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' avoid my font changed when open in next time.
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Attaches to MDIMain here only when it is already visible; Load below sets the parent again
    ''' in every case.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Reference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        loader("AllRefList...")
    End Sub
    ''' <summary>
    ''' The text "AllRefList..." means no filter. Any other text is matched as a substring, so "an"
    ''' lists every name that contains "an". Each call opens and closes its own connection, as the
    ''' other database methods here do.
    ''' </summary>
    Private Sub loader(ByVal RefName As String)
        'full refer
        Dim con As New SqlConnection
        con.ConnectionString = ("Server=(" + ServerName & ");" + "Data Source=" + ServerName & "\" + "SQLEXPRESS;Database=" & _
                                "DOCTORSTORAGE;User Id=<db user>;Password='<db password>'")
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        If RefName = "AllRefList..." Then
            cmd.CommandText = "SELECT * FROM REFERENCE ORDER BY NAME ASC"
        Else
            cmd.CommandText = "SELECT * FROM REFERENCE WHERE Name LIKE '%' + @Name + '%' ORDER BY NAME ASC"
            cmd.Parameters.AddWithValue("@Name", RefName)
        End If
        Dim dr As SqlDataReader = cmd.ExecuteReader
        ' Clearing before the rows are read makes a search replace the grid's contents rather than
        ' add to them.
        dgdoc.Rows.Clear()
        While dr.Read
            ' Columns 0 and 1 hold the button captions, and columns 2 to 5 hold Name, Specialist,
            ' ContactNumber and Address; the other handlers rely on these indexes.
            dgdoc.Rows.Add("Edit", "Delete", dr("Name"), dr("Specialist"), dr("ContactNumber"), dr("Address"))
        End While
        dr.Close()
        con.Close()
        dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Deletes every row whose Name matches exactly, so it removes all duplicates of that name, if
    ''' any exist.
    ''' </summary>
    Private Sub delete(ByVal att As String)
        Dim con As New SqlConnection
        con.ConnectionString = ("Server=(" + ServerName & ");" + "Data Source=" + ServerName & "\" + "SQLEXPRESS;Database=" & _
                                "DOCTORSTORAGE;User Id=<db user>;Password='<db password>'")
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "DELETE FROM REFERENCE WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.ExecuteNonQuery()
        con.Close()
    End Sub
    ''' <summary>
    ''' Returns 0 when the trimmed name already exists, after warning and refocusing the name box,
    ''' and returns 1 after inserting; cmdadd_Click stops on 0.
    ''' </summary>
    Public Function saver()
        Dim con As New SqlConnection
        con.ConnectionString = ("Server=(" + ServerName & ");" + "Data Source=" + ServerName & "\" + "SQLEXPRESS;Database=" & _
                                "DOCTORSTORAGE;User Id=<db user>;Password='<db password>'")
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        Dim dr As SqlDataReader
        cmd.CommandText = "SELECT Name FROM REFERENCE WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        ' The reader is closed on both paths before the connection closes or the same connection
        ' runs the insert.
        If dr.Read Then
            dr.Close()
            con.Close()
            MsgBox("This reference detail is existing.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Existing Reference Detail")
            txtname.Focus()
            Return 0
        Else
            dr.Close()

            ' VALUES has no column list, so the four parameters must follow the table's column
            ' order.
            cmd.CommandText = "INSERT INTO REFERENCE VALUES(@Name, @Specialist, @ContactNumber, @Address)"
            ' The same command object is reused, and clearing it stops @Name from being added a
            ' second time.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
            cmd.Parameters.AddWithValue("@Specialist", txtspcl.Text.Trim)
            cmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            con.Close()
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Finds the row by its Name. In edit mode the name box is disabled, so the name typed there is
    ''' the one that was loaded from the grid.
    ''' </summary>
    Private Sub updater()
        Dim con As New SqlConnection
        con.ConnectionString = ("Server=(" + ServerName & ");" + "Data Source=" + ServerName & "\" + "SQLEXPRESS;Database=" & _
                                "DOCTORSTORAGE;User Id=<db user>;Password='<db password>'")
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "UPDATE REFERENCE SET Specialist=@Specialist" & _
                            ", ContactNumber=@ContactNumber" & _
                            ", Address=@Address WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Specialist", txtspcl.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        cmd.ExecuteNonQuery()
        con.Close()
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        ' Only Name is required. The other blank fields are stored as "-" so that no empty values
        ' are saved.
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            txtname.Focus()
        Else
            txtname.Text.Trim.Replace("'", "`")
            txtspcl.Text.Trim.Replace("'", "`")
            txtph.Text.Trim.Replace("'", "`")
            txtadd.Text.Trim.Replace("'", "`")
            If txtspcl.Text.Trim = "" Then txtspcl.Text = "-"
            If txtph.Text.Trim = "" Then txtph.Text = "-"
            If txtadd.Text.Trim = "" Then txtadd.Text = "-"
            ' The button caption is the only record of edit mode; it is set by the Edit click and
            ' reset by ReArrange.
            If cmdadd.Text = "Save Edit" Then
                ' Only the first matching grid row is removed, and Exit For follows RemoveAt at
                ' once, so the shifting indexes never matter.
                For i As Integer = 0 To dgdoc.Rows.Count - 1
                    If Convert.ToString(dgdoc.Rows(i).Cells(2).Value) = txtname.Text.Trim Then
                        dgdoc.Rows.RemoveAt(i)
                        Exit For
                    End If
                Next
                updater()
            Else
                ' A duplicate name leaves the typed values in place for correction.
                If saver() = 0 Then Exit Sub
            End If
            ' The grid is changed locally rather than reloaded. With a search filter active, the
            ' saved row appears even if it does not match the filter.
            dgdoc.Rows.Add("Edit", "Delete", txtname.Text.Trim, txtspcl.Text.Trim, txtph.Text.Trim, txtadd.Text.Trim)
            dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange()
        End If
    End Sub
    ''' <summary>
    ''' Returns the form to add mode: it clears the inputs, restores the caption and re-enables the
    ''' name box so a new key can be typed.
    ''' </summary>
    Private Sub ReArrange()
        txtname.Text = ""
        txtspcl.Text = ""
        txtph.Text = ""
        txtadd.Text = ""
        cmdadd.Text = "Add Reference"
        txtname.Enabled = True
        txtname.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next box, '[' and ']' are refused with a beep, and an apostrophe is
    ''' changed to a backtick as it is typed.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = Chr(13) Then
            txtspcl.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Accepts only digits (codes 48 to 57), '+' (43) and backspace. For example '-' (45) is
    ''' refused with a beep, while Enter moves focus to the address box.
    ''' </summary>
    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtph.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses CurrentCell, not e, to find the row and column. Any exception raised here, such as from
    ''' a cell whose Value is Nothing, is caught and ignored, so the click does nothing.
    ''' </summary>
    Private Sub dgdoc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            With dgdoc
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then 'edit
                    ' Loads the row into the boxes and locks the name so updater can still find
                    ' the row.
                    Dim dgr As DataGridViewRow = .Rows(j)
                    txtname.Text = dgr.Cells(2).Value.ToString
                    txtname.Enabled = False
                    txtspcl.Text = dgr.Cells(3).Value.ToString
                    txtph.Text = dgr.Cells(4).Value.ToString
                    txtadd.Text = dgr.Cells(5).Value.ToString
                    txtspcl.Focus()
                    dgr = Nothing
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then 'delete
                    ' The row is removed from the database first and from the grid second.
                    ' ReArrange then also leaves any edit that was in progress.
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "Delete Record") = MsgBoxResult.Yes Then
                        delete(.Rows(j).Cells(2).Value.ToString)
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtspcl_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtspcl.KeyPress
        If e.KeyChar = Chr(13) Then
            txtph.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the last box saves, just as clicking Add does.
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' "Search..." is placeholder text that is cleared on focus and put back on LostFocus when the
    ''' box is left empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' In SQL Server LIKE patterns, '[' and ']' have special meaning, so blocking them here keeps
    ''' them out of the pattern. A blank box or one showing the placeholder lists every row.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllRefList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    End Sub

    ''' <summary>
    ''' Resets the entry boxes and the search placeholder, then reloads every row from the database.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ReArrange()
        txtSearch.Text = "Search..."
        loader("AllRefList...")
    End Sub
End Class
