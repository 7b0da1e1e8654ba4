' Handles per-row calculation and keyboard input for the item grid of a tax invoice form. When a
' quantity, rate, discount, tax-rate or total cell changes, the CellValueChanged handler
' recomputes the discount, taxable value, two tax amounts, row total and a cost figure, and writes
' each back as formatted text. The shared flag boolItemEdit keeps those writes from re-entering
' the calculation. unitCalc and the SelectionChanged handler read prices, stock and past sale
' figures through SqlClient, while the key handlers filter typing and send Enter to
' dgItemKeyPress.
Imports System.Data.SqlClient
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        ' Mono raises this for each value while Rows.Add(values) fills a new row, left to right (.NET fills it first): skip those.
        If e.ColumnIndex + 1 < dgItem.ColumnCount AndAlso IsNothing(dgItem.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then Exit Sub
        Dim intColumn As Integer
        Dim dblTotal, dblVATAmount, dblDiscAmount, dblAmount, dblSGSTAmount, dblCGSTAmount As Double
        With dgItem.CurrentRow
            If Not IsNothing(dgItem.CurrentRow) Then
                ' The handler writes to many cells of the row itself, and each write raises
                ' CellValueChanged again; the flag makes those nested calls return at once, and
                ' the Finally block clears it even if a conversion throws.
                If Not boolItemEdit Then
                    boolItemEdit = True
                    Try
                    intColumn = e.ColumnIndex
                    Select Case intColumn
                        ' Only edits to these columns start a recalculation; the computed columns
                        ' 12, 14, 16 and 19 are written here but never trigger one.
                        Case 6, 7, 8, 10, 11, 13, 15, 17
                            ' An emptied cell is refilled so the later ToString calls have a
                            ' value: zero with QtyDecimal places for quantity, "0.00" for the
                            ' rest.
                            If dgItem.CurrentCell.Value Is Nothing Then
                                If intColumn = 6 Then
                                    dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                                Else
                                    dgItem.CurrentCell.Value = "0.00"
                                End If
                            End If
                            ' The current discount amount is the default; Replace drops thousands
                            ' separators written by FormatNumber, and Val yields 0 for text that
                            ' is not numeric.
                            dblDiscAmount = Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                            ' Column 7 is handled exactly like an edit of the rate in column 8.
                            If intColumn = 7 Then intColumn = 8
                            ' A percent discount clears the amount column; outside Inclusive mode
                            ' the amount is qty × rate × percent / 100, e.g. 2 × 50 × 10 / 100 =
                            ' 10.
                            If intColumn = 10 Then
                                .Cells(11).Value = "0.00"
                                If cmbVATMethod.Text.Trim <> "Inclusive" Then dblDiscAmount = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                            End If
                            ' An amount discount clears the percent, so only one kind of discount
                            ' is in force for the row.
                            If intColumn = 11 Then .Cells(10).Value = "0.00"
                            ' In Inclusive mode the entered prices already contain both taxes, so
                            ' the taxable value is worked backwards from a gross amount.
                            If cmbVATMethod.Text = "Inclusive" Then
                                ' Editing the total back-solves quantity (total ÷ rate) when
                                ' BoolQtyOnRate is set, otherwise rate (total ÷ quantity), which
                                ' is then treated as a rate edit.
                                If intColumn = 17 And BoolQtyOnRate Then
                                    .Cells(6).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                                ElseIf intColumn = 17 And Not BoolQtyOnRate Then
                                    .Cells(8).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                                    intColumn = 8
                                End If

                                ' Gross amount: a quantity edit multiplies by MRP (column 9) in
                                ' MRP price mode or by column 23 otherwise; rate and discount
                                ' edits use qty × rate; tax-rate and total edits take column 17
                                ' itself.
                                If intColumn = 6 Then
                                    If cmbPriceMode.Text.Trim = "MRP" Then
                                        dblAmount = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(9).Value.ToString.Trim.Replace(",", ""))
                                    Else
                                        dblAmount = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(23).Value.ToString.Trim.Replace(",", ""))
                                    End If
                                ElseIf intColumn = 8 Or intColumn = 10 Or intColumn = 11 Then
                                    dblAmount = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                                Else
                                    dblAmount = Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                                End If
                                ' Removes both taxes from the gross: with gross 118 and rates 9 +
                                ' 9, 100 × 118 / 118 = 100.
                                dblVATAmount = 100 * dblAmount / (100 + (Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))))
                                ' A percent discount is taken from the gross amount here,
                                ' replacing the net-mode value from above.
                                If intColumn = 10 Then dblDiscAmount = dblAmount * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                                dblAmount = dblAmount - dblDiscAmount
                                ' Scales the discount from gross down to the taxable base: gross
                                ' 118 with discount 11.8 gives 11.8 × 100 / 118 = 10, leaving a
                                ' taxable value of 90; zero gross sets the discount to 0 to avoid
                                ' dividing by zero.
                                If (dblAmount + dblDiscAmount) <> 0 Then dblDiscAmount = dblDiscAmount * dblVATAmount / (dblAmount + dblDiscAmount) Else dblDiscAmount = 0
                                dblVATAmount = dblVATAmount - dblDiscAmount
                            Else
                                ' Outside Inclusive mode a total edit only back-solves quantity
                                ' when BoolQtyOnRate is set; the taxable value then comes from
                                ' quantity and rate, not from the entered total.
                                If intColumn = 17 And BoolQtyOnRate Then .Cells(6).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                                ' Taxable value is qty × rate less discount, e.g. 2 × 50 − 10 =
                                ' 90.
                                dblVATAmount = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) - dblDiscAmount
                            End If
                            ' Each tax is its own percent of the taxable value: 90 at 9% gives 8.1
                            ' for each, so the total is 90 + 8.1 + 8.1 = 106.2.
                            dblSGSTAmount = dblVATAmount * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100
                            dblCGSTAmount = dblVATAmount * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100
                            dblTotal = dblVATAmount + dblSGSTAmount + dblCGSTAmount
                            ' Inputs are rewritten in display format; these writes happen while
                            ' the flag is set, so they do not recalculate.
                            .Cells(8).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), SRD)
                            .Cells(10).Value = FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2)
                            .Cells(11).Value = FormatNumber(dblDiscAmount, SRD)
                            .Cells(12).Value = FormatNumber(dblVATAmount, SRD)
                            .Cells(14).Value = FormatNumber(dblSGSTAmount, SRD)
                            .Cells(16).Value = FormatNumber(dblCGSTAmount, SRD)
                            .Cells(17).Value = FormatNumber(dblTotal, SRD)
                            ' Column 19 is column 22 times quantity, raised by the column 24
                            ' percent when optInputVat is 0, e.g. 40 × 2 × 105 / 100 = 84.
                            If optInputVat = 0 Then
                                .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * (100 + Val(.Cells(24).Value.ToString.Trim.Replace(",", ""))) / 100, SRD)
                            Else
                                .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                            End If
                    End Select
                    Finally
                        boolItemEdit = False
                    End Try
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills rate, MRP, unit factor and cost in the current row for the unit strUnit; valUnit only
    ''' decides whether to look anything up, and a zero skips the database and returns True. It
    ''' returns False only when neither ITEMS nor UNITS matches, after an alert.
    ''' </summary>
    Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        If valUnit = 0 Then
            unitCalc = True
        Else
            Dim Con As New SqlConnection
            Con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            Dim Rd As SqlDataReader
            Con.Open()
            Dim Cmd As SqlCommand
            Cmd = Con.CreateCommand
            With dgItem.CurrentRow
                If Not .Cells(1).Value.ToString = "" Then
                    ' The first lookup matches the item's own row for code, batch and unit, so a
                    ' hit sets the unit factor in column 18 to "1"; being LIKE comparisons, any %
                    ' or _ in the values act as wildcards.
                    Cmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP, WSPrice FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                    Cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    Cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    Cmd.Parameters.AddWithValue("@Unit", strUnit)
                End If
                Rd = Cmd.ExecuteReader
                Cmd.Dispose()
                If Rd.Read Then
                    ' The price mode chooses which stored price becomes the rate in column 8;
                    ' column 9 always receives the MRP.
                    If cmbPriceMode.Text.Trim = "MRP" Then
                        .Cells(8).Value = FormatNumber(Rd("MRP"), SRD)
                    ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                        .Cells(8).Value = FormatNumber(Rd("SalesPrice"), SRD)
                    Else
                        .Cells(8).Value = FormatNumber(Rd("WSPrice"), SRD)
                    End If
                    .Cells(9).Value = FormatNumber(Rd("MRP"), SRD)
                    .Cells(18).Value = "1"
                    If optInputVat = 0 Then
                        .Cells(19).Value = FormatNumber(((Rd("PurchasePrice") * 100) + Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100 * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    Else
                        .Cells(19).Value = FormatNumber(Rd("PurchasePrice") * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    End If
                    unitCalc = True
                Else
                    ' The reader must be closed before the same connection runs the second query,
                    ' and the earlier parameters are cleared so only the two new ones remain.
                    Rd.Close()
                    Cmd.Parameters.Clear()
                    ' The second lookup searches the item's alternate units by code alone; its
                    ' UnitValue becomes the unit factor in column 18.
                    Cmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP, WSPrice FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                    Cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    Cmd.Parameters.AddWithValue("@Unit", strUnit)

                    Rd = Cmd.ExecuteReader
                    Cmd.Dispose()
                    If Rd.Read Then
                        If cmbPriceMode.Text.Trim = "MRP" Then
                            .Cells(8).Value = FormatNumber(Rd("MRP"), SRD)
                        ElseIf cmbPriceMode.Text.Trim = "S. Price" Then
                            .Cells(8).Value = FormatNumber(Rd("SalesPrice"), SRD)
                        Else
                            .Cells(8).Value = FormatNumber(Rd("WSPrice"), SRD)
                        End If
                        .Cells(9).Value = FormatNumber(Rd("MRP"), SRD)
                        .Cells(18).Value = Rd("UnitValue")
                        If optInputVat = 0 Then
                            .Cells(19).Value = FormatNumber(((Rd("PurchasePrice") * 100) + Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100 * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                        Else
                            .Cells(19).Value = FormatNumber(Rd("PurchasePrice") * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                        End If
                        unitCalc = True
                    Else
                        MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                        unitCalc = False
                    End If
                End If
            End With
            ' Both lookup paths reach this point, so the last reader and the connection are closed
            ' whether or not a unit matched.
            Rd.Close()
            Con.Close()
        End If
    End Function
    ''' <summary>
    ''' Each handler is removed before it is added, so a reused editing TextBox does not collect
    ''' duplicate handlers and fire them twice per key; the editing control of column 7 gets no
    ''' handlers here.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If Not dgItem.CurrentCell.ColumnIndex = 7 Then
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, New KeyEventHandler(AddressOf TextBox_KeyDown)
            AddHandler CType(e.Control, TextBox).KeyPress, New KeyPressEventHandler(AddressOf TextBox_KeyPress)
        End If
    End Sub
    ''' <summary>
    ''' Enter inside an open editor records the row in jItemRow before dgItemKeyPress runs.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If (e.KeyCode = Keys.Enter) Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Column 5 takes free text: square brackets are refused and an apostrophe is turned into a
        ' backtick.
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Chr(96) 'Chr$(96) = "`"
            End If
        Else
            ' Every other column accepts only digits, backspace and the period.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not e.KeyChar = Chr(8) And Not e.KeyChar = "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            ' A second period is refused unless the whole text is selected, since typing then
            ' replaces the existing one.
            If e.KeyChar = "." Then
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
    ''' With no editor open, Enter only records the row here; the KeyPress handler below then calls
    ''' dgItemKeyPress.
    ''' </summary>
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dgItem.KeyPress
        If (e.KeyChar = Chr(13)) Then
            dgItemKeyPress()
            ' Marking Enter handled stops the grid from also acting on the key itself.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Builds the status line for the selected row: item group, stock as Stock + OStock, unit, and
    ''' the purchase price only when TransPerm is below 4.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        ' Rows with no item code skip both queries.
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim Con As New SqlConnection
            Con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            Dim Rd As SqlDataReader
            Con.Open()
            Dim Cmd As SqlCommand
            Cmd = Con.CreateCommand
            Dim strItemCode, strBatch As String
            strItemCode = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            strBatch = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            Cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            Cmd.Parameters.AddWithValue("@ItemCode", strItemCode)
            Cmd.Parameters.AddWithValue("@Batch", strBatch)
            Rd = Cmd.ExecuteReader
            Cmd.Dispose()
            ' Cleared first so the label does not keep the previous item's text when no ITEMS row
            ' matches.
            lblStock.Text = ""
            If Rd.Read Then
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & Rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(Rd("Stock")) + Val(Rd("OStock")), QtyDecimal) & " " & Rd("Unit").ToString & " | P.Price : " & FormatNumber(Rd("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & Rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(Rd("Stock")) + Val(Rd("OStock")), QtyDecimal) & " " & Rd("Unit").ToString
                End If
            End If
            Rd.Close()
            Cmd.Parameters.Clear()
            ' The price shown comes from the first row returned for this item, batch and customer
            ' name.
            Cmd.CommandText = "SELECT MAX(I.BillNumber), I.Qty AS Qty, I.Rate AS Rate, I.Amount AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.ItemCode LIKE @ItemCode AND I.Batch LIKE @Batch AND T.Name LIKE @Name GROUP BY I.BillNumber, I.Qty, I.Rate, I.Amount"
            Cmd.Parameters.AddWithValue("@ItemCode", strItemCode)
            Cmd.Parameters.AddWithValue("@Batch", strBatch)
            Cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            Rd = Cmd.ExecuteReader
            Cmd.Dispose()
            If Rd.Read Then
                ' In Inclusive mode the price is amount ÷ quantity, so it includes tax; otherwise
                ' the stored rate is shown as it is.
                If cmbVATMethod.Text = "Inclusive" Then
                    lblStock.Text = lblStock.Text & " | Recent Price : " & FormatNumber(Rd("Amount") / Rd("Qty"), 2)
                Else
                    lblStock.Text = lblStock.Text & " | Recent Price : " & Rd("Rate")
                End If
            End If
            Rd.Close()
            Con.Close()
        End If
    End Sub
    ''' <summary>
    ''' The amount column is read-only for Exclusive unless BoolQtyOnRate is set; rows are cleared
    ''' because their figures were worked out under the old method.
    ''' </summary>
    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        If cmbVATMethod.Text = "Exclusive" And Not BoolQtyOnRate Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub
    ''' <summary>
    ''' The description box joins the tab order only in the Fast2 and Normal2 bill modes.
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
    ''' Enter moves focus to the search box, and the same bracket and apostrophe filtering as grid
    ''' column 5 applies.
    ''' </summary>
    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96) 'Chr$(96) = "`"
        End If
    End Sub
    ''' <summary>
    ''' Changing the zero-stock option clears all rows and returns focus to the search box.
    ''' </summary>
    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

End Class
