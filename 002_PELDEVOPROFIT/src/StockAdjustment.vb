Imports System.Data.SqlClient

Public Class StockAdjustment
    ''' <summary>
    ''' Row index in dgPay of the record whose Delete button was clicked. dgPay_CellContentClick
    ''' removes this row only after the stock change and the stored record are undone.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' JItemRow is the dgItem row to save, taken before the grid can move its current cell. idu
    ''' carries an adjustment ID between methods: saver sets it to the new ID, the Delete click sets
    ''' it from cell 9, and deleter deletes by it.
    ''' </summary>
    Dim JItemRow As Integer, idu As Integer
    ''' <summary>
    ''' Number of decimal places for quantities. currncy reads it from FORMAT, and it is used
    ''' wherever a quantity is formatted.
    ''' </summary>
    Dim QtyDecimal As Integer
    ''' <summary>
    ''' TypeAndSearch is also read from FORMAT. When it is set, cmbSearch searches on each change of
    ''' text instead of only on Enter.
    ''' </summary>
    Dim OrgUnit As String, TypeAndSearch As Boolean
    Private Sub StockAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' currncy runs before the date is set, because a change of dtDate calls display, and display
    ''' formats quantities with QtyDecimal.
    ''' </summary>
    Private Sub StockAdjust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        currncy()
        ' The day alone, as the adjustments are saved, listed and deleted by AdjustDate='...'.
        dtDate.Value = Today
        Beginer()
        display()
    End Sub
    ''' <summary>
    ''' Fills the search drop-down with each distinct name of items marked present.
    ''' </summary>
    Private Sub Beginer()
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        cmbSearch.Items.Clear()
        cmd.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Present=1"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        While rd.Read
            cmbSearch.Items.Add(rd("Name").ToString)
        End While
        CN.Close()
    End Sub
    ''' <summary>
    ''' Undoes the stock change of the selected dgPay row before its record is deleted: an "Add"
    ''' record is taken off stock and any other record is put back. Cell 8 holds the amount in stock
    ''' units that saver applied, so the reversal matches it. Val stops at the first comma, so
    ''' grouping commas are stripped first: "1,250" would give 1, while "1250" gives 1250.
    ''' </summary>
    Private Sub StockChangerDeleter()
        Dim cmd As SqlCommand
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        If dgPay.CurrentRow.Cells(5).Value.ToString = "Add" Then
            cmd.Parameters.AddWithValue("@code", dgPay.CurrentRow.Cells(1).Value.ToString)
            cmd.Parameters.AddWithValue("@batch", dgPay.CurrentRow.Cells(4).Value.ToString)
            cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgPay.CurrentRow.Cells(8).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE @code AND Batch LIKE @batch"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Else
            cmd.Parameters.AddWithValue("@code", dgPay.CurrentRow.Cells(1).Value.ToString)
            cmd.Parameters.AddWithValue("@batch", dgPay.CurrentRow.Cells(4).Value.ToString)
            cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgPay.CurrentRow.Cells(8).Value.ToString.Replace(",", "")) & " WHERE ItemCode LIKE @code AND Batch LIKE @batch"
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        CN.Close()
    End Sub
    ''' <summary>
    ''' Lists the adjustments of the chosen day in dgPay, in the same column order used for rows
    ''' added after a save: button, code, category, spec, batch, Add/Deduct, quantity, unit, stock
    ''' amount, ID, note. dgPay is cleared first, so each call replaces the list.
    ''' </summary>
    Private Sub display()
        Dim cmd As SqlCommand, rd As SqlDataReader
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        cmd.CommandText = "SELECT * FROM STOCKADJUST WHERE AdjustDate='" & dtDate.Value & "'"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        dgPay.Rows.Clear()
        While rd.Read
            dgPay.Rows.Add("Delete", rd("ItemCode").ToString, rd("Category").ToString, rd("ItemSpec").ToString, rd("Batch").ToString, rd("AddDeduct").ToString, FormatNumber(rd("Quantity"), QtyDecimal), rd("Unit").ToString, rd("UnitValue").ToString, rd("ID"), rd("Note"))
        End While
        rd.Close()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Reads only the first row of FORMAT: the quantity decimals, the starting state of the
    ''' zero-stock box and the search mode.
    ''' </summary>
    Private Sub currncy()
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        rd = cmd.ExecuteReader
        rd.Read()
        cmd.Dispose()
        QtyDecimal = rd("QtyDecimal")
        chkShowZeroStock.Checked = rd("ShowZeroStock")
        TypeAndSearch = rd("TypeAndSearch")
        rd.Close()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Fills dgItem with items whose name plus spec contains the text or whose code matches it as a
    ''' LIKE pattern, leaving out names listed in INVDLT. Typed is True when called while the user
    ''' types, so focus stays in the search box. False moves focus to the first quantity cell.
    ''' </summary>
    Private Sub loader(ItemName As String, Typed As Boolean)
        Dim cmd As SqlCommand, rd As SqlDataReader
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        dgItem.Rows.Clear()
        Dim HideZero As String
        If chkShowZeroStock.Checked Then
            HideZero = ""
        Else
            ' Unless zero stock is shown, rows whose Stock plus OStock comes to 0 are left out.
            ' Stock 3 with OStock -3 also gives 0, so that row is hidden too.
            HideZero = " AND (Stock+OStock)<>0 "
        End If
        cmd.Parameters.AddWithValue("@name", ItemName)
        ' Items whose name and spec start with the text come first, then the rest, each group
        ' sorted by name and spec: a search for "Salt" lists "Salt Fine" before "Rock Salt".
        cmd.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @name + '%' OR ItemCode LIKE @name)" & HideZero & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @name + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        Dim ucBox As DataGridViewComboBoxCell
        Do While rd.Read
            ' A new row defaults to Add, quantity 1, the item's own unit, unit value 1 and an
            ' empty note.
            dgItem.Rows.Add("Add", rd("ItemCode").ToString, rd("Name").ToString, rd("ItemSpec").ToString, rd("Batch").ToString, "Add", FormatNumber(1, QtyDecimal), rd("Unit"), 1, "")
            ucBox = New DataGridViewComboBoxCell
            ucBox = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            ' The item's own unit is put in the list before it is set as the value, since a combo
            ' box cell takes its value from its items. UnitAdder appends the other units below it.
            ucBox.Items.Add(rd("Unit"))
            ucBox.Value = rd("Unit")
        Loop
        rd.Close()

        ' One more query per listed row fetches that item's other units.
        For i = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next
        CN.Close()

        If Typed = False And dgItem.Rows.Count > 0 Then
            dgItem.Focus()
            dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
        End If
    End Sub
    ''' <summary>
    ''' Appends to the unit combo box of dgItem row id each unit found in UNITS for the item code,
    ''' in alphabetical order.
    ''' </summary>
    Private Sub UnitAdder(iCode As String, id As Integer)
        Dim CN As New SqlConnection
        Dim ucBox As New DataGridViewComboBoxCell
        ucBox = dgItem.Rows(id).Cells(7)

        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        Dim cmd As SqlCommand = CN.CreateCommand

        cmd.Parameters.AddWithValue("@code", iCode)
        cmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @code ORDER BY Unit ASC"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        While rd.Read
            ucBox.Items.Add(rd("Unit"))
        End While
        rd.Close()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Stores one adjustment for the day and changes stock by iQty / iUnitVal. The new ID is the
    ''' day's highest ID plus one. On a day with no records it is 1, since ISNULL turns an empty MAX
    ''' into 0. The ID stays in idu so the caller can put it in the new dgPay row.
    ''' </summary>
    Private Sub saver(iCode As String, iCat As String, iSpec As String, iBatch As String, iAddDeduct As String, iQty As Double, iUnit As String, iUnitVal As Double, iNote As String)
        Dim cmd As SqlCommand, rd As SqlDataReader
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        cmd.CommandText = "SELECT ISNULL(MAX(ID),0) AS ID FROM STOCKADJUST WHERE AdjustDate='" & Date.Parse(dtDate.Value) & "'"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read Then
            idu = rd("ID") + 1
        End If
        rd.Close()
        ' The same command carries these parameters into both the insert and the stock update, so
        ' @code and @batch are set only once.
        cmd.Parameters.AddWithValue("@cat", iCat)
        cmd.Parameters.AddWithValue("@addDeduct", iAddDeduct)
        cmd.Parameters.AddWithValue("@unit", iUnit)
        cmd.Parameters.AddWithValue("@code", iCode)
        cmd.Parameters.AddWithValue("@spec", iSpec)
        cmd.Parameters.AddWithValue("@note", iNote)
        cmd.Parameters.AddWithValue("@batch", iBatch)
        ' The stored stock amount is the quantity divided by the unit value: 12 of a unit worth 6
        ' stores 2, and stock changes by 2.
        cmd.CommandText = "INSERT INTO STOCKADJUST VALUES('" & Date.Parse(dtDate.Value) & "',@cat,@addDeduct," & iQty & ",@unit," & iQty / iUnitVal & "," & idu & ",@code,@spec,@note,@batch)"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' iAddDeduct is reused as the sign in the update: "Add" gives +, anything else gives -.
        If iAddDeduct = "Add" Then
            iAddDeduct = "+"
        Else
            iAddDeduct = "-"
        End If
        cmd.CommandText = "UPDATE ITEMS SET Stock=Stock" & iAddDeduct & iQty / iUnitVal & " WHERE ItemCode LIKE @code AND Batch LIKE @batch"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Deletes the day's record whose ID is idu. The caller sets idu and reverses the stock change
    ''' first.
    ''' </summary>
    Private Sub deleter()
        Dim cmd As SqlCommand
        Dim CN As New SqlConnection
        CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        CN.Open()
        cmd = CN.CreateCommand
        cmd.CommandText = "DELETE FROM STOCKADJUST WHERE AdjustDate='" & dtDate.Value & "' AND ID=" & idu
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' "Search..." acts as a placeholder: it is cleared on focus and put back when an empty box
    ''' loses focus.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(sender As Object, e As EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub
    Private Sub cmbSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        ' With TypeAndSearch the list was already loaded as the text changed, so Enter only moves
        ' to the first quantity cell. Otherwise Enter runs the search.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If TypeAndSearch = True Then
                If dgItem.Rows.Count > 0 Then
                    dgItem.Focus()
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                End If
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    loader(cmbSearch.Text.Trim, False)
                End If
            End If
            e.Handled = True
        Else
            ' Fast and Fast2 modes accept only ASCII letters, digits and backspace.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                    If e.KeyChar <> ChrW(Keys.Back) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' Brackets would open a character set in the LIKE pattern used by loader, so they
                ' are refused. An apostrophe is turned into a backtick.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = Char.Parse("`")
                End If
            End If
        End If
    End Sub
    Private Sub cmbSearch_LostFocus(sender As Object, e As EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub
    Private Sub cmbSearch_TextChanged(sender As Object, e As EventArgs) Handles cmbSearch.TextChanged
        ' Live search stays off in Fast and Fast2 modes, even when TypeAndSearch is set.
        If TypeAndSearch = True And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                loader(cmbSearch.Text.Trim, True)
            End If
        End If
    End Sub
    Private Sub cmbDistributor_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            dtDate.Focus()
            e.Handled = True
        Else

        End If
    End Sub
    Private Sub dgPay_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPay.CellContentClick
        Try
            With Me.dgPay
                j = .CurrentCell.RowIndex
                ' Column 0 is the Delete button. Stock is reversed while the row is still current,
                ' then the record is deleted, and only then is the row removed, because
                ' StockChangerDeleter reads the current row.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        idu = Integer.Parse(.CurrentRow.Cells(9).Value.ToString)
                        StockChangerDeleter()
                        deleter()
                        .Rows.RemoveAt(j)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub
    ''' <summary>
    ''' Enter on the date moves focus to the search box.
    ''' </summary>
    Private Sub dtDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        Else

        End If
    End Sub
    ''' <summary>
    ''' Any change of date reloads the list for that day.
    ''' </summary>
    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged
        display()
    End Sub
    ''' <summary>
    ''' A click on column 0, the Add button, saves that row as an adjustment and adds it to dgPay.
    ''' </summary>
    Private Sub dgItem_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        With Me.dgItem
            JItemRow = .CurrentCell.RowIndex
            If .CurrentCell.ColumnIndex = 0 Then
                Dim row As DataGridViewRow = Me.dgItem.Rows(JItemRow)
                saver(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, FormatNumber(Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(7).Value.ToString, Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), row.Cells(9).Value.ToString.Trim)
                ' Cell 8 of the new dgPay row is worked out the same way saver stored it, as
                ' quantity divided by unit value. idu is the ID saver just assigned, so a later
                ' Delete finds this record.
                dgPay.Rows.Add("Delete", row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, FormatNumber(Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(7).Value.ToString, Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")) / Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), idu, row.Cells(9).Value.ToString.Trim)
                ' Normal and Fast modes clear the item list and return to the search box for the
                ' next item. Other modes keep the list and stay on the saved row.
                If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                    dgItem.Rows.Clear()
                    lblStock.Text = ""
                    cmbSearch.Text = ""
                    cmbSearch.Focus()
                Else
                    dgItem.CurrentCell = dgItem.Rows(JItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
                End If
            End If
        End With
    End Sub


    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        ' Column 7 is a combo box cell (see loader), and column 5 is skipped as well, since the
        ' handlers below cast the editing control to TextBox.
        If dgItem.CurrentCell.ColumnIndex <> 5 And dgItem.CurrentCell.ColumnIndex <> 7 Then
            ' The grid may hand back the same editing box: its handlers are taken off first, so one Enter saves once.
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' Enter inside a cell being edited saves the row at once.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            JItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
    ''' <summary>
    ''' Saves row JItemRow the same way the Add button does in dgItem_CellClick. It is called by the
    ''' Enter key of the grid and of its editing box.
    ''' </summary>
    Private Sub dgItemKeyPress()
        With Me.dgItem
            Dim row As DataGridViewRow = Me.dgItem.Rows(JItemRow)
            saver(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, FormatNumber(Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(7).Value.ToString, Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), row.Cells(9).Value.ToString.Trim)
            dgPay.Rows.Add("Delete", row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, FormatNumber(Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(7).Value.ToString, Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")) / Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), idu, row.Cells(9).Value.ToString.Trim)
            If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                dgItem.Rows.Clear()
                lblStock.Text = ""
                cmbSearch.Text = ""
                cmbSearch.Focus()
            Else
                dgItem.CurrentCell = dgItem.Rows(JItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Column 9, the note, takes free text under the same bracket and apostrophe rules as the
    ''' search box. Other edited columns accept only digits, backspace and one dot.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 9 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            ' A dot is refused if the text already has one, unless the whole text is selected and
            ' will be replaced. With "12.5" and the caret at the end, a dot beeps; with "12.5"
            ' fully selected, it is accepted.
            If e.KeyChar = "." Then
                If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter can move the current cell down a row before KeyPress runs, so the row is taken here.
    ''' dgItemKeyPress then saves this row rather than the next one.
    ''' </summary>
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter And Not IsNothing(dgItem.CurrentCell) Then
            JItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Enter on the emptied item grid (no current cell) saves nothing.
        If e.KeyChar = ChrW(Keys.Enter) And Not IsNothing(dgItem.CurrentCell) Then
            dgItemKeyPress()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the group, the stock of the selected item and batch with its unit, and the purchase
    ''' price only while TransPerm is below 4. Stock is Stock plus OStock, so 8 and 2 show as 10.00
    ''' with two decimals.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(sender As Object, e As EventArgs) Handles dgItem.SelectionChanged
        ' When there is no current row, as after the grid is cleared, or the row has no code in
        ' cell 1, the label is left as it is and nothing is queried.
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim CN As New SqlConnection
            CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
            CN.Open()
            Dim cmd As SqlCommand = CN.CreateCommand
            Dim iCode As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Dim iBatch As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim


            cmd.Parameters.AddWithValue("@code", iCode)
            cmd.Parameters.AddWithValue("@batch", iBatch)
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @code AND Batch LIKE @batch"
            Dim rd As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()

            lblStock.Text = ""
            If rd.Read Then
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd("Stock")) + Val(rd("OStock")), QtyDecimal) & " " & rd("Unit").ToString & " | P.Price : " & FormatNumber(rd("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd("Stock")) + Val(rd("OStock")), QtyDecimal) & " " & rd("Unit").ToString
                End If
            End If
            rd.Close()
            CN.Close()
        End If
    End Sub
End Class
