' Maintains the customer (CLIENTS) table through a grid and a set of entry boxes on an MDI child
' form, and can export the grid to a CSV file. On load, loader fills the grid dgpat and Beginer
' fills the area and customer-group lists. Clicking Edit copies a row into the boxes and switches
' cmdadd to "Save Edit"; the button then calls updater, and TransUpdater if chosen, or calls saver
' for a new name, and mirrors the result into the grid without reloading. Delete removes the
' database row and then the grid row. ReArrange resets the boxes after each change. Key handlers
' move focus on Enter and filter characters the fields refuse.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Public Class client
    ''' <summary>
    ''' Index of the grid row last clicked, read by the Edit and Delete cells of that click.
    ''' </summary>
    Dim j As Integer
    Private Sub client_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form, and Ctrl+Enter runs the same add/save path as the button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            cmdadd_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is restored to Normal as it closes, so a form closed while maximized or
        ' minimized does not keep that state as it goes.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub patient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The parent is set again here, and the minimize box follows the shared Minimizer flag.
        ' Then the full list is loaded into the grid and the two combo lists are filled.
        Me.MdiParent = MDIMain
        MinimizeBox = Minimizer
        loader("AllClientsList...")
        Beginer()
    End Sub
    ''' <summary>
    ''' Writes the boxes back to the CLIENTS row whose Name equals the trimmed name box; Name is
    ''' never changed here, since the name box is disabled while editing. The att argument is not
    ''' read, and the price mode comes from the three radio buttons.
    ''' </summary>
    Private Sub updater(ByVal att As String)
        Dim con As New SqlClient.SqlConnection
        Dim mrp As String
        ' Checked MRP gives "MRP", checked btnSalesRate gives "S. Rate", and any other state gives
        ' "WS. Rate".
        If btnMRP.Checked Then
            mrp = "MRP"
        ElseIf btnSalesRate.Checked Then
            mrp = "S. Rate"
        Else
            mrp = "WS. Rate"
        End If
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + [DBName] + ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd1 As SqlCommand
        con.Open()
        cmd1 = con.CreateCommand
        cmd1.CommandText = "UPDATE CLIENTS SET ContactNumber=@ContactNumber, TIN=@TIN, Address=@Address, Area=@Area, PriceMode=@PriceMode, CustomerGroup=@CustomerGroup, Note=@Note WHERE Name=@Name"
        cmd1.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd1.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd1.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd1.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd1.Parameters.AddWithValue("@PriceMode", mrp)
        cmd1.Parameters.AddWithValue("@CustomerGroup", cmbCustomerGroup.Text.Trim)
        cmd1.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        cmd1.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        con.Close()

    End Sub
    ''' <summary>
    ''' Copies the edited contact number, address and area onto every transaction row with this
    ''' customer name in TAXINVOICE, ESTIMATE, RETURNSALES and SALESORDER. The statements run one
    ''' after another on one connection with no transaction around them, so a failure partway leaves
    ''' the earlier tables already updated.
    ''' </summary>
    Private Sub TransUpdater(ByVal att As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + [DBName] + ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd1 As SqlCommand
        con.Open()
        cmd1 = con.CreateCommand
        'The same parameters serve all four updates below.
        cmd1.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd1.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd1.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd1.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        cmd1.CommandText = "UPDATE TAXINVOICE SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name=@Name"
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        cmd1.CommandText = "UPDATE ESTIMATE SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name=@Name"
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        cmd1.CommandText = "UPDATE RETURNSALES SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name=@Name"
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        cmd1.CommandText = "UPDATE SALESORDER SET ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE Name=@Name"
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Removes every CLIENTS row whose Name equals att exactly. Transaction tables that hold the
    ''' name are not touched.
    ''' </summary>
    Private Sub delete(ByVal att As String)

        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + [DBName] + ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd As SqlClient.SqlCommand
        con.Open()
        cmd = con.CreateCommand
        cmd.CommandText = "DELETE FROM CLIENTS WHERE Name=@Name"
        cmd.Parameters.AddWithValue("@Name", att)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Refills the two combo lists from the distinct Area and CustomerGroup values now in CLIENTS.
    ''' Because ReArrange calls this after each save, a new area typed for one customer is offered
    ''' for the next.
    ''' </summary>
    Private Sub Beginer()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + [DBName] + ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd As SqlClient.SqlCommand
        Dim area As SqlClient.SqlDataReader
        con.Open()
        cmd = con.CreateCommand
        cmd.CommandText = "SELECT DISTINCT(Area) FROM CLIENTS"
        area = cmd.ExecuteReader
        cmd.Dispose()
        cmbArea.Items.Clear()
        Do While area.Read
            cmbArea.Items.Add(area.Item("Area").ToString)
        Loop
        area.Close()

        ' The same command is reused for the second query; the first reader must be closed before
        ' it, since one connection allows one open reader at a time.
        cmd.CommandText = "SELECT DISTINCT(CustomerGroup) FROM CLIENTS"
        area = cmd.ExecuteReader
        cmd.Dispose()
        cmbCustomerGroup.Items.Clear()
        Do While area.Read
            cmbCustomerGroup.Items.Add(area.Item("CustomerGroup").ToString)

        Loop
        area.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' Fills the grid from CLIENTS in name order. The exact text "AllClientsList..." loads every
    ''' row; any other text is a substring search. The grid's cell order set here (0 Edit, 1 Delete,
    ''' 2 Name, 3 CustomerGroup, 4 ContactNumber, 5 TIN, 6 Address, 7 Area, 8 PriceMode, 9 Note) is
    ''' what the edit, delete and export code index by.
    ''' </summary>
    Private Sub loader(ByVal ClientName As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"

        Dim cmd As SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader
        con.Open()
        cmd = con.CreateCommand


        If ClientName = "AllClientsList..." Then
            cmd.CommandText = "SELECT * FROM CLIENTS ORDER BY Name ASC"

        Else
            cmd.CommandText = "SELECT * FROM CLIENTS WHERE Name LIKE @Search OR CustomerGroup LIKE @Search OR ContactNumber LIKE @Search OR TIN LIKE @Search OR Address LIKE @Search ORDER BY Name ASC"
            ' The term is wrapped in wildcards and matched against five columns. Searching "98"
            ' gives "%98%", which finds any customer whose contact number, TIN, name, group or
            ' address contains 98.
            cmd.Parameters.AddWithValue("@Search", "%" + ClientName + "%")

        End If

        reader = cmd.ExecuteReader
        ' Rows are cleared only once the reader is open, so a failed query leaves the previous
        ' list on screen.
        dgpat.Rows.Clear()
        Do While reader.Read
            dgpat.Rows.Add("Edit", "Delete", reader.Item("Name").ToString, reader.Item("CustomerGroup").ToString, reader.Item("ContactNumber").ToString, reader.Item("TIN").ToString, reader.Item("Address").ToString, reader.Item("Area").ToString, reader.Item("PriceMode").ToString, reader.Item("Note").ToString)
        Loop
        reader.Close()
        con.Close()

    End Sub
    ''' <summary>
    ''' Inserts a new customer unless the trimmed name already exists. It returns 0 after warning
    ''' about a duplicate and 1 after the insert, and cmdadd_Click uses that value to decide whether
    ''' to add a grid row.
    ''' </summary>
    Public Function saver()
        Dim con As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim mrp As String
        ' As in updater: "MRP", "WS. Rate" for the wholesale button, otherwise "S. Rate".
        mrp = "S. Rate"
        If btnMRP.Checked Then
            mrp = "MRP"
        ElseIf RadioButton1.Checked Then
            mrp = "WS. Rate"
        End If
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        cmd = con.CreateCommand
        ' The @Name parameter added for this duplicate check stays on the command and also
        ' supplies the Name value of the INSERT below.
        cmd.CommandText = "SELECT Name FROM CLIENTS WHERE Name=@Name"
        cmd.Parameters.AddWithValue("@Name", Me.txtname.Text.Trim)
        reader = cmd.ExecuteReader
        cmd.Dispose()
        ' An existing row with the same name stops the save, and the reader is closed first so the
        ' connection is free.
        If reader.Read Then
            reader.Close()
            MsgBox("This customer detail is existing.", MsgBoxStyle.Exclamation, "Existing Customer Detail")
            Me.txtname.Focus()
            Return 0
        End If
        reader.Close()
        cmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,TIN,Address,Area,PriceMode,CustomerGroup,Note) VALUES(@Name,@ContactNumber,@TIN,@Address,@Area,@PriceMode,@CustomerGroup,@Note)"
        cmd.Parameters.AddWithValue("@ContactNumber", Me.txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", Me.txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", Me.txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", Me.cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@PriceMode", mrp)
        cmd.Parameters.AddWithValue("@CustomerGroup", Me.cmbCustomerGroup.Text.Trim)
        cmd.Parameters.AddWithValue("@Note", Me.txtNote.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Return 1

    End Function
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        ' A blank or all-space name is refused before any database work.
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
            Exit Sub
        End If

        ' The button caption is the mode flag: the Edit cell sets it to "Save Edit" and ReArrange
        ' puts back "Add Customer".
        If cmdadd.Text = "Save Edit" Then
            ' The row of the name being edited is found again (a search since the Edit click may
            ' have moved or dropped it) and removed here, and the edited values are added back below
            ' and re-sorted by name.
            For Each r As DataGridViewRow In dgpat.Rows
                ' The comparison uses the untrimmed box text, while updater matches on the trimmed
                ' text.
                If r.Cells(2).Value.ToString = txtname.Text Then dgpat.Rows.Remove(r) : Exit For
            Next
            updater(txtname.Text.Trim)

            ' When the box is checked, the new contact, address and area are also copied into the
            ' transaction tables.
            If ChkUpdateTrans.Checked = True Then
                TransUpdater(txtname.Text.Trim)
            End If


        Else
            ' A duplicate name stops here, so no grid row is added and the entered values stay in
            ' the boxes for correction.
            If saver() = 0 Then
                Exit Sub
            End If
        End If
        ' The grid's price-mode cell is worked out again the same way saver does it, so the row
        ' added below shows what was written for a new customer.
        Dim mrp As String
        mrp = "S. Rate"
        If btnMRP.Checked Then
            mrp = "MRP"
        ElseIf RadioButton1.Checked Then
            mrp = "WS. Rate"
        End If

        ' The grid is updated locally rather than by reloading, so a row added during a filtered
        ' search shows even if it does not match the search.
        dgpat.Rows.Add("Edit", "Delete", Me.txtname.Text.Trim, Me.cmbCustomerGroup.Text.Trim, Me.txtcontact.Text.Trim, Me.txtTIN.Text.Trim, Me.txtadd.Text.Trim, Me.cmbArea.Text.Trim, mrp, Me.txtNote.Text.Trim)

        dgpat.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
        ReArrange()
    End Sub
    ''' <summary>
    ''' Clears every entry box, unchecks the transaction-update option, returns to add mode with the
    ''' name box enabled and focused, and refreshes the combo lists.
    ''' </summary>
    Private Sub ReArrange()
        txtname.Text = ""
        cmbCustomerGroup.Text = ""
        txtcontact.Text = ""
        txtadd.Text = ""
        txtTIN.Text = ""
        cmbArea.Text = ""
        txtNote.Text = ""
        ChkUpdateTrans.Checked = False
        cmdadd.Text = "Add Customer"
        txtname.Enabled = True
        txtname.Focus()
        Beginer()
    End Sub
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        ' Enter moves to the group box only once a name has been typed; with an empty name the key
        ' passes through to the box.
        If e.KeyChar = Chr(13) Then
            If txtname.Text.Trim <> "" Then
                cmbCustomerGroup.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Allows only digits 0–9, '+' (code 43) and Backspace. For example, "+91 98" can be typed only
    ''' as "+9198", because the space is refused. Enter moves on to the TIN box.
    ''' </summary>
    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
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
                ' The row index is stored before the column is tested, so both the Edit and the
                ' Delete branch act on the clicked row.
                j = .CurrentCell.RowIndex
                ' Column 0 is the Edit cell: the row's values go into the boxes and the name box
                ' is locked, since the name is the key for updater.
                If .CurrentCell.ColumnIndex = 0 Then
                    With .Rows(j)
                        txtname.Text = .Cells(2).Value.ToString
                        txtname.Enabled = False
                        cmbCustomerGroup.Text = .Cells(3).Value.ToString
                        txtcontact.Text = .Cells(4).Value.ToString
                        txtTIN.Text = .Cells(5).Value.ToString
                        txtadd.Text = .Cells(6).Value.ToString
                        cmbArea.Text = .Cells(7).Value.ToString
                        ' The customer's price mode is checked (focusing its button does not check it
                        ' under Mono). Focus then moves on to the contact box.
                        If .Cells(8).Value.ToString = "MRP" Then
                            btnMRP.Checked = True
                        ElseIf .Cells(8).Value.ToString = "WS. Rate" Then
                            RadioButton1.Checked = True
                        Else
                            btnSalesRate.Checked = True
                        End If
                        txtcontact.Focus()
                        ' The note is filled after focus moves on, so it is set even though the
                        ' contact box already has focus.
                        txtNote.Text = .Cells(9).Value.ToString

                    End With
                    cmdadd.Text = "Save Edit"
                ' Column 1 is the Delete cell. After confirmation the database row is removed
                ' first and then the grid row, and ReArrange drops any edit in progress.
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

    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged

    End Sub

    ''' <summary>
    ''' Blocks brackets and changes apostrophes to backticks. Enter is not handled, so it reaches
    ''' the address box itself.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If


    End Sub

    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the area box runs the add/save path directly, so the area is the last field
            ' of keyboard entry.
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." acts as placeholder text: it is cleared on focus and put back when the box
        ' loses focus empty.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' An empty box or the bare placeholder reloads the full list rather than searching for
            ' the text "Search...".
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
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Clears the entry boxes and any search, then reloads every customer.
        ReArrange()
        txtSearch.Text = "Search..." : loader("AllClientsList...")
    End Sub

    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTIN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTIN.TextChanged

    End Sub

    Private Sub cmbCustomerGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCustomerGroup.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcontact.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtNote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNote.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmdExportCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportCSV.Click

        With FolderExport
            .Description = "Browse the Target location and press OK to export CSV."
            ' The success message appears only after ExportCSV returns, and an Excel error raised
            ' inside it ends the handler without the message.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ExportCSV(.SelectedPath)
                MsgBox("CSV exported successfully.", MsgBoxStyle.Information, "Exported")
            End If

        End With
    End Sub
    ''' <summary>
    ''' Builds a new workbook through Excel automation from the rows now in the grid, which may be a
    ''' search result and not the whole table, and saves it as CustomerList.csv in the chosen
    ''' folder. Excel must be installed for New Excel.Application to work.
    ''' </summary>
    Private Sub ExportCSV(ByVal strLoc As String)

        Dim oExcel As Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        oExcel = New Excel.Application
        oBook = oExcel.Workbooks.Add

        'Add headers to the worksheet on row 1.
        oSheet = oBook.ActiveSheet

        ' Row 1 holds 17 fixed column headers; only some of them are filled from customer data.
        oSheet.Cells(1, 1) = "Customer Name"
        oSheet.Cells(1, 2) = "City"
        oSheet.Cells(1, 3) = "Contact No"

        oSheet.Cells(1, 4) = "Customer Code"
        oSheet.Cells(1, 5) = "Contact Name"
        oSheet.Cells(1, 6) = "Email id"
        oSheet.Cells(1, 7) = "Alternative Contact Number"
        oSheet.Cells(1, 8) = "Job Title"
        oSheet.Cells(1, 9) = "Zip Code"
        oSheet.Cells(1, 10) = "Description"
        oSheet.Cells(1, 11) = "Billing/Shipping Address"
        oSheet.Cells(1, 12) = "Billing/Shipping City"
        oSheet.Cells(1, 13) = "Billing/Shipping State"
        oSheet.Cells(1, 14) = "Billing/Shipping Zipcode"
        oSheet.Cells(1, 15) = "Billing/Shipping Country"
        oSheet.Cells(1, 16) = "Is Billing Address"
        oSheet.Cells(1, 17) = "Is Shipping Address"

        Dim PO As Integer
        ' Grid rows are 0-based and sheet rows are 1-based with a header row, so grid row PO-1
        ' goes to sheet row PO+1. Grid row 0, for example, lands on sheet row 2.
        For PO = 1 To dgpat.Rows.Count

            oSheet.Cells(PO + 1, 1) = dgpat.Rows(PO - 1).Cells(2).Value.ToString
            oSheet.Cells(PO + 1, 2) = "" ' Not Available


            ' Grid cell 4 (contact) goes to Contact No and cell 5 (TIN) to Customer Code; the
            ' customer name is also repeated as Contact Name.
            oSheet.Cells(PO + 1, 3) = dgpat.Rows(PO - 1).Cells(4).Value.ToString
            oSheet.Cells(PO + 1, 4) = dgpat.Rows(PO - 1).Cells(5).Value.ToString
            oSheet.Cells(PO + 1, 5) = dgpat.Rows(PO - 1).Cells(2).Value.ToString

            oSheet.Cells(PO + 1, 6) = "" ' Not Available
            oSheet.Cells(PO + 1, 7) = "" ' Not Available
            oSheet.Cells(PO + 1, 8) = "" ' Not Available
            oSheet.Cells(PO + 1, 9) = "" ' Not Available
            oSheet.Cells(PO + 1, 10) = "" ' Not Available


            ' Address (cell 6) goes to Billing/Shipping Address and Area (cell 7) to
            ' Billing/Shipping City. Each address is marked as both billing and shipping by the
            ' two "1" flags.
            oSheet.Cells(PO + 1, 11) = dgpat.Rows(PO - 1).Cells(6).Value.ToString
            oSheet.Cells(PO + 1, 12) = dgpat.Rows(PO - 1).Cells(7).Value.ToString
            oSheet.Cells(PO + 1, 13) = "" ' Not Available
            oSheet.Cells(PO + 1, 14) = "" ' Not Available
            oSheet.Cells(PO + 1, 15) = "" ' Not Available
            oSheet.Cells(PO + 1, 16) = "1"
            oSheet.Cells(PO + 1, 17) = "1"


        Next
        'Save the Workbook as CSV and close it.
        oBook.SaveAs(IO.Path.Combine(strLoc, "CustomerList.csv"), Excel.XlFileFormat.xlCSV)
        ' Only the workbook is closed; the Excel application object made above is not closed here.
        oBook.Close()

    End Sub

End Class
