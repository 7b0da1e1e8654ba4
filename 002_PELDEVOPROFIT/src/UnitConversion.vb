' Maintains an item's alternate units in the UNITS table and shows them in the dgUnit grid. Each
' unit has a conversion value and four prices. The item comes from row 0 of dgItem: cell 0 is the
' item code that keys every query, and cell 3 is its primary unit. Load sets the currency
' captions, fills the unit list, then fills the grid. The Add button either inserts through saver
' or, after a grid Edit click has set j and locked cmbUnit, rewrites the row through updater;
' ReArrange then returns the form to add mode, and each database step opens and closes its own
' connection.
Imports System.Data.SqlClient
Public Class UnitConversion
    ''' <summary>
    ''' j is the dgUnit row index of the last Edit or Delete click, used later by the Save Edit
    ''' path. EnAlt is a one-shot flag set on Ctrl+Enter and cleared only inside cmbUnit_KeyPress.
    ''' </summary>
    Dim j, EnAlt As Integer
    Dim BaseUnit As String = ""
    ''' <summary>
    ''' Escape closes the form. Ctrl+Enter submits as if Add were clicked, and it raises EnAlt first
    ''' so cmbUnit_KeyPress swallows the Enter character that follows the key-down instead of
    ''' treating it as a plain Enter.
    ''' </summary>
    Private Sub UnitConversion_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            EnAlt = 1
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
    ''' <summary>
    ''' Order matters: currncy captions the grid columns, cmbUnitLoad fills the pick list, and
    ''' Loader fills the grid, which needs dgItem row 0 to hold an item code already.
    ''' </summary>
    Private Sub UnitConversion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set again here for the case where MDIMain was not visible when the constructor ran.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        cmbUnitLoad()
        Loader()
    End Sub
    ''' <summary>
    ''' GROUP BY yields each unit name once across all items, so the combo offers every unit already
    ''' used anywhere as a suggestion.
    ''' </summary>
    Private Sub cmbUnitLoad()
        Dim MainCon As New SqlConnection
        ' Each database method builds its own connection from the global ServerName and DBName.
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Dim MainCmd As SqlCommand = MainCon.CreateCommand
        MainCmd.CommandText = "SELECT Unit FROM UNITS GROUP BY Unit"
        Dim MainSDR As SqlDataReader
        MainSDR = MainCmd.ExecuteReader
        MainCmd.Dispose()
        cmbUnit.Items.Clear()
        While (MainSDR.Read())
            cmbUnit.Items.Add(MainSDR.Item("Unit").ToString)
        End While
        MainSDR.Close()
        MainCon.Close()
    End Sub
    ''' <summary>
    ''' Deletes the one UNITS row for this item whose unit is in column 2 of the grid's current row;
    ''' it must run before that row is removed from the grid.
    ''' </summary>
    Private Sub delete()
        Dim MainCon As New SqlConnection
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Try
            Dim MainCmd As SqlCommand = MainCon.CreateCommand
            MainCmd.CommandText = "DELETE FROM UNITS WHERE ItemCode = @ItemCode AND Unit = @Unit"
            ' Equality matches the parameter values literally, including any % and _ in the
            ' value.
            MainCmd.Parameters.AddWithValue("@ItemCode", dgItem.Rows(0).Cells(0).Value.ToString)
            MainCmd.Parameters.AddWithValue("@Unit", dgUnit.CurrentRow.Cells(2).Value.ToString)
            MainCmd.ExecuteNonQuery()
            MainCmd.Dispose()
        Finally
            MainCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the conversion value and prices of the unit being edited. cmbUnit is disabled
    ''' during an edit, so its text still names the original row's unit.
    ''' </summary>
    Private Sub updater()
        Dim MainCon As New SqlConnection
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Dim MainCmd As SqlCommand = MainCon.CreateCommand
        MainCmd.CommandText = "UPDATE UNITS SET UnitValue=@UnitValue, PurchasePrice=@PurchasePrice, SalesPrice=@SalesPrice, MRP=@MRP, WSPrice=@WSPrice WHERE ItemCode = @ItemCode AND Unit = @Unit"
        ' Grid values reach these boxes already formatted, so commas are stripped before Val; for
        ' example "1,250.00" becomes "1250.00", which gives 1250. An empty box gives 0.
        MainCmd.Parameters.AddWithValue("@UnitValue", Val(txtValue.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@PurchasePrice", Val(txtPPrice.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@SalesPrice", Val(txtSPrice.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@MRP", Val(txtMRP.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@WSPrice", Val(txtWSPrice.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@ItemCode", dgItem.Rows(0).Cells(0).Value.ToString)
        MainCmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        MainCmd.ExecuteNonQuery()
        MainCmd.Dispose()
        MainCon.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from every UNITS row of the current item, with Edit and Delete button
    ''' texts in the first two columns and the unit name in column 2.
    ''' </summary>
    Private Sub Loader()
        Dim MainCon As New SqlConnection
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Dim MainCmd As SqlCommand = MainCon.CreateCommand
        MainCmd.CommandText = "SELECT * FROM UNITS WHERE ItemCode = @ItemCode"
        MainCmd.Parameters.AddWithValue("@ItemCode", dgItem.Rows(0).Cells(0).Value.ToString)
        Dim MainSDR As SqlDataReader
        MainSDR = MainCmd.ExecuteReader
        dgUnit.Rows.Clear()
        While (MainSDR.Read())
            ' The conversion value keeps 5 decimals and the prices keep 2, matching what
            ' cmdadd_Click adds, so both paths show rows the same way.
            dgUnit.Rows.Add("Edit", "Delete", MainSDR("Unit").ToString, FormatNumber(MainSDR("UnitValue"), 5), FormatNumber(MainSDR("PurchasePrice"), 2), FormatNumber(MainSDR("SalesPrice"), 2), FormatNumber(MainSDR("MRP"), 2), FormatNumber(MainSDR("WSPrice"), 2))
        End While
        MainSDR.Close()
        MainCon.Close()
        ' Sorted on Column3, the same key cmdadd_Click uses after adding a row.
        dgUnit.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
    End Sub
    ''' <summary>
    ''' Returns 0 when the unit is rejected, so cmdadd_Click skips adding a grid row, and 1 after a
    ''' successful insert.
    ''' </summary>
    Function saver()
        ' The comparison ignores case, so "Kg" is rejected when the primary unit is "KG".
        If UCase(dgItem.Rows(0).Cells(3).Value.ToString) = UCase(cmbUnit.Text.Trim) Then
            MsgBox("Primary Unit and Secondary Unit can not be same.", MsgBoxStyle.Exclamation, "Alert")
            cmbUnit.Focus()
            Return 0
        End If
        Dim MainCon As New SqlConnection
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Dim MainCmd As SqlCommand = MainCon.CreateCommand
        ' Duplicate check for this item and unit; a match ends the save before any insert.
        MainCmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode = @ItemCode AND Unit = @Unit"
        MainCmd.Parameters.AddWithValue("@ItemCode", dgItem.Rows(0).Cells(0).Value.ToString)
        MainCmd.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        Dim MainSDR As SqlDataReader
        MainSDR = MainCmd.ExecuteReader
        MainCmd.Dispose()
        If MainSDR.Read() = True Then
            MainSDR.Close()
            MainCon.Close()
            MsgBox("This unit detail is existing.", MsgBoxStyle.Exclamation, "Alert")
            cmbUnit.Focus()
            Return 0
        End If
        MainSDR.Close()
        ' The same command is reused, so @ItemCode and @Unit carry over from the check and only
        ' the five numeric parameters are added. VALUES lists no columns, so the table's column
        ' order must be ItemCode, Unit, then the five numbers.
        MainCmd.CommandText = "INSERT INTO UNITS VALUES(@ItemCode,@Unit,@UnitValue,@PurchasePrice,@SalesPrice,@MRP,@WSPrice)"
        MainCmd.Parameters.AddWithValue("@UnitValue", Val(txtValue.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@PurchasePrice", Val(txtPPrice.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@SalesPrice", Val(txtSPrice.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@MRP", Val(txtMRP.Text.Trim.Replace(",", "")))
        MainCmd.Parameters.AddWithValue("@WSPrice", Val(txtWSPrice.Text.Trim.Replace(",", "")))
        MainCmd.ExecuteNonQuery()
        MainCmd.Dispose()
        MainCon.Close()
        Return (1)
    End Function
    ''' <summary>
    ''' The unit and the conversion value are required. Blank prices are written back as "0" before
    ''' saving, so both the database row and the grid row show zero.
    ''' </summary>
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        If cmbUnit.Text.Trim = "" Then
            MsgBox("*Don't leave Unit field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbUnit.Focus()
        ElseIf txtValue.Text.Trim = "" Then
            MsgBox("*Don't leave Conversion Value field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtValue.Focus()
        Else
            If txtPPrice.Text.Trim = "" Then
                txtPPrice.Text = "0"
            End If
            If txtSPrice.Text.Trim = "" Then
                txtSPrice.Text = "0"
            End If
            If txtMRP.Text.Trim = "" Then
                txtMRP.Text = "0"
            End If
            If txtWSPrice.Text.Trim = "" Then
                txtWSPrice.Text = "0"
            End If
            ' The button caption doubles as the mode: "Save Edit" is set by a grid Edit click and
            ' reset by ReArrange.
            If cmdadd.Text = "Save Edit" Then
                ' Row j is removed before updater runs and before the re-sort, while j still
                ' points at the edited row. The shared add below then puts the row back with its
                ' new values.
                dgUnit.Rows.RemoveAt(j)
                updater()
            ElseIf saver() = 0 Then
                Exit Sub
            End If
            ' Both paths end here, so the grid row is built from the text boxes rather than reread
            ' from the database.
            dgUnit.Rows.Add("Edit", "Delete", cmbUnit.Text.Trim, FormatNumber(Val(txtValue.Text.Trim.Replace(",", "")), 5), FormatNumber(Val(txtPPrice.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtSPrice.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtMRP.Text.Trim.Replace(",", "")), 2), FormatNumber(Val(txtWSPrice.Text.Trim.Replace(",", "")), 2))
            dgUnit.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            ReArrange()
        End If
    End Sub
    ''' <summary>
    ''' Returns to add mode: clears the inputs, restores the "Add Unit" caption and an editable unit
    ''' box, and reloads the unit list so a newly saved name appears in it.
    ''' </summary>
    Private Sub ReArrange()
        txtValue.Text = ""
        txtPPrice.Text = ""
        txtSPrice.Text = ""
        txtMRP.Text = ""
        txtWSPrice.Text = ""
        cmdadd.Text = "Add Unit"
        cmbUnit.Text = ""
        cmbUnit.Enabled = True
        cmbUnit.Focus()
        cmbUnitLoad()
    End Sub
    ''' <summary>
    ''' Reads Currency from the first row of FORMAT and puts it into the price labels and into the
    ''' captions of grid columns 4 to 7. It expects FORMAT to hold at least one row.
    ''' </summary>
    Private Sub currncy()
        Dim MainCon As New SqlConnection
        MainCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        MainCon.Open()
        Dim MainCmd As SqlCommand = MainCon.CreateCommand
        MainCmd.CommandText = "SELECT * FROM FORMAT"
        Dim MainSDR As SqlDataReader
        MainSDR = MainCmd.ExecuteReader
        MainSDR.Read()
        Dim wash As String = MainSDR("Currency").ToString
        MainSDR.Close()
        MainCon.Close()
        lblPPrice.Text = "P.Rate(" & wash & ") :"
        lblSPrice.Text = "S.Rate(" & wash & ") :"
        dgUnit.Columns(4).HeaderText = "P.Rate(" & wash & ")"
        dgUnit.Columns(5).HeaderText = "S.Rate(" & wash & ")"
        dgUnit.Columns(6).HeaderText = "MRP(" & wash & ")"
        dgUnit.Columns(7).HeaderText = "WS. Price(" & wash & ")"
    End Sub
    ''' <summary>
    ''' Filters txtSPrice, whatever the handler's name. It accepts digits (codes 48 to 57),
    ''' backspace (8) and one decimal point (46); Enter moves focus on to txtMRP.
    ''' </summary>
    Private Sub txtvat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSPrice.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtMRP.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' The check reads the whole text, including any selected part, so typing "." over
                ' a selected "1.5" is still refused.
                If txtSPrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same filter as above; Enter moves focus to txtSPrice.
    ''' </summary>
    Private Sub txtPPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPPrice.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtSPrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtPPrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 0 holds the Edit button and column 1 the Delete button. Clicks on other cells change
    ''' nothing, and any exception raised here is caught and ignored.
    ''' </summary>
    Private Sub dgitem_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUnit.CellContentClick
        Dim exx3 As Exception
        Try
            With dgUnit
                ' j only changes on a button click, so it still names the row picked for editing
                ' when the user later presses Save Edit.
                If .CurrentCell.ColumnIndex <= 1 Then j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .Rows(j)
                        cmbUnit.Text = .Cells(2).Value.ToString
                        ' Locking the unit keeps it matching the row updater will rewrite, since
                        ' the unit is part of the key.
                        cmbUnit.Enabled = False
                        txtValue.Text = .Cells(3).Value.ToString
                        txtPPrice.Text = .Cells(4).Value.ToString
                        txtSPrice.Text = .Cells(5).Value.ToString
                        txtMRP.Text = .Cells(6).Value.ToString
                        txtWSPrice.Text = .Cells(7).Value.ToString
                        txtValue.Focus()
                    End With
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The database row goes first, while CurrentRow still points at the
                        ' clicked row. The grid row goes next, and ReArrange also cancels any edit
                        ' still in progress.
                        delete()
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                End If
            End With
        Catch exx3

        End Try
    End Sub
    ''' <summary>
    ''' Enter moves on to txtValue only when a unit is typed. Square brackets are refused, and an
    ''' apostrophe is replaced by a backtick as it is typed.
    ''' </summary>
    Private Sub cmbUnit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbUnit.KeyPress
        ' When Ctrl+Enter has just submitted the form, this swallows the Enter character and
        ' clears the flag.
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(Keys.Enter) Then
                If cmbUnit.Text.Trim <> "" Then
                    txtValue.Focus()
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"c
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter is always swallowed here but moves focus to txtPPrice only when a value is present;
    ''' the character rules match the price boxes.
    ''' </summary>
    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtValue.Text.Trim <> "" Then
                txtPPrice.Focus()
            End If
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtValue.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same digit and single-point filter; Enter moves focus to txtWSPrice.
    ''' </summary>
    Private Sub txtMRP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMRP.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtWSPrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtMRP.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtMRP_TextChanged(sender As Object, e As EventArgs) Handles txtMRP.TextChanged

    End Sub

    ''' <summary>
    ''' Last field of the entry chain: Enter submits the unit through cmdadd_Click, and other keys
    ''' pass the same numeric filter.
    ''' </summary>
    Private Sub txtWSPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtWSPrice.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8 Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtWSPrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtWSPrice_TextChanged(sender As Object, e As EventArgs) Handles txtWSPrice.TextChanged

    End Sub
End Class
