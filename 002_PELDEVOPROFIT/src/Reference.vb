Imports System.Data.SqlClient
Imports System.ComponentModel
Public Class Reference
    ''' <summary>
    ''' Row index of the row last opened with Edit. In "Save Edit" mode cmdadd_Click removes row j, so
    ''' j must still point at the row being edited.
    ''' </summary>
    Dim j As Integer

    Private Sub Reference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            Me.Close()

        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then

            ' KeyPreview is on, so Ctrl+Enter reaches the form from any field.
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
    Private Sub Reference_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer

        loader("AllRefList...")
    End Sub
    Private Sub loader(ByVal RefName As String)
        Dim onn As New SqlConnection
        ' Each call opens its own connection to the SQLEXPRESS instance on ServerName and closes
        ' it before returning.
        onn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=" & "UserPeldevoProfit" & ";Password=" & "'" & "<password>" & "'"
        onn.Open()
        Try
        Dim cmd As SqlCommand = onn.CreateCommand
        ' "AllRefList..." is a marker meaning no filter; any other text is a name search.
        If RefName = "AllRefList..." Then
            cmd.CommandText = "SELECT * FROM REFERENCE ORDER BY NAME ASC" 'retrieve all the records from the table
        Else
            cmd.CommandText = "SELECT * FROM REFERENCE WHERE Name LIKE @name ORDER BY NAME ASC" 'retrieve specific record from the table
            ' Wrapped in % so the text matches anywhere in the name, e.g. "ann" finds "Joanne".
            cmd.Parameters.AddWithValue("@name", "%" & RefName & "%")
        End If

        Dim odr As SqlDataReader = cmd.ExecuteReader
        dgdoc.Rows.Clear()
        While odr.Read
            dgdoc.Rows.Add("Edit", "Delete", odr.Item("Name"), odr.Item("Specialist"), odr.Item("ContactNumber"), odr.Item("Address")) ' add records from the record table
        End While
        odr.Close()
        Finally
        onn.Close()
        End Try

        ' Keeps the grid in the same name order that cmdadd_Click restores after adding.
        dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    Private Sub delete(ByVal att As String)
        Dim onn As New SqlConnection
        onn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=" & "UserPeldevoProfit" & ";Password=" & "'" & "<password>" & "'"
        onn.Open()
        Try
        Dim cmd As SqlCommand = onn.CreateCommand
        ' The name must match exactly.
        cmd.CommandText = "DELETE FROM REFERENCE WHERE Name = @name" 'delete specific record
        cmd.Parameters.AddWithValue("@name", att)
        cmd.ExecuteNonQuery()
        Finally
        onn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns 0 if a matching name exists, after a warning and with nothing inserted. Returns 1
    ''' after inserting.
    ''' </summary>
    Function saver()
        Dim onn As New SqlConnection
        onn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=" & "UserPeldevoProfit" & ";Password=" & "'" & "<password>" & "'"
        onn.Open()
        Try
        Dim cmd As SqlCommand = onn.CreateCommand
        cmd.CommandText = "SELECT Name FROM REFERENCE WHERE Name = @name" 'check if reference already exist
        cmd.Parameters.AddWithValue("@name", txtname.Text.Trim)
        Dim odr As SqlDataReader = cmd.ExecuteReader 'retrieve result

        cmd.Dispose() 'release cmd from resources

        If odr.Read Then 'if reference detail is existing
            odr.Close() 'close the odr table
            onn.Close()
            MsgBox("This reference detail is existing.", 48, "Existing Reference Detail")
            txtname.Focus() 'focus to reference name textbox
            Return 0
        Else
            odr.Close() 'close the odr table because the reference name is not yet existing
            ' With no column list, the table must have exactly these four columns in this order.
            cmd.CommandText = "INSERT INTO REFERENCE VALUES(@name, @spcl, @ph, @add)" ' save new record in reference table
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@name", txtname.Text.Trim)
            cmd.Parameters.AddWithValue("@spcl", txtspcl.Text.Trim)
            cmd.Parameters.AddWithValue("@ph", txtph.Text.Trim)
            cmd.Parameters.AddWithValue("@add", txtadd.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose() 'release cmd from resources
            onn.Close()
            Return 1
        End If
        Finally
        onn.Close()
        End Try
    End Function

    Private Sub updater(ByVal att As String)
        Dim onn As New SqlConnection
        onn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=" & "UserPeldevoProfit" & ";Password=" & "'" & "<password>" & "'"
        onn.Open()
        Try
        Dim cmd As SqlCommand = onn.CreateCommand
        cmd.CommandText = "UPDATE REFERENCE SET Specialist=@spcl, ContactNumber=@ph, Address=@add WHERE Name = @name" 'update reference records
        cmd.Parameters.AddWithValue("@spcl", txtspcl.Text.Trim)
        cmd.Parameters.AddWithValue("@ph", txtph.Text.Trim)
        cmd.Parameters.AddWithValue("@add", txtadd.Text.Trim)
        ' txtname is disabled during an edit, so this is still the name of the row that was
        ' loaded.
        cmd.Parameters.AddWithValue("@name", txtname.Text.Trim)
        cmd.ExecuteNonQuery()
        Finally
        onn.Close()
        End Try
    End Sub
    Private Sub dgdoc_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgdoc.CellClick

    End Sub

    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click
        If txtname.Text.Trim = "" Then 'if reference name is not provided
            MsgBox("*Don't leave necessory fields blank.", 48, "Validation")
            txtname.Focus() 'focus to reference name textbox
        Else
            'If any of specialist, contact number or address is not entered, it will be denoted as '-'
            If txtspcl.Text.Trim = "" Then txtspcl.Text = "-"
            If txtph.Text.Trim = "" Then txtph.Text = "-"
            If txtadd.Text.Trim = "" Then txtadd.Text = "-"
            ' The button caption is the only mode flag; dgdoc_CellContentClick sets "Save Edit"
            ' and ReArrange sets it back.
            If cmdadd.Text = "Save Edit" Then 'if editing the reference detail
                ' The old row is dropped and an updated copy is added below, then the sort puts it
                ' back in name order.
                dgdoc.Rows.RemoveAt(j)  'remove the table records from the datagrid
                updater(txtname.Text.Trim) 'update the reference detail
            ElseIf saver() = 0 Then
                Return 'save new reference detail and if saving is fail, exiting the editing 
            End If
            'if editing is completed or saving new reference detail is successful, then insert/add the record in the datagrid
            dgdoc.Rows.Add("Edit", "Delete", txtname.Text.Trim, txtspcl.Text.Trim, txtph.Text.Trim, txtadd.Text.Trim)
            dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange() ' return the buttons and rearrange the page
        End If
    End Sub


    Private Sub ReArrange()
        txtname.Text = "" 'clear reference name textbox
        txtspcl.Text = ""  'clear speialist textbox
        txtph.Text = "" 'clear phone number textbox
        txtadd.Text = "" 'clear address textbox
        cmdadd.Text = "Add Reference" 'change button text
        txtname.Enabled = True 'enable the reference name textbox again
        txtname.Focus() 'focus to reference name textbox
    End Sub

    Private Sub txtname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtname.KeyPress
        ' Enter moves on only when a name has been typed.
        If e.KeyChar = Chr(13) Then 'if user press enter
            If txtname.Text.Trim <> "" Then
                txtspcl.Focus() 'focus to specialist textbox
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then 'characters that are not supposed to be entered
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then 'if the user enter the character ' it will be changed to ` 
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtph_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtph.KeyPress
        If e.KeyChar = Chr(13) Then 'if user press enter
            txtadd.Focus() 'focus to address textbox
            e.Handled = True
        Else
            ' Codes 48 to 57 are the digits 0 to 9, 43 is "+", and Chr(8) is backspace, so "+123"
            ' is accepted.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then 'only numbers are allowed
                If Asc(e.KeyChar) <> 43 And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub dgdoc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            With dgdoc
                Dim r As Integer = .CurrentCell.RowIndex 'get current cell index

                ' Column 0 is Edit and column 1 is Delete; cells 2 to 5 hold Name, Specialist,
                ' Contact number and Address.
                If .CurrentCell.ColumnIndex = 0 Then  'if user click the edit records
                    j = r
                    Dim t As DataGridViewRow = .Rows(j) 'declare datarow
                    txtname.Text = t.Cells(2).Value.ToString 'show the reference name cell value in the datagrid
                    ' The name is the key that updater matches on, so it stays locked while
                    ' editing.
                    txtname.Enabled = False 'don't alow the user to update the refereence name
                    txtspcl.Text = t.Cells(3).Value.ToString 'show the speciality of the reference in the specialist textbox
                    txtph.Text = t.Cells(4).Value.ToString 'show phone number in the contact number textbox
                    txtadd.Text = t.Cells(5).Value.ToString 'show address in the address textbox
                    txtspcl.Focus() 'focus to specialist textbox
                    t = Nothing 'release datarow instance
                    cmdadd.Text = "Save Edit" 'change the add button text

                ElseIf .CurrentCell.ColumnIndex = 1 Then  'if user click the delete reference detail
                    ' 4 shows Yes and No buttons; only Yes deletes.
                    If MsgBox("Are you sure want to delete this record?", 4, "Delete Record") = MsgBoxResult.Yes Then 'if yes
                        ' The database row is deleted by its name before the grid row is removed.
                        delete(.Rows(r).Cells(2).Value.ToString) ' delete the reference detail in the table
                        .Rows.RemoveAt(r) 'remove the table in the datagrid
                        ' Clears the form and returns the button to add mode, so a pending edit
                        ' cannot remove a row by a stale index.
                        ReArrange() 'call rearrange procedure
                    End If

                End If
            End With
        Catch ex As Exception
            If e.RowIndex >= 0 Then MsgBox(ex.Message, 16, "Error")
        End Try
    End Sub

    Private Sub txtname_TextChanged(sender As Object, e As EventArgs) Handles txtname.TextChanged

    End Sub

    Private Sub txtspcl_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtspcl.KeyPress
        If e.KeyChar = Chr(13) Then 'if user press enter
            txtph.Focus() 'focus to contact number
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then 'character not allowed
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then 'if the user enter the character ' it will be changed to ` 
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtspcl_TextChanged(sender As Object, e As EventArgs) Handles txtspcl.TextChanged

    End Sub

    Private Sub txtph_TextChanged(sender As Object, e As EventArgs) Handles txtph.TextChanged

    End Sub

    Private Sub txtadd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = Chr(13) Then 'if user enter enter
            ' Enter in the last field submits, the same as clicking the button.
            cmdadd_Click(sender, e) 'add new/save editted reference detail
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then 'character not allowed
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then 'if the user enter the character ' it will be changed to ` 
            e.KeyChar = CChar("`")
        End If
    End Sub
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is a placeholder and is cleared on entry so it is not searched for.
        If txtSearch.Text.Trim = "Search..." Then 'if reference search is focused, the textbox will be emptied
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then 'if enter is pressed
            ' The placeholder or an empty box lists every reference.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllRefList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then 'character not allowed
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then 'if the user enter the character ' it will be changed to ` 
            e.KeyChar = CChar("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then 'if reference search textbox is lost the focus, and the textbox is empty, the text value will be changed
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' Leaves any pending edit before reloading the full list.
        ReArrange() 'call ReArange method
        txtSearch.Text = "Search..." 'change the text of the search reference
        loader("AllRefList...") 'reload the table records of reference contained in the datagrid
    End Sub
End Class
