' A medicine list form, opened as an MDI child, that shows, searches, adds, edits and deletes rows
' of the MEDICINE table in the grid dgdoc. On load it reads the currency symbol from FORMAT, fills
' the category, generic and frequency boxes with distinct stored values, and lists every medicine.
' The Edit cell copies a grid row into the input controls, keeps its ID and stock in fields and
' renames the add button "Save Edit"; cmdadd_Click then calls updater or saver, patches or reloads
' the grid, and ReArrange puts the form back into add mode. Each database method opens its own
' connection and closes it on its normal path. KeyPress handlers move focus on Enter and filter
' what may be typed.
Imports System.Data.SqlClient

Public Class MedicineDetail

    ''' <summary>
    ''' Row index of the current cell, set by dgdoc_CellContentClick and used by its Edit and Delete
    ''' branches.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Ctrl+Enter in cmbCat, cmbGen or cmbMedPrd sets this to 1. The key press of that same
    ''' Ctrl+Enter, which reaches the box it was pressed in, is dropped there and the flag cleared.
    ''' </summary>
    Dim EnAlt As Integer
    ''' <summary>
    ''' ID of the row loaded by the Edit cell. updater builds its SQL from it, and cmdadd_Click
    ''' takes any value above 0 to mean an edit. ReArrange sets it back to 0.
    ''' </summary>
    Dim id As Integer
    ''' <summary>
    ''' Stock of the row being edited. The form has no stock box and updater does not write stock,
    ''' so cmdadd_Click puts this value back into the rebuilt grid row.
    ''' </summary>
    Dim Stock As Double = 0
    ''' <summary>
    ''' Frequency and before/after values as cmdadd_Click normalises them, with blank becoming "-".
    ''' saver and updater read these fields, so they must be set before either is called.
    ''' </summary>
    Dim cmFrq, cmAfBf As String

    Private Sub Urine_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            Call cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            ' EnAlt is set only for these three boxes, because only their KeyPress handlers check
            ' it and clear it again.
            If cmbCat.ContainsFocus Or cmbGen.ContainsFocus Or cmbMedPrd.ContainsFocus Then EnAlt = 1
            Call cmdadd_Click(sender, e)
        End If
    End Sub
  
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub MedicineDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' New sets the parent only when MDIMain is already visible, so this line covers the other
        ' case.
        Me.MdiParent = MDIMain
        ' The currency read must come first because it renames grid column 8. Beginer then fills
        ' the three boxes, and loader fills the grid.
        Call currncy()
        Call Beginer()
        Call loader("AllMedList...")
    End Sub

    ''' <summary>
    ''' Reads the Currency value of the first FORMAT row into the rate label and the column 8
    ''' header. If FORMAT has no row, Read returns False and reading Currency throws.
    ''' </summary>
    Private Sub currncy()
        Dim curnc As String
        Dim Sqlconn As New SqlConnection
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        SqlComm.CommandText = "SELECT * FROM FORMAT"
        Dim SqlComm3 As SqlDataReader = SqlComm.ExecuteReader
        Call SqlComm3.Read()
        SqlComm.Dispose()
        curnc = SqlComm3.Item("Currency").ToString
        SqlComm3.Close()
        Sqlconn.Close()
        Me.lblRt.Text = "Rate(" & curnc & ") :"
        dgdoc.Columns(8).HeaderText = "Rate(" & curnc & ")"
    End Sub

    ''' <summary>
    ''' Refills the category, generic and frequency boxes with the distinct values now stored.
    ''' cmdadd_Click calls it again after an insert so that newly typed values appear in the lists.
    ''' </summary>
    Private Sub Beginer()
        Dim Sqlconn As New SqlConnection
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        SqlComm.CommandText = "SELECT DISTINCT(Category) FROM MEDICINE"
        Dim SqlComm2 As SqlDataReader = SqlComm.ExecuteReader
        SqlComm.Dispose()
        cmbCat.Items.Clear()
        While SqlComm2.Read
            cmbCat.Items.Add(SqlComm2.Item("Category").ToString)
        End While
        SqlComm2.Close()

        ' One command is used for all three queries. Each reader is closed before the next
        ' ExecuteReader because the connection allows only one open reader at a time.
        SqlComm.CommandText = "SELECT DISTINCT(Generic) FROM MEDICINE"
        SqlComm2 = SqlComm.ExecuteReader
        SqlComm.Dispose()
        cmbGen.Items.Clear()
        While SqlComm2.Read
            cmbGen.Items.Add(SqlComm2.Item("Generic").ToString)
        End While
        SqlComm2.Close()

        SqlComm.CommandText = "SELECT DISTINCT(Frequency) FROM EDITFREQUENCY"
        SqlComm2 = SqlComm.ExecuteReader
        SqlComm.Dispose()
        cmbMedPrd.Items.Clear()
        While SqlComm2.Read
            cmbMedPrd.Items.Add(SqlComm2.Item("Frequency").ToString)
        End While
        SqlComm2.Close()

        Sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Fills dgdoc. The sentinel "AllMedList..." lists every medicine; any other text is matched
    ''' anywhere in Name, Category or Generic. For example, "para" becomes the pattern "%para%".
    ''' </summary>
    Private Sub loader(UriName As String)
        Dim Sqlconn As New SqlConnection
        Dim Fx As String = "Yes"
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        If UriName = "AllMedList..." Then
            SqlComm.CommandText = "SELECT * FROM MEDICINE ORDER BY Name ASC"
        Else
            SqlComm.CommandText = "SELECT * FROM MEDICINE WHERE Name LIKE @Search OR Category LIKE @Search OR Generic LIKE @Search ORDER BY Name ASC"
            SqlComm.Parameters.AddWithValue("@Search", "%" & UriName & "%")
        End If
        Dim SqlComm2 As SqlDataReader = SqlComm.ExecuteReader
        ' Grid columns are 0 Edit, 1 Delete, 2 Category, 3 Generic, 4 Name, 5 Frequency, 6 AfBf, 7
        ' Duration, 8 Rate, 9 Yes/No fixed rate, 10 Stock and 11 ID. The Edit and Delete handling
        ' and cmdadd_Click read cells by these indexes.
        dgdoc.Rows.Clear()
        While SqlComm2.Read
            Fx = "Yes"
            If SqlComm2.Item("FixedRate") = False Then
                Fx = "No"
            End If
            ' A duration of "-" is shown as it is; any other value gets " Days" appended, so 5
            ' shows as "5 Days". The Edit cell strips that suffix again.
            If SqlComm2.Item("Duration").ToString = "-" Then
                ' FormatNumber can add digit-group commas, for example 1234.5 shown as "1,234.50".
                ' Code that reads rate or stock back removes commas first, because Val stops at
                ' the first comma and would return 1.
                dgdoc.Rows.Add("Edit", "Delete", SqlComm2.Item("Category"), SqlComm2.Item("Generic"), SqlComm2.Item("Name"), SqlComm2.Item("Frequency"), SqlComm2.Item("AfBf"), SqlComm2.Item("Duration"), FormatNumber(SqlComm2.Item("Rate"), 2), Fx, FormatNumber(SqlComm2.Item("Stock"), 3), SqlComm2.Item("ID"))
            Else
                dgdoc.Rows.Add("Edit", "Delete", SqlComm2.Item("Category"), SqlComm2.Item("Generic"), SqlComm2.Item("Name"), SqlComm2.Item("Frequency"), SqlComm2.Item("AfBf"), SqlComm2.Item("Duration") & " Days", FormatNumber(SqlComm2.Item("Rate"), 2), Fx, FormatNumber(SqlComm2.Item("Stock"), 3), SqlComm2.Item("ID"))
            End If
        End While
        SqlComm2.Close()
        Sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Deletes the row whose ID is the numeric value of att. Finally closes the connection even if
    ''' the DELETE fails, and the exception still reaches the caller.
    ''' </summary>
    Private Sub delete(att As String)
        Dim Sqlconn As New SqlConnection
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        SqlComm.CommandText = "DELETE FROM MEDICINE WHERE ID=@ID"
        SqlComm.Parameters.AddWithValue("@ID", Val(att))
        Try
            SqlComm.ExecuteNonQuery()
        Finally
            Sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 without writing when a medicine with the same trimmed name already exists.
    ''' Otherwise it inserts the form values and returns 1.
    ''' </summary>
    Public Function saver()
        Dim Sqlconn As New SqlConnection
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        ' The name is compared for equality, so % or _ typed in it match only themselves.
        SqlComm.CommandText = "SELECT Name FROM MEDICINE WHERE Name = @Name"
        SqlComm.Parameters.AddWithValue("@Name", Me.txtname.Text.Trim)
        Dim SqlComm2 As SqlDataReader = SqlComm.ExecuteReader
        SqlComm.Dispose()
        If SqlComm2.Read Then
            SqlComm2.Close()
            MsgBox("This medicine detail is existing.", MsgBoxStyle.Exclamation, "Existing Medicine Detail")
            Me.txtname.Focus()
            Sqlconn.Close()
            Return 0
        End If
        SqlComm2.Close()
        SqlComm.Parameters.Clear()
        ' VALUES is positional, so the parameters must follow the table's column order. The last
        ' listed column of every new row gets 0.
        SqlComm.CommandText = "INSERT INTO MEDICINE VALUES(@Category,@Generic,@Name,@Frequency,@AfBf,@Duration,@Rate,@FixedRate,0)"
        SqlComm.Parameters.AddWithValue("@Category", Me.cmbCat.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Generic", Me.cmbGen.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Name", Me.txtname.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Frequency", cmFrq)
        SqlComm.Parameters.AddWithValue("@AfBf", cmAfBf)
        SqlComm.Parameters.AddWithValue("@Duration", Me.txtDur.Text.Trim)
        ' Commas are removed before Val, so "1,250.50" is stored as 1250.5.
        SqlComm.Parameters.AddWithValue("@Rate", Val(Me.txtRate.Text.Trim.Replace(",", "")))
        SqlComm.Parameters.AddWithValue("@FixedRate", Val(Me.btnYes.Checked))
        SqlComm.ExecuteNonQuery()
        Sqlconn.Close()
        Return 1
    End Function

    ''' <summary>
    ''' Works like saver but updates row id. The duplicate check leaves out row id itself, so saving
    ''' an edit that keeps its name is not flagged; only another row with that name returns 0.
    ''' </summary>
    Public Function updater() As Integer
        Dim Sqlconn As New SqlConnection
        Sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        Sqlconn.Open()
        Dim SqlComm As SqlCommand = Sqlconn.CreateCommand
        SqlComm.CommandText = "SELECT Name FROM MEDICINE WHERE Name = @Name AND ID!=" & id
        SqlComm.Parameters.AddWithValue("@Name", Me.txtname.Text.Trim)
        Dim SqlComm2 As SqlDataReader = SqlComm.ExecuteReader
        SqlComm.Dispose()
        If SqlComm2.Read Then
            SqlComm2.Close()
            MsgBox("This medicine detail is existing.", MsgBoxStyle.Exclamation, "Existing Medicine Detail")
            Me.txtname.Focus()
            Sqlconn.Close()
            Return 0
        End If
        SqlComm2.Close()
        SqlComm.Parameters.Clear()
        ' Every edited column except stock is written, which is why cmdadd_Click carries Stock
        ' over unchanged.
        SqlComm.CommandText = "UPDATE MEDICINE SET Category=@Category, Generic=@Generic, Name=@Name, Frequency=@Frequency, AfBf=@AfBf, Duration=@Duration, Rate=@Rate, FixedRate=@FixedRate WHERE ID=" & id
        SqlComm.Parameters.AddWithValue("@Category", Me.cmbCat.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Generic", Me.cmbGen.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Name", Me.txtname.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Frequency", cmFrq)
        SqlComm.Parameters.AddWithValue("@AfBf", cmAfBf)
        SqlComm.Parameters.AddWithValue("@Duration", Me.txtDur.Text.Trim)
        SqlComm.Parameters.AddWithValue("@Rate", Val(Me.txtRate.Text.Trim.Replace(",", "")))
        SqlComm.Parameters.AddWithValue("@FixedRate", Val(Me.btnYes.Checked))
        SqlComm.ExecuteNonQuery()
        SqlComm.Dispose()
        Sqlconn.Close()
        Return 1
    End Function

    ''' <summary>
    ''' Steps run in order: require a name, replace blank fields with "-", update or insert
    ''' depending on the button caption, refresh the grid, then reset the form. Blank category and
    ''' generic get "-" written into the boxes themselves, so the rebuilt grid row shows "-" too.
    ''' </summary>
    Private Sub cmdadd_Click(sender As Object, e As EventArgs) Handles cmdadd.Click
        If Me.txtname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory fields blank.", MsgBoxStyle.Exclamation, "Validation")
            Me.txtname.Focus()
            Exit Sub
        End If

        If Me.cmbGen.Text.Trim = "" Then
            Me.cmbGen.Text = "-"
        End If

        If Me.cmbCat.Text.Trim = "" Then
            Me.cmbCat.Text = "-"
        End If

        If Me.cmbMedPrd.Text.Trim = "" Then
            cmFrq = "-"
        Else
            cmFrq = Me.cmbMedPrd.Text.Trim
        End If

        If Me.cmbAfBf.Text.Trim = "" Then
            cmAfBf = "-"
        Else
            cmAfBf = Me.cmbAfBf.Text.Trim
        End If

        If Me.txtDur.Text.Trim = "" Then
            Me.txtDur.Text = "-"
        End If
        
        ' The caption reads "Save Edit" only after the Edit cell has loaded a row.
        If Me.cmdadd.Text = "Save Edit" Then
            If Me.updater() = 1 Then
                ' The row holding the edited ID is removed. The updated values are added
                ' again below as a new row.
                For Each r As DataGridViewRow In Me.dgdoc.Rows
                    ' Convert.ToString turns an empty cell into "", which Val reads as 0.
                    If Val(Convert.ToString(r.Cells(11).Value)) = id Then
                        Me.dgdoc.Rows.Remove(r)
                        Exit For
                    End If
                Next
            Else
                Exit Sub
            End If
        Else
            If Me.saver() = 0 Then
                Exit Sub
            Else
                Call Beginer()
            End If
        End If

        ' id is above 0 only after an edit. That row is rebuilt from the form and the grid
        ' re-sorted. After an insert id is 0, so the whole list reloads to show the new row with
        ' its database ID, and any search filter is dropped.
        If id > 0 Then
            Dim SF As String = "Yes"
            If Me.btnNo.Checked = True Then
                SF = "No"
            End If
            If Me.txtDur.Text.Trim = "-" Then
                Me.dgdoc.Rows.Add("Edit", "Delete", Me.cmbCat.Text.Trim, Me.cmbGen.Text.Trim, Me.txtname.Text.Trim, cmFrq, cmAfBf, Me.txtDur.Text.Trim, FormatNumber(Val(Me.txtRate.Text.Trim.Replace(",", "")), 2), SF, Stock, id)
            Else
                Me.dgdoc.Rows.Add("Edit", "Delete", Me.cmbCat.Text.Trim, Me.cmbGen.Text.Trim, Me.txtname.Text.Trim, cmFrq, cmAfBf, Me.txtDur.Text.Trim + " Days", FormatNumber(Val(Me.txtRate.Text.Trim.Replace(",", "")), 2), SF, Stock, id)
            End If
            Me.dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
        Else
            Call loader("AllMedList...")
        End If

        Call ReArrange()
    End Sub

    ''' <summary>
    ''' Returns the form to add mode. Setting id to Nothing gives the Integer 0, which the id &gt; 0
    ''' test in cmdadd_Click relies on. Stock is left as it is, but it is read only when id is above
    ''' 0, and the Edit cell sets it before then.
    ''' </summary>
    Private Sub ReArrange()
        Me.txtname.Text = ""
        Me.cmbCat.Text = ""
        Me.cmbGen.Text = ""
        ' cmbAfBf is a drop-down list, so it is cleared through SelectedIndex rather than Text.
        ' Frequency is typed as well as chosen: SelectedIndex = -1 leaves typed text in place under Mono.
        Me.cmbMedPrd.Text = ""
        Me.cmbAfBf.SelectedIndex = -1
        Me.txtDur.Text = ""
        Me.txtRate.Text = ""
        Me.cmdadd.Text = "Add Medicine"
        Me.cmbCat.Focus()
        id = Nothing
    End Sub

    ''' <summary>
    ''' Enter moves on in the entry order cmbCat, cmbGen, txtname, cmbMedPrd, cmbAfBf, txtDur,
    ''' txtRate. In txtRate, Enter submits. Square brackets are refused with a beep, and an
    ''' apostrophe is typed as a backtick.
    ''' </summary>
    Private Sub txtname_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = vbCr Then
            Me.cmbMedPrd.Focus()
            e.Handled = True
        ElseIf ((e.KeyChar = "[") Or (e.KeyChar = "]")) Then
            e.Handled = True
            Beep()
        ElseIf (e.KeyChar = "'") Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' The row and column come from CurrentCell rather than from e. Column 0 loads the row for
    ''' editing, and column 1 deletes it after the user confirms.
    ''' </summary>
    Private Sub dgdoc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            With dgdoc
                Me.j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then 'Edit button
                    With .Rows(j)
                        Me.cmbCat.Text = .Cells(2).Value.ToString
                        Me.cmbGen.Text = .Cells(3).Value.ToString
                        Me.txtname.Text = .Cells(4).Value.ToString
                        Me.cmbMedPrd.Text = .Cells(5).Value.ToString
                        Me.cmbAfBf.Text = .Cells(6).Value.ToString
                        ' Removes the " Days" that loader adds, so "5 Days" goes back to 5.
                        Me.txtDur.Text = .Cells(7).Value.ToString.Replace(" Days", "")
                        Me.txtRate.Text = .Cells(8).Value.ToString
                        If .Cells(9).Value.ToString = "Yes" Then
                            Me.btnYes.Checked = True
                        Else
                            Me.btnNo.Checked = True
                        End If
                        ' Commas are removed before Val so that a formatted "1,234.500" gives
                        ' 1234.5 and not 1.
                        Stock = Val(.Cells(10).Value.ToString.Trim.Replace(",", ""))
                        id = Val(.Cells(11).Value)
                        Me.cmbCat.Focus()
                    End With
                    Me.cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then 'Delete button
                    If MsgBox("Are you sure want to delete this record anyway?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The database delete comes before RemoveAt. If it throws, the Catch below
                        ' skips RemoveAt and ReArrange, and the row stays in the grid.
                        Call delete(.Rows(j).Cells(11).Value.ToString)
                        .Rows.RemoveAt(j)
                        Call ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' "Search..." is placeholder text. It is cleared on focus and put back by LostFocus when the
    ''' box is left empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        If Me.txtSearch.Text.Trim = "Search..." Then
            Me.txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = vbCr Then
            ' Both the placeholder and an empty box list every medicine, the same as a full
            ' refresh.
            If Not (Me.txtSearch.Text.Trim = "Search..." Or Me.txtSearch.Text.Trim = "") Then
                Call loader(Me.txtSearch.Text.Trim)
            Else
                Call loader("AllMedList...")
            End If
            e.Handled = True
        ElseIf ((e.KeyChar = "[") Or (e.KeyChar = "]")) Then
            e.Handled = True
            Beep()
        ElseIf (e.KeyChar = "'") Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If Me.txtSearch.Text.Trim = "" Then
            Me.txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' Clears the entry fields, lists every medicine and shows the search placeholder again.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Call ReArrange()
        Call loader("AllMedList...")
        Me.txtSearch.Text = ""
        Me.txtSearch.Text = "Search..."
    End Sub

    ''' <summary>
    ''' Enter moves to cmbGen. A pending Ctrl+Enter flag swallows this one key press instead.
    ''' </summary>
    Private Sub cmbCat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbCat.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = vbCr Then
                Me.cmbGen.Focus()
                e.Handled = True
            ElseIf ((e.KeyChar = "[") Or (e.KeyChar = "]")) Then
                e.Handled = True
                Beep()
            ElseIf (e.KeyChar = "'") Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to txtname, and the Ctrl+Enter flag is handled as in cmbCat_KeyPress.
    ''' </summary>
    Private Sub cmbGen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbGen.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = vbCr Then
                Me.txtname.Focus()
                e.Handled = True
            ElseIf ((e.KeyChar = "[") Or (e.KeyChar = "]")) Then
                e.Handled = True
                Beep()
            ElseIf (e.KeyChar = "'") Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to cmbAfBf, and the Ctrl+Enter flag is handled as in cmbCat_KeyPress.
    ''' </summary>
    Private Sub cmbMedPrd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbMedPrd.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = vbCr Then
                Me.cmbAfBf.Focus()
                e.Handled = True
            ElseIf ((e.KeyChar = "[") Or (e.KeyChar = "]")) Then
                e.Handled = True
                Beep()
            ElseIf (e.KeyChar = "'") Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' There is no EnAlt check here because the form's KeyDown never sets the flag while this box
    ''' has focus.
    ''' </summary>
    Private Sub cmbAfBf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbAfBf.KeyPress
        If e.KeyChar = vbCr Then
            Me.txtDur.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits (codes 48 to 57), "." (46) and Backspace get through; anything else beeps.
    ''' Unlike txtRate, more than one "." is accepted.
    ''' </summary>
    Private Sub txtDur_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDur.KeyPress
        If e.KeyChar = vbCr Then
            Me.txtRate.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If (Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRate.KeyPress
        ' Enter here submits through the same path as the add button.
        If e.KeyChar = vbCr Then
            Call cmdadd_Click(sender, e)
            e.Handled = True
            Exit Sub
        End If
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If (Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back) Then
                e.Handled = True
                Beep()
            ElseIf (Asc(e.KeyChar) = 46) Then
                For i = 1 To Len(txtRate.Text)
                    If Mid(txtRate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
