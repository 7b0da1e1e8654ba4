' Handles the item picker grid of the transfer-out form and its shipping inputs. Clicking the
' first column of dgItem stock-checks that row through StockCheck. If the check returns nonzero,
' the row is logged in dgAdd, added or reinserted into dgbill, and its quantity and two amount
' columns are added to footer row 0. Editing the unit column (7) looks up prices first in ITEMS
' and then in UNITS, writes them back to the row, and cancels the edit when neither table matches.
' Key handlers filter typed characters and turn apostrophes into backticks, and the date picker
' switches the tax column headers between VAT and GST.
Imports System.Data.SqlClient
Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a click on column 0 commits the row. That cell holds either "Add" for a new bill line
    ''' or a serial number for a line being put back. For example, "3" reinserts the line at index 2
    ''' and keeps serial 3.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Try
            With dgItem
                ' jItemRow is recorded on any click, even when no row is committed.
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .CurrentRow
                        ' Numeric cells hold FormatNumber text, so commas are stripped before Val,
                        ' which stops at the first comma: Val("1,250") gives 1, while Val("1250")
                        ' gives 1250.
                        If StockCheck(.Cells(2).Value.ToString.Trim, .Cells(1).Value.ToString.Trim, .Cells(4).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) <> 0 Then
                            ' The third value is quantity times unit value (cell 13, set by
                            ' unitCalc). For example, 5 of a unit with UnitValue 12 gives 60.
                            dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))
                            If .Cells(0).Value.ToString = "Add" Then
                                ' The description gets txtDesc appended on a new line. Quantity is
                                ' formatted to QtyDecimal places and money columns to 2. Column 13
                                ' of dgbill receives the multiplied quantity, not the unit value.
                                dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2))
                                ' rwCnt grows only for "Add" rows, so reinserted lines keep their
                                ' own serial and do not shift the count.
                                rwCnt = rwCnt + 1
                            Else
                                dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2))
                            End If

                            ' Footer totals are kept as formatted text and reparsed on every add.
                            ' For example, "1,200.00" plus 300 is 1500, which is stored back as
                            ' "1,500.00".
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)

                            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + Val(.Cells(15).Value.ToString.Replace(",", "")), 2)
                        End If

                        ' This runs whether or not StockCheck passed, so the search results are
                        ' cleared either way. Normal and Fast modes return to the search box;
                        ' Normal2 and Fast2 go to the description so it can be edited for the next
                        ' item. Any other mode leaves the grid untouched.
                        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                            dgItem.Rows.Clear()
                            lblStock.Text = ""
                            cmbSearch.Text = ""
                            txtDesc.Text = ItemDesc
                            cmbSearch.Focus()
                        ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                            dgItem.Rows.Clear()
                            lblStock.Text = ""
                            cmbSearch.Text = ""
                            txtDesc.Text = ItemDesc
                            txtDesc.Focus()
                        End If
                    End With
                End If
            End With
        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub

    ''' <summary>
    ''' Only the unit column is checked. e.FormattedValue is the typed text before it is committed.
    ''' Setting Cancel keeps the user in the cell until a known unit is entered.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(12).Value.ToString.Replace(",", ""))) = 0 Then
                e.Cancel = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False (0) only when both lookups miss and the message has been shown. A ITEMS match
    ''' with the same code, batch and unit sets cell 13 to 1. Otherwise a UNITS match supplies
    ''' UnitValue. Either match copies the purchase, sales and MRP prices into cells 8 to 10. When
    ''' valUnit (cell 12) is zero, any text is accepted without a query.
    ''' </summary>
    Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = 1
        If valUnit = 0 Then
            unitCalc = 1
        Else
            Dim cnAdmin As New SqlConnection
            With cnAdmin
                .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
                .Open()
            End With
            Try
            Dim cmdAdmin As SqlCommand
            cmdAdmin = cnAdmin.CreateCommand
            With dgItem.CurrentRow
                If Not .Cells(1).Value.ToString = "" Then
                    ' LIKE is used with parameters, so a % or _ inside a code, batch or unit acts
                    ' as a SQL wildcard.
                    cmdAdmin.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                    cmdAdmin.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmdAdmin.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    ' A Nothing unit is sent as an empty string, so no null parameter value
                    ' reaches the query.
                    cmdAdmin.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                End If
                Dim readAdmin As SqlDataReader
                readAdmin = cmdAdmin.ExecuteReader
                cmdAdmin.Dispose()
                If readAdmin.Read Then
                    .Cells(8).Value = FormatNumber(readAdmin("PurchasePrice"), 2)
                    .Cells(9).Value = FormatNumber(readAdmin("SalesPrice"), 2)
                    .Cells(10).Value = FormatNumber(readAdmin("MRP"), 2)
                    .Cells(13).Value = "1"
                    unitCalc = 1
                Else
                    ' The first reader must be closed before a second ExecuteReader can run on the
                    ' same connection.
                    readAdmin.Close()
                    cmdAdmin.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                    ' The parameters are cleared so the second query gets a fresh set without
                    ' @Batch.
                    cmdAdmin.Parameters.Clear()
                    cmdAdmin.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmdAdmin.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                    readAdmin = cmdAdmin.ExecuteReader
                    cmdAdmin.Dispose()
                    If readAdmin.Read Then
                        .Cells(8).Value = FormatNumber(readAdmin("PurchasePrice"), 2)
                        .Cells(9).Value = FormatNumber(readAdmin("SalesPrice"), 2)
                        .Cells(10).Value = FormatNumber(readAdmin("MRP"), 2)
                        .Cells(13).Value = readAdmin("UnitValue")
                        unitCalc = 1
                    Else
                        MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                        unitCalc = 0
                    End If
                End If
                readAdmin.Close()
                cnAdmin.Close()
            End With
            Finally
                ' Closing an already closed SqlConnection is harmless, so this runs even after the
                ' close inside the block. It also releases the connection when a query throws.
                cnAdmin.Close()
            End Try
        End If
    End Function

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. Handlers are removed first so they do not
    ''' pile up each time a cell enters edit mode. The unit column gets no filter, so letters can be
    ''' typed there.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' Enter inside the editing box does the same work as Enter on the grid, with jItemRow set
    ''' first.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
    ''' <summary>
    ''' Column 5 is free text: brackets are refused and an apostrophe becomes a backtick. Every
    ''' other filtered column is numeric, accepting digits, backspace and a single dot.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> ChrW(Keys.Back) And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A dot is still accepted when the whole text is selected, because typing replaces
                ' it. With "12.5" fully selected "." is allowed, but with only a caret it is
                ' refused.
                If Not CType(sender, TextBox).SelectedText.Length = CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown arrives before KeyPress, so jItemRow is already set when dgItem_KeyPress calls
    ''' dgItemKeyPress.
    ''' </summary>
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            dgItemKeyPress()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Skipped when there is no current row or the code cell is empty, as after Rows.Clear. The
    ''' label is blanked before reading, so an unknown code leaves it empty.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim cnAdmin As New SqlConnection
            With cnAdmin
                .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
                .Open()
            End With
            Dim cmdAdmin As SqlCommand
            cmdAdmin = cnAdmin.CreateCommand
            Dim stkItem, stkBatch As String
            stkItem = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            stkBatch = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmdAdmin.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmdAdmin.Parameters.AddWithValue("@ItemCode", stkItem)
            cmdAdmin.Parameters.AddWithValue("@Batch", stkBatch)
            Dim readAdmin As SqlDataReader
            readAdmin = cmdAdmin.ExecuteReader
            cmdAdmin.Dispose()
            lblStock.Text = ""
            If readAdmin.Read Then
                ' The stock shown is Stock plus OStock. The purchase price is added to the label
                ' only when TransPerm is below 4.
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & readAdmin("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(readAdmin("Stock")) + Val(readAdmin("OStock")), QtyDecimal) & " " & readAdmin("Unit").ToString & " | P.Price : " & FormatNumber(readAdmin("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & readAdmin("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(readAdmin("Stock")) + Val(readAdmin("OStock")), QtyDecimal) & " " & readAdmin("Unit").ToString
                End If
            End If
            readAdmin.Close()
            cnAdmin.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only the "2" modes make txtDesc a tab stop, matching where CellClick sends focus in those
    ''' modes.
    ''' </summary>
    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBillMode.SelectedIndexChanged
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub
    ''' <summary>
    ''' Enter moves to the search box; otherwise this uses the same bracket and apostrophe rules as
    ''' the other text fields.
    ''' </summary>
    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' Clears the current results so rows found under the old zero-stock setting are not kept.
    ''' </summary>
    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

    Private Sub dtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Dates before the cutoff in the code label tax as VAT; that date and later use GST.
        If dtDate.Value < #7/1/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub
    ''' <summary>
    ''' Stores the label in strGstVat and renames both tax column headers, for example to "GST(%)".
    ''' </summary>
    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV
        colBillTax.HeaderText = GV & "(%)"
        colItemTax.HeaderText = GV & "(%)"
    End Sub
    ''' <summary>
    ''' Enter moves on only when a ship name has been typed. This field also refuses &amp;.
    ''' </summary>
    Private Sub cmbShipName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbShipName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Not cmbShipName.Text.Trim = "" Then
                txtShipContact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' Allows digits, '+' (code 43) and backspace; Enter moves to the TIN field.
    ''' </summary>
    Private Sub txtShipContact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipContact.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtShipTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Allows only ASCII letters, digits and backspace; Enter moves to the address field.
    ''' </summary>
    Private Sub txtShipTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipTIN.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtShipAddress.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the same bracket and apostrophe rules as the other text fields, but does not
    ''' intercept Enter.
    ''' </summary>
    Private Sub txtShipAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipAddress.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
End Class
