''' <summary>
''' Keeps the FEES table in step with a form: a grid lists the fee rows, entry boxes hold one fee,
''' and each database call opens its own connection, runs its commands and closes it. Load fills the
''' grid with loader and the drop-down lists with CmbParticularLoad. The cmdadd button inserts
''' through saver, or updates through updater when its caption is "Save Edit", then changes the grid
''' to match and clears the entry boxes with ReArrange. The button caption is the only edit-mode
''' state: the grid's Edit cell sets it and ReArrange puts it back. Enter moves focus from
''' Particular to HSN, Unit, Rate and VAT and, from VAT, runs the add; Ctrl+Enter runs it at once.
''' Fee Name is the key that update and delete match on.
''' </summary>
Public Class Fees
    ''' <summary>
    ''' Row index of the last grid cell clicked, set by dgitem_CellContentClick and read by its Edit
    ''' and Delete branches.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Set to 1 by Ctrl+Enter. The next key press in an entry box clears it.
    ''' </summary>
    Dim EnAlt As Integer
    Private Sub Fees_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            ' KeyPreview is on, so the form sees the key first. This flag makes the entry box
            ' KeyPress handlers swallow the character from the same Ctrl+Enter keystroke after the
            ' add has already run.
            EnAlt = 1
            ' The form's KeyEventArgs is passed on as the EventArgs that cmdadd_Click expects.
            Call cmdadd_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub FEES_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is filled before the combo lists, and both lists are built again after every
        ' add, edit or delete through ReArrange.
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        Call loader("AllFeesList...")
        CmbParticularLoad()
    End Sub
    Private Sub CmbParticularLoad()
        Dim DBConn As New SqlClient.SqlConnection
        DBConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName _
        & ";User Id=DB_USER;Password='DB_PASSWORD'"
        DBConn.Open()

        Dim DBCmd As SqlClient.SqlCommand = DBConn.CreateCommand
        DBCmd.CommandText = "SELECT * FROM FEES"
        Dim DBReader As SqlClient.SqlDataReader = DBCmd.ExecuteReader
        DBCmd.Dispose()
        CmbParticular.Items.Clear()
        cmbUnit.Items.Clear()
        cmbVat.Items.Clear()
        ' Remove before Add keeps each distinct Unit and VAT value once and moves a repeat to the
        ' end: units "kg", "pc", "kg" leave the list as "pc", "kg". Names are added once per row.
        While DBReader.Read
            CmbParticular.Items.Add(DBReader("Name").ToString)
            cmbUnit.Items.Remove(DBReader("Unit").ToString)
            cmbUnit.Items.Add(DBReader("Unit").ToString)
            cmbVat.Items.Remove(DBReader("VAT").ToString)
            cmbVat.Items.Add(DBReader("VAT").ToString)
        End While
        DBReader.Close()
        DBConn.Close()
    End Sub
    Private Sub delete(ByVal att As String)
        Dim DBConn As New SqlClient.SqlConnection
        DBConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName _
        & ";User Id=DB_USER;Password='DB_PASSWORD'"
        DBConn.Open()

        Dim DBCmd As SqlClient.SqlCommand = DBConn.CreateCommand
        DBCmd.CommandText = "DELETE FROM FEES WHERE Name = @Name"
        ' The name must match exactly; the Delete branch passes the text of the grid's name cell.
        DBCmd.Parameters.AddWithValue("@Name", att)
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        DBConn.Close()
    End Sub
    Private Sub updater(ByVal att As String)
        Dim DBConn As New SqlClient.SqlConnection
        DBConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName _
        & ";User Id=DB_USER;Password='DB_PASSWORD'"
        DBConn.Open()

        Dim DBCmd As SqlClient.SqlCommand = DBConn.CreateCommand
        DBCmd.CommandText = "UPDATE FEES SET Rate=@Rate, HSN=@HSN, Unit=@Unit, VAT=@VAT WHERE Name = @Name"
        ' Rate and VAT are stripped of commas before Val, which stops at the first character that
        ' is not part of a number: "1,234.50" would give 1, while "1234.50" gives 1234.5. A rate
        ' of "-", the default for a blank entry, gives 0.
        DBCmd.Parameters.AddWithValue("@Rate", Val(txtrate.Text.Trim.Replace(",", "")))
        DBCmd.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
        DBCmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        DBCmd.Parameters.AddWithValue("@VAT", Val(cmbVat.Text.Trim.Replace(",", "")))
        ' The WHERE uses the name box, not att; the name box is disabled while editing, so the two
        ' hold the same text.
        DBCmd.Parameters.AddWithValue("@Name", CmbParticular.Text.Trim)
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()

        DBConn.Close()
    End Sub
    Private Sub loader(ByVal FeesName As String)
        Dim DBConn As New SqlClient.SqlConnection
        DBConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName _
        & ";User Id=DB_USER;Password='DB_PASSWORD'"
        DBConn.Open()

        Dim DBCmd As SqlClient.SqlCommand = DBConn.CreateCommand
        ' "AllFeesList..." is a marker for the full list; any other text is searched as a
        ' substring of Name.
        If FeesName = "AllFeesList..." Then
            DBCmd.CommandText = "SELECT * FROM FEES ORDER BY NAME ASC"
        Else
            DBCmd.CommandText = "SELECT * FROM FEES WHERE Name LIKE '%' + @Name + '%' ORDER BY NAME ASC"
            DBCmd.Parameters.AddWithValue("@Name", FeesName)
        End If

        Dim DBReader As SqlClient.SqlDataReader = DBCmd.ExecuteReader
        dgitem.Rows.Clear()
        While DBReader.Read
            ' Edit and Delete go in columns 0 and 1, and the name in column 2, which the click and
            ' save handlers read by index. FormatNumber with 2 decimals shows 1234.5 as
            ' "1,234.50", hence the comma stripping when the values are read back.
            dgitem.Rows.Add("Edit", "Delete", DBReader("Name"), DBReader("HSN"), DBReader("Unit"), FormatNumber(DBReader("Rate"), 2), FormatNumber(DBReader("VAT"), 2))
        End While
        DBReader.Close()

        DBConn.Close()
        dgitem.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Returns 0 when the name already exists, after a warning and with nothing written, and 1
    ''' after the insert.
    ''' </summary>
    Public Function saver()
        Dim DBConn As New SqlClient.SqlConnection
        DBConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName _
        & ";User Id=DB_USER;Password='DB_PASSWORD'"
        DBConn.Open()

        Dim DBCmd As SqlClient.SqlCommand = DBConn.CreateCommand

        DBCmd.CommandText = "SELECT Name FROM FEES WHERE Name = @Name"
        DBCmd.Parameters.AddWithValue("@Name", CmbParticular.Text.Trim)
        Dim DBReader As SqlClient.SqlDataReader = DBCmd.ExecuteReader
        DBCmd.Dispose()
        ' Only a row whose Name equals the trimmed entry counts as a duplicate; a name that merely
        ' contains it is still inserted.
        If DBReader.Read Then
            DBReader.Close()

            MsgBox("This fees detail is existing.", MsgBoxStyle.Exclamation, "Existing fees Detail")
            CmbParticular.Focus()
            DBConn.Close()
            Return 0
        End If
        DBReader.Close()

        ' VALUES has no column list, so the order Name, Unit, Rate, VAT, HSN has to match the
        ' table's column order.
        DBCmd.CommandText = "INSERT INTO FEES VALUES(@Name, @Unit, @Rate, @VAT, @HSN)"
        ' Clearing drops the lookup's @Name so each parameter name appears only once for the
        ' insert.
        DBCmd.Parameters.Clear()
        DBCmd.Parameters.AddWithValue("@Name", CmbParticular.Text.Trim)
        DBCmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        DBCmd.Parameters.AddWithValue("@Rate", Val(txtrate.Text.Trim.Replace(",", "")))
        DBCmd.Parameters.AddWithValue("@VAT", Val(cmbVat.Text.Trim.Replace(",", "")))
        DBCmd.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
        DBCmd.ExecuteNonQuery()
        DBCmd.Dispose()
        DBConn.Close()

        Return 1
    End Function
    Private Sub dgdoc_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgitem.CellClick
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        ' A blank name stops the add, but the other fields get defaults: Unit "-", Rate "-"
        ' (stored as 0 by Val) and VAT "0".
        If CmbParticular.Text.Trim = "" Then
            MsgBox("*Don't leave Particular field blank.", MsgBoxStyle.Exclamation, "Validation")
            CmbParticular.Focus()
            Exit Sub
        End If
        If cmbUnit.Text.Trim = "" Then cmbUnit.Text = "-"
        If txtrate.Text.Trim = "" Then txtrate.Text = "-"
        If cmbVat.Text.Trim = "" Then cmbVat.Text = "0"

        If cmdadd.Text = "Save Edit" Then
            ' The grid row holding the edited name is dropped, a new one
            ' with the edited values is added below, and then the grid is re-sorted.
            Dim k As Integer = -1
            For Each r As DataGridViewRow In dgitem.Rows
                If r.Cells(2).Value IsNot Nothing AndAlso r.Cells(2).Value.ToString = CmbParticular.Text.Trim Then
                    k = r.Index
                    Exit For
                End If
            Next
            ' If no grid row holds the name, for example after a search hid it, nothing is removed
            ' but the update and the new row still happen.
            If k >= 0 Then dgitem.Rows.RemoveAt(k)
            Call updater(CmbParticular.Text.Trim)
        Else
            If saver() = 0 Then
                Exit Sub
            End If
        End If
        ' The new or edited row is built from the entry boxes, not read back from the database,
        ' and goes through the same comma strip and Val as the stored values.
        dgitem.Rows.Add("Edit", "Delete", CmbParticular.Text.Trim, txtHSN.Text.Trim, cmbUnit.Text.Trim, FormatNumber(Val(txtrate.Text.Trim.Replace(",", "")), 2), _
                    FormatNumber(Val(cmbVat.Text.Trim.Replace(",", "")), 2))
        dgitem.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
        ' ReArrange both clears the entry boxes and rebuilds the combo lists, so a new Unit or VAT
        ' value shows in them at once.
        Call ReArrange()
    End Sub
    Private Sub ReArrange()
        CmbParticular.Text = ""
        txtHSN.Text = ""
        cmbUnit.Text = ""
        txtrate.Text = ""
        cmbVat.Text = ""
        ' Setting the caption back to "Add Fee" returns cmdadd to insert mode.
        cmdadd.Text = "Add Fee"
        CmbParticular.Enabled = True
        CmbParticular.Focus()
        CmbParticularLoad()
    End Sub
    Private Sub cmbVat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVat.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        ' Enter in the VAT box is the last step of the Enter chain and runs the same add as the
        ' button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Call cmdadd_Click(sender, e)
            e.Handled = True
            Exit Sub
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If (Asc(e.KeyChar) <> Asc(".")) And (e.KeyChar <> ChrW(Keys.Back)) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                Dim i As Integer
                Dim strvat As Integer
                strvat = Len(cmbVat.Text)
                For i = 1 To strvat
                    If Mid(cmbVat.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtrate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrate.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        ' Same filter as the VAT box, but Enter only moves focus on to VAT.
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbVat.Focus()
            e.Handled = True
            Exit Sub
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If (Asc(e.KeyChar) <> Asc(".")) And (e.KeyChar <> ChrW(Keys.Back)) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                Dim i As Integer
                Dim strvat As Integer
                strvat = Len(txtrate.Text)
                For i = 1 To strvat
                    If Mid(txtrate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub dgitem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgitem.CellContentClick
        ' Any exception raised while handling the click ends the handler with no message.
        Try
            With dgitem
                j = .CurrentCell.RowIndex
                ' Column 0 is Edit and column 1 is Delete; clicks in other columns do nothing.
                If .CurrentCell.ColumnIndex = 0 Then
                    Dim row As DataGridViewRow = .Rows(j)
                    CmbParticular.Text = row.Cells(2).Value.ToString
                    ' The name box is locked because updater matches the row on this name;
                    ' changing it would update a different row or none.
                    CmbParticular.Enabled = False
                    txtHSN.Text = row.Cells(3).Value.ToString
                    cmbUnit.Text = row.Cells(4).Value.ToString
                    txtrate.Text = row.Cells(5).Value.ToString
                    cmbVat.Text = row.Cells(6).Value.ToString
                    cmbUnit.Focus()
                    row = Nothing
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The database row is deleted before the grid row, and the grid row is
                        ' removed by the index saved in j.
                        Call delete(.Rows(j).Cells(2).Value.ToString)
                        .Rows.RemoveAt(j)
                        Call ReArrange()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbParticular_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbParticular.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        ' Enter moves on to HSN only when a name is present; otherwise the key is left unhandled.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If CmbParticular.Text.Trim <> "" Then
                txtHSN.Focus()
                e.Handled = True
            End If
            Exit Sub
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub cmbUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbUnit.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtrate.Focus()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is placeholder text: it is cleared on focus and put back on leaving an empty
        ' box.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' The placeholder or a blank box lists every fee instead of searching for that text.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                Call loader(txtSearch.Text.Trim)
            Else
                Call loader("AllFeesList...")
            End If
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = "[" Or e.KeyChar = "]" Then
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
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Call ReArrange()
        ' The placeholder is restored directly, since the box may keep focus and LostFocus would
        ' not run.
        txtSearch.Text = "Search..."
        Call loader("AllFeesList...")
    End Sub
    Private Sub CmbParticular_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbParticular.SelectedIndexChanged
    End Sub
    Private Sub txtHSN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHSN.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            ' As in the name box, Enter moves on only once a name has been typed.
            If CmbParticular.Text.Trim <> "" Then
                cmbUnit.Focus()
                e.Handled = True
            End If
            Exit Sub
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtHSN_TextChanged(sender As Object, e As EventArgs) Handles txtHSN.TextChanged

    End Sub
End Class
