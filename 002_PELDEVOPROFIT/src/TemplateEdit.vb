''' <summary>
''' Maintains five single-value lookup lists (topics, expenses, service items, service complaints
''' and production statuses), each kept in its own table and shown in a grid whose column 0 holds
''' the text "Delete" and column 1 the value. loader fills all five grids when the form loads and
''' when Refresh is clicked. An Add button calls saver, which inserts only when no equal row exists,
''' and the grid row is appended only on a return of 1. A click on a Delete cell calls delete and
''' then removes the grid row. Each text box shows its section name as a placeholder while empty,
''' and its button is enabled only when the text is neither blank nor that placeholder.
''' </summary>
Public Class TemplateEdit
    ''' <summary>
    ''' Escape closes the form. This handler is attached to the form's own KeyDown event.
    ''' </summary>
    Private Sub Reference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Whatever state the window had when closing began, it is set back to Normal.
        Me.WindowState = Windows.Forms.FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Load assigns the parent again without a condition, which also covers a constructor run while
    ''' MDIMain was not yet visible, and then fills the grids.
    ''' </summary>
    Private Sub Reference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        loader()
    End Sub

    ''' <summary>
    ''' Uses one connection and one command for five SELECTs in a row. Each reader is closed before
    ''' the next ExecuteReader, because a connection can serve only one open reader at a time. The
    ''' Finally closes the connection even when a query fails. With no Catch, the exception still
    ''' reaches Load or CmdRefresh_Click.
    ''' </summary>
    Private Sub loader()
        Dim con As New SqlClient.SqlConnection
        ' The same connection string is built from ServerName and DBName in delete and saver, so a
        ' change here has to be made in all three places.
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
        Try
        con.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT * FROM EDITTOPIC ORDER BY Topic ASC"
        Dim dr As SqlClient.SqlDataReader
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        ' Clearing first keeps a second call, such as from Refresh, from doubling the rows. The
        ' text "Delete" in column 0 and the value in column 1 are the layout the CellContentClick
        ' handlers depend on.
        dgTopic.Rows.Clear()
        While dr.Read
            dgTopic.Rows.add("Delete", dr.Item("Topic"))
        End While
        dr.Close()

        ' Only CommandText changes between queries. The command carries no parameters here, so
        ' reusing it is enough.
        cmd.CommandText = "SELECT * FROM EDITEXP ORDER BY Exp ASC"
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        ' Each grid is cleared only just before its own query runs. If a later query fails, the
        ' earlier grids are already refreshed and the later ones keep their old rows.
        dgExp.Rows.Clear()
        While dr.Read
            dgExp.Rows.add("Delete", dr.Item("Exp"))
        End While
        dr.Close()

        cmd.CommandText = "SELECT * FROM EDITSRVITEM ORDER BY Item ASC"
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        dgSrvItem.Rows.Clear()
        While dr.Read
            dgSrvItem.Rows.add("Delete", dr.Item("Item"))
        End While
        dr.Close()

        cmd.CommandText = "SELECT * FROM EDITSRVCOMPLAINT ORDER BY Complaint ASC"
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        dgSrvComplaint.Rows.Clear()
        While dr.Read
            dgSrvComplaint.Rows.add("Delete", dr.Item("Complaint"))
        End While
        dr.Close()

        cmd.CommandText = "SELECT * FROM EDITPRODUCTIONSTATUS ORDER BY Status ASC"
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        dgProductionStatus.Rows.Clear()
        While dr.Read
            dgProductionStatus.Rows.add("Delete", dr.Item("Status"))
        End While
        dr.Close()

        Finally
            ' Closing here also releases the connection when an earlier reader or query threw.
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tb and Att are pasted into the SQL text, so only the fixed table and column names from the
    ''' handlers belong there, while Col is bound as a parameter. Because = is used, % and _ in
    ''' Col match only themselves and only equal rows are deleted. Case matching follows the column's
    ''' collation.
    ''' </summary>
    Private Sub delete(ByVal Tb As String, ByVal Att As String, ByVal Col As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
        Try
        con.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = con.CreateCommand
        cmd.CommandText = "DELETE FROM " & Tb & " WHERE " & Att & " = @Col"
        cmd.Parameters.AddWithValue("@Col", Col)
        ' The affected-row count is not checked. Callers remove the grid row even when no table
        ' row matched, for example when the value was already deleted elsewhere.
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Finally
            ' When this method throws, the caller's RemoveAt is skipped, so the grid keeps the row
            ' and stays in step with the table.
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 after inserting Col, or 0 when a row already equals it, in which case
    ''' nothing is written. Callers treat only 1 as success.
    ''' </summary>
    Public Function saver(ByVal Tb As String, ByVal Att As String, ByVal Col As String) As Integer
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = con.CreateCommand
        ' The existence check and the INSERT share the @Col parameter added on the next line,
        ' because Parameters stays on the command after CommandText changes.
        cmd.CommandText = "SELECT " & Att & " FROM " & Tb & " WHERE " & Att & " = @Col"
        cmd.Parameters.AddWithValue("@Col", Col)
        Dim dr As SqlClient.SqlDataReader
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        ' A single returned row counts as a duplicate. For example, if "Rent" is stored and "rent"
        ' is entered, the result is 0 when the column's collation ignores case.
        If dr.Read = True Then
            dr.Close()
            con.Close()
            Return 0
        End If
        ' The reader has to be closed before the INSERT can run on the same connection.
        dr.Close()
        ' No column list is given, so the one value fills the table's columns in order. This works
        ' only while each table takes exactly one value per row.
        cmd.CommandText = "INSERT INTO " & Tb & " VALUES(@Col)"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        Return 1
    End Function

#Region "Topic"
    ''' <summary>
    ''' The guard repeats the TextChanged rule because pressing Enter calls this method directly,
    ''' even while the button is disabled.
    ''' </summary>
    Private Sub cmdTopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTopic.Click
        If Not txtTopic.Text.Trim = "" And Not txtTopic.Text.Trim = "Topic" Then
            ' Apostrophes are replaced here as well as in KeyPress, which catches pasted text. For
            ' example, "  Joe's " becomes "Joe`s", and that trimmed value is both saved and shown.
            txtTopic.Text = txtTopic.Text.Trim.Replace("'", "`")
            If saver("EDITTOPIC", "Topic", txtTopic.Text.Trim) = 1 Then
                ' The row is appended at the end instead of being reloaded, so the grid is not in
                ' the loader's ascending order until Refresh.
                dgTopic.Rows.Add(New String() {"Delete", txtTopic.Text.Trim})
                ' Emptying the box fires TextChanged, which disables the button until new text is
                ' typed.
                txtTopic.Text = ""
                txtTopic.Focus()
            Else
                MsgBox("Topic already exists.", MsgBoxStyle.Exclamation, "Existing Topic")
            End If
        End If
    End Sub

    Private Sub txtTopic_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopic.GotFocus
        If txtTopic.Text.Trim = "Topic" Then
            txtTopic.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter saves the entry. "[" and "]" are refused with a beep. A typed apostrophe is turned
    ''' into a backtick before it reaches the box.
    ''' </summary>
    Private Sub txtTopic_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTopic.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdTopic_Click(sender, e)
            ' Marking Enter as handled stops the TextBox from processing the key any further after
            ' the save.
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' A value that is literally "Topic" can never be saved, because it is indistinguishable from
    ''' the placeholder that is put back here.
    ''' </summary>
    Private Sub txtTopic_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopic.LostFocus
        If txtTopic.Text.Trim = "" Then
            txtTopic.Text = "Topic"
        End If
    End Sub

    Private Sub txtTopic_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTopic.TextChanged
        If Not txtTopic.Text.Trim = "" And Not txtTopic.Text.Trim = "Topic" Then
            cmdTopic.Enabled = True
        Else
            cmdTopic.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The row and column come from CurrentCell, not from e, so a click acts on the cell that
    ''' became current. The row index is captured before delete runs and is then used to remove the
    ''' same row.
    ''' </summary>
    Private Sub dgTopic_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTopic.CellContentClick
        Dim row As Integer
        Try
            With dgTopic
                row = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete("EDITTOPIC", "Topic", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(row)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Expense"
    ''' <summary>
    ''' The placeholder word here is "Expense", while the stored column is Exp. Both the guard and
    ''' the box's handlers must use "Expense".
    ''' </summary>
    Private Sub cmdExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExp.Click
        If Not txtExp.Text.Trim = "" And Not txtExp.Text.Trim = "Expense" Then
            txtExp.Text = txtExp.Text.Trim.Replace("'", "`")
            If saver("EDITEXP", "Exp", txtExp.Text.Trim) = 1 Then
                dgExp.Rows.Add(New String() {"Delete", txtExp.Text.Trim})
                txtExp.Text = ""
                txtExp.Focus()
            Else
                ' saver returned 0 because an equal value is already stored, so nothing was
                ' written and the box keeps the text for editing.
                MsgBox("Exp already exists.", MsgBoxStyle.Exclamation, "Existing Exp")
            End If
        End If
    End Sub

    Private Sub txtExp_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExp.GotFocus
        If txtExp.Text.Trim = "Expense" Then
            txtExp.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Behaves like txtTopic_KeyPress: Enter saves, brackets are refused with a beep, and an
    ''' apostrophe becomes a backtick.
    ''' </summary>
    Private Sub txtExp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExp.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdExp_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' An entry of exactly "Expense" cannot be saved, because it matches this placeholder.
    ''' </summary>
    Private Sub txtExp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExp.LostFocus
        If txtExp.Text.Trim = "" Then
            txtExp.Text = "Expense"
        End If
    End Sub

    Private Sub txtExp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExp.TextChanged
        If Not txtExp.Text.Trim = "" And Not txtExp.Text.Trim = "Expense" Then
            cmdExp.Enabled = True
        Else
            cmdExp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' As with topics, column 0 is the Delete cell and cell 1 holds the value passed to delete for
    ''' EDITEXP.
    ''' </summary>
    Private Sub dgExp_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgExp.CellContentClick
        Dim row As Integer
        Try
            With dgExp
                row = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete("EDITEXP", "Exp", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(row)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Reloads all five grids from the database. This restores the ascending order lost by rows
    ''' appended after saves, and it drops rows that are no longer in the tables.
    ''' </summary>
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        loader()
    End Sub

#Region "Service"
#Region "Item"
    ''' <summary>
    ''' The placeholder for service items is "Item", which is also the column name in EDITSRVITEM.
    ''' </summary>
    Private Sub cmdSrvItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSrvItem.Click
        If Not txtSrvItem.Text.Trim = "" And Not txtSrvItem.Text.Trim = "Item" Then
            txtSrvItem.Text = txtSrvItem.Text.Trim.Replace("'", "`")
            If saver("EDITSRVITEM", "Item", txtSrvItem.Text.Trim) = 1 Then
                dgSrvItem.Rows.Add(New String() {"Delete", txtSrvItem.Text.Trim})
                txtSrvItem.Text = ""
                txtSrvItem.Focus()
            Else
                ' The message says "Sub Item", but the check is the same saver duplicate test on
                ' EDITSRVITEM.Item.
                MsgBox("Sub Item already exists.", MsgBoxStyle.Exclamation, "Existing Sub Item")
            End If
        End If
    End Sub

    Private Sub txtSrvItem_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvItem.GotFocus
        If txtSrvItem.Text.Trim = "Item" Then
            txtSrvItem.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter calls cmdSrvItem_Click directly, so the guard in that method is what blocks a blank or
    ''' placeholder save.
    ''' </summary>
    Private Sub txtSrvItem_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSrvItem.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSrvItem_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' An entry of exactly "Item" cannot be saved, because it matches this placeholder.
    ''' </summary>
    Private Sub txtSrvItem_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvItem.LostFocus
        If txtSrvItem.Text.Trim = "" Then
            txtSrvItem.Text = "Item"
        End If
    End Sub

    Private Sub txtSrvItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvItem.TextChanged
        If Not txtSrvItem.Text.Trim = "" And Not txtSrvItem.Text.Trim = "Item" Then
            cmdSrvItem.Enabled = True
        Else
            cmdSrvItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes from EDITSRVITEM by the value in cell 1, then removes the grid row only if delete
    ''' did not throw.
    ''' </summary>
    Private Sub dgSrvItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSrvItem.CellContentClick
        Dim row As Integer
        Try
            With dgSrvItem
                row = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete("EDITSRVITEM", "Item", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(row)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Complaint"
    ''' <summary>
    ''' Handles the cmdSrvComplaint button. The placeholder and column name are both "Complaint", in
    ''' table EDITSRVCOMPLAINT.
    ''' </summary>
    Private Sub cmdSrvCOMPLAINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSrvComplaint.Click
        If Not txtSrvComplaint.Text.Trim = "" And Not txtSrvComplaint.Text.Trim = "Complaint" Then
            txtSrvComplaint.Text = txtSrvComplaint.Text.Trim.Replace("'", "`")
            If saver("EDITSRVCOMPLAINT", "Complaint", txtSrvComplaint.Text.Trim) = 1 Then
                dgSrvComplaint.Rows.Add(New String() {"Delete", txtSrvComplaint.Text.Trim})
                txtSrvComplaint.Text = ""
                txtSrvComplaint.Focus()
            Else
                MsgBox("Complaint already exists.", MsgBoxStyle.Exclamation, "Existing Complaint")
            End If
        End If
    End Sub

    Private Sub txtSrvCOMPLAINT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvComplaint.GotFocus
        If txtSrvComplaint.Text.Trim = "Complaint" Then
            txtSrvComplaint.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The same key rules as the other boxes apply, with Enter calling cmdSrvCOMPLAINT_Click.
    ''' </summary>
    Private Sub txtSrvCOMPLAINT_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSrvComplaint.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdSrvCOMPLAINT_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' An entry of exactly "Complaint" cannot be saved, because it matches this placeholder.
    ''' </summary>
    Private Sub txtSrvCOMPLAINT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvComplaint.LostFocus
        If txtSrvComplaint.Text.Trim = "" Then
            txtSrvComplaint.Text = "Complaint"
        End If
    End Sub

    Private Sub txtSrvCOMPLAINT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSrvComplaint.TextChanged
        If Not txtSrvComplaint.Text.Trim = "" And Not txtSrvComplaint.Text.Trim = "Complaint" Then
            cmdSrvComplaint.Enabled = True
        Else
            cmdSrvComplaint.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes from EDITSRVCOMPLAINT by the value in cell 1. Errors are swallowed, and the grid row
    ''' is left in place.
    ''' </summary>
    Private Sub dgSrvCOMPLAINT_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSrvComplaint.CellContentClick
        Dim row As Integer
        Try
            With dgSrvComplaint
                row = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete("EDITSRVCOMPLAINT", "Complaint", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(row)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region
#End Region

#Region "Production"
    ''' <summary>
    ''' The placeholder and column are both "Status", in table EDITPRODUCTIONSTATUS, which loader
    ''' reads last.
    ''' </summary>
    Private Sub cmdProductionStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProductionStatus.Click
        If Not txtProductionStatus.Text.Trim = "" And Not txtProductionStatus.Text.Trim = "Status" Then
            txtProductionStatus.Text = txtProductionStatus.Text.Trim.Replace("'", "`")
            If saver("EDITPRODUCTIONSTATUS", "Status", txtProductionStatus.Text.Trim) = 1 Then
                dgProductionStatus.Rows.Add(New String() {"Delete", txtProductionStatus.Text.Trim})
                txtProductionStatus.Text = ""
                txtProductionStatus.Focus()
            Else
                MsgBox("Status already exists.", MsgBoxStyle.Exclamation, "Existing Status")
            End If
        End If
    End Sub

    Private Sub txtProductionStatus_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductionStatus.GotFocus
        If txtProductionStatus.Text.Trim = "Status" Then
            txtProductionStatus.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter calls cmdProductionStatus_Click. Brackets are refused, and apostrophes become
    ''' backticks.
    ''' </summary>
    Private Sub txtProductionStatus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProductionStatus.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdProductionStatus_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' An entry of exactly "Status" cannot be saved, because it matches this placeholder.
    ''' </summary>
    Private Sub txtProductionStatus_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductionStatus.LostFocus
        If txtProductionStatus.Text.Trim = "" Then
            txtProductionStatus.Text = "Status"
        End If
    End Sub

    Private Sub txtProductionStatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProductionStatus.TextChanged
        If Not txtProductionStatus.Text.Trim = "" And Not txtProductionStatus.Text.Trim = "Status" Then
            cmdProductionStatus.Enabled = True
        Else
            cmdProductionStatus.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes from EDITPRODUCTIONSTATUS by the value in cell 1, then removes the row at the index
    ''' captured before the delete.
    ''' </summary>
    Private Sub dgProductionStatus_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgProductionStatus.CellContentClick
        Dim row As Integer
        Try
            With dgProductionStatus
                row = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        delete("EDITPRODUCTIONSTATUS", "Status", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(row)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class
