' Handles keyboard input, search and repricing for an order-entry form with an item grid (dgItem)
' and a bill grid (dgbill). Typing in cmbSearch loads items through loader or loaderBarcode
' depending on the bill mode, and Enter in the item grid passes control to dgItemKeyPress after
' the current row index is stored in jItemRow. unitCalc reprices the current item row when its
' unit changes, reading SQL Server tables with a fresh connection on each call. The discount reset
' rebuilds each bill row's amounts and then the footer totals, and the bill date picks which tax
' label the form shows.
Imports System.Data.SqlClient
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True at once for a zero valUnit without touching the grid. Otherwise it fills the
    ''' current row's price cells, first from an ITEMS row with the same code, batch and unit, then
    ''' from a UNITS row with the same code and unit. It returns False only when neither table
    ''' matches.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        If valUnit = 0 Then
            Return True
        End If
        Dim cnItem As New SqlConnection
        ' A new connection is opened for every call and closed at the end of the function.
        cnItem.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"
        cnItem.Open()
        Dim cm As SqlCommand = cnItem.CreateCommand
        Dim rwItem As DataGridViewRow = dgItem.CurrentRow
        If (rwItem.Cells(1).Value.ToString <> "") Then
            cm.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP, WSPrice FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
            cm.Parameters.AddWithValue("@ItemCode", rwItem.Cells(1).Value.ToString)
            cm.Parameters.AddWithValue("@Batch", rwItem.Cells(4).Value.ToString)
            cm.Parameters.AddWithValue("@Unit", strUnit & "")
        End If

        Dim dr As SqlDataReader = cm.ExecuteReader
        cm.Dispose()

        If dr.Read Then
            ' Column 8 takes MRP, SalesPrice or WSPrice depending on the price mode text, with
            ' WSPrice for any other text. Column 9 always takes MRP.
            If cmbPriceMode.Text.Trim = "MRP" Then
                rwItem.Cells(8).Value = FormatNumber(dr("MRP"), SRD)
            ElseIf cmbPriceMode.Text.Trim = "S. Price" Then
                rwItem.Cells(8).Value = FormatNumber(dr("SalesPrice"), SRD)
            Else
                rwItem.Cells(8).Value = FormatNumber(dr("WSPrice"), SRD)
            End If
            rwItem.Cells(9).Value = FormatNumber(dr("MRP"), SRD)
            ' A match in ITEMS means the row uses the item's own unit, so the unit factor is 1.
            rwItem.Cells(18).Value = "1"
            ' With optInputVat 0, cell 19 is (PurchasePrice*100 + cell 13)/100 * cell 6. For
            ' example, price 50, cell 13 = 5 and cell 6 = 2 give 50.05 * 2 = 100.10. With any
            ' other value, cell 19 is simply price * cell 6.
            If optInputVat = 0 Then
                rwItem.Cells(19).Value = FormatNumber((((((dr("PurchasePrice") * 100) + Val(rwItem.Cells(13).Value.ToString.Replace(",", ""))) / 100) * Val(rwItem.Cells(6).Value.ToString.Replace(",", "")))), SRD)
            Else
                rwItem.Cells(19).Value = FormatNumber(dr("PurchasePrice") * Val(rwItem.Cells(6).Value.ToString.Replace(",", "")), SRD)
            End If
            unitCalc = True
        Else
            ' The first reader must be closed before the same command runs again, and the old
            ' parameters are cleared so they can be added again under the same names.
            dr.Close()
            cm.Parameters.Clear()
            cm.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP, WSPrice FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
            cm.Parameters.AddWithValue("@ItemCode", rwItem.Cells(1).Value.ToString)
            cm.Parameters.AddWithValue("@Unit", strUnit & "")
            dr = cm.ExecuteReader
            cm.Dispose()
            If dr.Read Then
                If cmbPriceMode.Text.Trim = "MRP" Then
                    rwItem.Cells(8).Value = FormatNumber(dr("MRP"), SRD)
                ElseIf cmbPriceMode.Text.Trim = "S. Price" Then
                    rwItem.Cells(8).Value = FormatNumber(dr("SalesPrice"), SRD)
                Else
                    rwItem.Cells(8).Value = FormatNumber(dr("WSPrice"), SRD)
                End If
                rwItem.Cells(9).Value = FormatNumber(dr("MRP"), SRD)
                ' A unit found in UNITS stores its own conversion value as the row's unit factor
                ' instead of 1.
                rwItem.Cells(18).Value = dr("UnitValue")
                If optInputVat = 0 Then
                    rwItem.Cells(19).Value = FormatNumber((((((dr("PurchasePrice") * 100) + Val(rwItem.Cells(13).Value.ToString.Replace(",", ""))) / 100) * Val(rwItem.Cells(6).Value.ToString.Replace(",", "")))), SRD)
                Else
                    rwItem.Cells(19).Value = FormatNumber((dr("PurchasePrice") * Val(rwItem.Cells(6).Value.ToString.Replace(",", ""))), SRD)
                End If
                unitCalc = True
            Else
                ' The row's cells are left as they were when the unit is unknown.
                MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                unitCalc = False
            End If
        End If
        dr.Close()
        cnItem.Close()
    End Function

    ''' <summary>
    ''' The grid reuses its editing control, so the handlers are removed before they are added
    ''' again. Without this, each new edit would add another subscription and fire the key handlers
    ''' repeatedly. Column 7 gets no handlers and its control is not cast to TextBox.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            RemoveHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler DirectCast(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler DirectCast(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Enter pressed inside an editing cell records the row and runs the same row processing as
    ''' Enter on the grid itself.
    ''' </summary>
    Private Sub TextBox_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            Call dgItemKeyPress()
        End If
    End Sub

    ''' <summary>
    ''' Column 5 accepts free text except square brackets, and an apostrophe is swapped for a
    ''' backtick. Every other edited column accepts only digits, backspace and a single decimal
    ''' point.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            If (Asc(e.KeyChar)) < 48 Or (Asc(e.KeyChar)) > 57 Then
                If (e.KeyChar <> vbBack) And (e.KeyChar <> ".") Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If

            ' A second point is refused unless the whole text is selected, since typing then
            ' replaces it. For example, "12.5" with a caret beeps on ".", but the same text fully
            ' selected accepts it.
            If e.KeyChar = "." Then
                If DirectCast(sender, TextBox).SelectedText.Length <> DirectCast(sender, TextBox).Text.Length Then
                    If DirectCast(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyPress, so jItemRow is already set when dgItem_KeyPress calls
    ''' dgItemKeyPress.
    ''' </summary>
    Private Sub dgItem_KeyDown(sender As Object, e As KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub dgItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgItem.KeyPress
        ' Marking the key handled stops the grid's default Enter behaviour after dgItemKeyPress
        ' has run.
        If e.KeyChar = Chr(13) Then
            Call dgItemKeyPress()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows group, combined stock and unit for the selected row's code and batch. Rows with no
    ''' code are skipped.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(sender As Object, e As EventArgs) Handles dgItem.SelectionChanged
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim strItemCode As String
            Dim strBatch As String
            Dim cnItem As New SqlConnection
            cnItem.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourPasswordHere'"

            cnItem.Open()
            Dim cm As SqlCommand = cnItem.CreateCommand

            strItemCode = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            strBatch = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cm.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cm.Parameters.AddWithValue("@ItemCode", strItemCode)
            cm.Parameters.AddWithValue("@Batch", strBatch)
            Dim dr As SqlDataReader = cm.ExecuteReader

            cm.Dispose()
            ' The label is cleared first so that an unmatched item shows nothing instead of the
            ' previous item's stock.
            lblStock.Text = ""
            If dr.Read Then
                If TransPerm < 4 Then
                    ' Stock shown is Stock + OStock rounded to QtyDecimal places. For example, 10
                    ' and 2.5 with QtyDecimal 2 show "12.50".
                    lblStock.Text = "Group : " & dr("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dr("Stock")) + Val(dr("OStock")), QtyDecimal) & " " & dr("Unit").ToString
                Else
                    lblStock.Text = "Group : " & dr("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dr("Stock")) + Val(dr("OStock")), QtyDecimal) & " " & dr("Unit").ToString
                End If
            End If
            dr.Close()
            cnItem.Close()
        End If
    End Sub

    ''' <summary>
    ''' "Search..." acts as placeholder text: it is removed on focus and put back on LostFocus when
    ''' the box is empty.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(sender As Object, e As EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub

    Private Sub cmbSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbSearch.KeyPress
        ' Enter in Fast or Fast2 mode loads by barcode. In other modes it calls loader unless
        ' TypeAndSearch is on, because cmbSearch_TextChanged has already loaded on each keystroke.
        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                    Call loaderBarcode(cmbSearch.Text.Trim)
                End If
            Else
                If TypeAndSearch Then

                Else
                    If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                        Call loader(cmbSearch.Text.Trim, False)
                    End If
                End If
            End If
            e.Handled = True
        Else
            ' Fast modes accept only ASCII letters, digits and backspace. For example, "-" (45)
            ' falls outside all three ranges and is refused.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If (Asc(e.KeyChar)) < 65 Or (Asc(e.KeyChar)) > 90 Then
                    If (Asc(e.KeyChar)) < 48 Or (Asc(e.KeyChar)) > 57 Then
                        If (Asc(e.KeyChar)) < 97 Or (Asc(e.KeyChar)) > 122 Then
                            If (e.KeyChar <> vbBack) Then
                                e.Handled = True
                                Beep()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            Else
                ' Other modes block square brackets and turn an apostrophe into a backtick, as the
                ' grid's text column does.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = "`"
                End If
            End If
        End If
    End Sub

    Private Sub cmbSearch_LostFocus(sender As Object, e As EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmbVATMethod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' The amount column is editable unless the method is Exclusive with BoolQtyOnRate off.
        ' Changing the method empties the item grid, and a stored discount percentage is applied
        ' again.
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If
        dgItem.Rows.Clear()
        cmbSearch.Focus()
        If txtDiscAllPercent.Text.Trim <> "" Then
            Call DiscPercentCalc()
        End If
    End Sub

    Private Sub cmbBillMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' Only the Fast2 and Normal2 modes put txtDesc in the tab order.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub

    Private Sub cmbArea_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub

    Private Sub chkShowZeroStock_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

    Private Sub cmdDiscountReset_Click(sender As Object, e As EventArgs) Handles cmdDiscountReset.Click
        ' Runs only when the footer's column 11 total is nonzero.
        If Val(footer.Rows.Item(0).Cells(11).Value.ToString.Trim.Replace(",", "")) <> 0 Then
            Dim grsAmount As Double = 0
            Dim grdOrdAmount As Double = 0
            Dim grdRailOrder As Double = 0
            Dim grdTadDisc As Double = 0
            For i = 0 To dgbill.RowCount - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    With dgbill.Rows(i)
                        ' Each filled row gets its column 11 value added back into column 12, and
                        ' column 11 is set to zero. Columns 14 and 16 are then column 12 times the
                        ' rates in columns 13 and 15 over 100, and column 17 is the sum of 12, 14
                        ' and 16. For example, 10 + 90 gives 100, and rates 5 and 2 give 5, 2 and
                        ' a total of 107.
                        .Cells(12).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                        .Cells(11).Value = FormatNumber(0, SRD)
                        .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                        .Cells(16).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                        .Cells(17).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)

                        grsAmount += Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                        grdRailOrder += Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                        grdTadDisc += Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                        grdOrdAmount += Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                    End With
                End If
            Next
            ' The discount inputs are cleared so the reset values are not recalculated from stale
            ' entries.
            txtDiscAllPercent.Text = ""
            txtDiscAll.Text = ""
            With footer.Rows.Item(0)
                .Cells(11).Value = FormatNumber(0, SRD)
                .Cells(12).Value = FormatNumber(grsAmount, SRD)
                .Cells(14).Value = FormatNumber(grdRailOrder, SRD)
                .Cells(16).Value = FormatNumber(grdTadDisc, SRD)
                .Cells(17).Value = FormatNumber(grdOrdAmount, SRD)
                ' lblTotal receives the unformatted total, unlike the footer cells.
                lblTotal.Text = grdOrdAmount
            End With
            If chkRoundOff.Checked Then
                txtRoundOff.Text = ""
                ' The round-off is the away-from-zero rounded grand total minus the grand total.
                ' For example, 107.40 gives -0.40 and 107.50 gives +0.50.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            End If
        End If
    End Sub

    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged
        ' Dates before the fixed cutoff use VAT labels, and dates from the cutoff on use GST
        ' labels.
        If dtDate.Value < #7/1/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub

    ''' <summary>
    ''' Stores the mode in strGstVat and relabels the tax-number caption and the tax columns of both
    ''' grids, using cur for the amount headers.
    ''' </summary>
    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV
        If GV = "VAT" Then
            lblTIN.Text = "TIN :"
        Else
            lblTIN.Text = "GSTIN :"
        End If
        colBillTax.HeaderText = GV & "(%)"
        colBillTaxAmount.HeaderText = GV & "(" & cur & ")"
        colItemTax.HeaderText = GV & "(%)"
        colItemTaxAmount.HeaderText = GV & "(" & cur & ")"
    End Sub

    Private Sub cmbSearch_TextChanged(sender As Object, e As EventArgs) Handles cmbSearch.TextChanged
        ' With TypeAndSearch on outside the Fast modes, each edit reloads the list with loader's
        ' second argument True. The placeholder and an empty box are ignored.
        If TypeAndSearch And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                Call loader(cmbSearch.Text.Trim, True)
            End If
        End If
    End Sub
End Class
