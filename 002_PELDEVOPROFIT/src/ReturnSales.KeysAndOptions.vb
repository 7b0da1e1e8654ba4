' Form logic for a sales-return screen that works on an item entry grid (dgItem), a bill grid
' (dgbill) and its one-row footer totals grid. Item rows are filled from the ITEMS table, or from
' UNITS when the chosen unit is not the item's base unit. Grid cells hold numbers as FormatNumber
' text, so every calculation strips commas before calling Val. The rest of the file handles key
' filtering and Enter navigation between controls, switching between VAT and GST labels by bill
' date, discount reset with recalculation of totals, and keeping the invoice-search date range in
' order.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "Calculation"
    ''' <summary>
    ''' Prices the current dgItem row for unit strUnit and returns False only when no matching unit
    ''' exists. A zero valUnit skips the lookup and returns True. ITEMS is tried first on item code,
    ''' batch and unit; a hit there is the base unit, so the unit multiplier in cell 18 is "1".
    ''' Otherwise UNITS is searched on item code and unit, and its UnitValue becomes the multiplier.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        If valUnit = 0 Then
            unitCalc = True
            Exit Function
        End If
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand
        With dgItem.CurrentRow
            If .Cells(1).Value.ToString <> "" Then
                cmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP, WSPrice FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
            End If
            Dim dtr1 As SqlDataReader = cmd.ExecuteReader()
            cmd.Dispose()
            If dtr1.Read Then
                ' Cell 8 price comes from the price-mode combo: "MRP" uses MRP, "S. Price" uses
                ' SalesPrice, and any other text falls to WSPrice. Cell 9 always receives MRP.
                If cmbPriceMode.Text.Trim = "MRP" Then
                    .Cells(8).Value = FormatNumber(dtr1("MRP"), SRD)
                ElseIf cmbPriceMode.Text.Trim = "S. Price" Then
                    .Cells(8).Value = FormatNumber(dtr1("SalesPrice"), SRD)
                Else
                    .Cells(8).Value = FormatNumber(dtr1("WSPrice"), SRD)
                End If
                .Cells(9).Value = FormatNumber(dtr1("MRP"), SRD)
                .Cells(18).Value = "1"
                ' Cell 19 is the purchase cost for the row: PurchasePrice times the cell 6
                ' quantity. When optInputVat is 0, cell 13 is also folded into the price before
                ' multiplying.
                If optInputVat = 0 Then
                    .Cells(19).Value = FormatNumber(((((dtr1("PurchasePrice") * 100) + Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100)) * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                Else
                    .Cells(19).Value = FormatNumber(dtr1("PurchasePrice") * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                End If
                unitCalc = True
            Else
                ' The first reader must be closed and the parameters cleared before the same
                ' command runs the UNITS query, because the UNITS query reuses the names @ItemCode
                ' and @Unit.
                dtr1.Close()
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP, WSPrice FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                dtr1 = cmd.ExecuteReader()
                cmd.Dispose()
                If dtr1.Read Then
                    If cmbPriceMode.Text.Trim = "MRP" Then
                        .Cells(8).Value = FormatNumber(dtr1("MRP"), SRD)
                    ElseIf cmbPriceMode.Text.Trim = "S. Price" Then
                        .Cells(8).Value = FormatNumber(dtr1("SalesPrice"), SRD)
                    Else
                        .Cells(8).Value = FormatNumber(dtr1("WSPrice"), SRD)
                    End If
                    .Cells(9).Value = FormatNumber(dtr1("MRP"), SRD)
                    .Cells(18).Value = dtr1("UnitValue")
                    If optInputVat = 0 Then
                        .Cells(19).Value = FormatNumber(((((dtr1("PurchasePrice") * 100) + Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100)) * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    Else
                        .Cells(19).Value = FormatNumber(dtr1("PurchasePrice") * Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    End If
                    unitCalc = True
                Else
                    ' Neither table knows this item and unit pair, so the caller gets False after
                    ' the alert.
                    MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                    unitCalc = False
                End If
            End If
            dtr1.Close()
        End With
        cn.Close()
    End Function

#End Region

#Region "Designer Procedure"

    ''' <summary>
    ''' Column 7 is left without these handlers. The editing TextBox is reused between cells, so
    ''' removing the handlers before adding them keeps each key handled once instead of once per
    ''' edit.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If dgItem.CurrentCell.ColumnIndex = 7 Then Exit Sub
        RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
        RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
        AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' The row index is recorded before dgItemKeyPress runs, because that routine needs to know
        ' which row the Enter came from.
        If e.KeyCode = Keys.Enter Then jItemRow = dgItem.CurrentCell.RowIndex : dgItemKeyPress()
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Column 5 takes free text. Square brackets are refused, and a straight apostrophe is
        ' turned into a backtick instead of being stored.
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
            ElseIf e.KeyChar = Chr(39) Then : e.KeyChar = "`"c
            End If
            Exit Sub
        End If
        ' Every other edited column is numeric: digits, backspace and a decimal point only.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then e.Handled = True : Beep() : Exit Sub
        End If
        If e.KeyChar = "." Then
            ' A second point is refused, unless the whole text is selected and about to be
            ' replaced by the typed point.
            If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                If CType(sender, TextBox).Text.Trim.Contains(".") = True Then e.Handled = True : Beep()
            End If
        End If
    End Sub

    Private Sub dgItem_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then jItemRow = dgItem.CurrentCell.RowIndex
    End Sub

    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Enter in the grid itself runs the same row handling as Enter inside an edited cell, and
        ' is consumed so the grid does not move to the next row.
        If e.KeyChar = ChrW(Keys.Enter) Then dgItemKeyPress() : e.Handled = True
    End Sub

    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        ' Shows group, combined stock (Stock plus OStock) and unit for the selected item and
        ' batch. Rows with no item code are skipped.
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim cn As New SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            cn.Open()
            Dim cmd As SqlCommand = cn.CreateCommand
            Dim ItmCde As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Dim batch As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@ItemCode", ItmCde)
            cmd.Parameters.AddWithValue("@Batch", batch)
            Dim dtrItm As SqlDataReader = cmd.ExecuteReader()
            cmd.Dispose()
            lblStock.Text = ""
            If dtrItm.Read = True Then
                ' The purchase price is appended only when TransPerm is below 4.
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & dtrItm("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dtrItm("Stock")) + Val(dtrItm("OStock")), QtyDecimal) & " " & dtrItm("Unit").ToString & " | P.Price : " & FormatNumber(dtrItm("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & dtrItm("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dtrItm("Stock")) + Val(dtrItm("OStock")), QtyDecimal) & " " & dtrItm("Unit").ToString
                End If
            End If
            dtrItm.Close()
            cn.Close()
        End If
    End Sub

#End Region

#Region "New Bill Purchase Rate"

    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' For Exclusive VAT the item amount column is read-only unless BoolQtyOnRate is set. Rows
        ' already entered were priced under the old method, so the item grid is cleared, and any
        ' percentage discount is worked out again.
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then ColItemAmount.ReadOnly = True Else ColItemAmount.ReadOnly = False
        Me.dgItem.Rows.Clear()
        Me.cmbSearch.Focus()
        If Me.txtDiscAllPercent.Text.Trim <> "" Then Call DiscPercentCalc()
    End Sub

#End Region

#Region "Bill Mode"

    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' Only the Fast2 and Normal2 modes put the description box into the tab order.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub

#End Region

#Region "Event Procedure"

    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
        ElseIf e.KeyChar = Chr(39) Then : e.KeyChar = "`"c
        End If
    End Sub

#End Region

#Region "Item View List"

    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        Me.dgItem.Rows.Clear()
        Me.cmbSearch.Focus()
    End Sub

#End Region

#Region "Discount Reset to Zero"

    Private Sub cmdDiscountReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountReset.Click
        ' Nothing happens when the footer discount total (cell 11) is already zero.
        If Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) = 0 Then Exit Sub
        Dim GrdQtyTot As Double = 0, GrdValTot As Double = 0, TtlVat As Double = 0, GrdAtlAmt As Double = 0
        For i = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                With dgbill.Rows(i)
                    ' The discount in cell 11 is added back into the taxable amount in cell 12
                    ' before cell 11 is zeroed. Both tax amounts and the row total are then
                    ' rebuilt from the restored base. For example, base 90 with discount 10, rates
                    ' 5 and 1, becomes base 100, taxes 5 and 1, and total 106.
                    .Cells(12).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                    .Cells(11).Value = FormatNumber(0, SRD)
                    .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(17).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                    ' Running sums for the footer: base, first tax, second tax and row total. Rows
                    ' with an empty cell 0 are left out.
                    GrdQtyTot += Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    TtlVat += Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                    GrdAtlAmt += Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                    GrdValTot += Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        Me.txtDiscAllPercent.Text = ""
        Me.txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(11).Value = FormatNumber(0, SRD)
            .Cells(12).Value = FormatNumber(GrdQtyTot, SRD)
            .Cells(14).Value = FormatNumber(TtlVat, SRD)
            .Cells(16).Value = FormatNumber(GrdAtlAmt, SRD)
            .Cells(17).Value = FormatNumber(GrdValTot, SRD)
        End With
        Me.lblTotal.Text = GrdValTot
        ' Round-off is the grand total rounded to a whole number, with halves away from zero,
        ' minus the grand total itself. 105.60 gives 0.40 and 105.40 gives -0.40.
        If chkRoundOff.Checked = True Then
            ' BoolDontAmountPaid is raised around the round-off change when the grand total
            ' matches neither paid box. It is lowered again straight after the change.
            If Val(Me.lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(Me.txtAmountPaid.Text.Trim.Replace(",", "")) And Val(Me.lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(Me.txtBankPaid.Text.Trim.Replace(",", "")) Then
                BoolDontAmountPaid = True
            End If
            Me.txtRoundOff.Text = ""
            Me.txtRoundOff.Text = FormatNumber(Math.Round(Val(Me.lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(Me.lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            BoolDontAmountPaid = False
        End If
    End Sub

#End Region

#Region "Bill Mani Search"

    Private Sub txtBillNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillNumber.KeyPress
        ' Enter moves on to the address box. The same bracket and apostrophe filtering as other
        ' text fields applies.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtadd.Focus()
            e.Handled = True
            Exit Sub
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
        ElseIf e.KeyChar = Chr(39) Then : e.KeyChar = "`"c
        End If
    End Sub

#End Region

#Region "Date"

    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Bills dated before the cutoff literal use VAT wording, and all later dates use GST.
        If dtDate.Value < #07/01/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub

    ''' <summary>
    ''' Records the tax mode in strGstVat, and relabels the tax-ID caption and the tax percent and
    ''' amount headers of both grids. The amount headers carry the currency text in cur.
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

    Private Sub cmdBillSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBillSearch.Click
        ' Disabling the main panel keeps the invoice search box the only active part of the form
        ' until it is closed.
        Me.panMain.Enabled = False
        Me.grpInvoice.Visible = True
        ' The box is added after the main panel, so it lies behind it until brought to the front.
        Me.grpInvoice.BringToFront()
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Enter walks the search fields in order: from-date, to-date, then party.
        If e.KeyChar = ChrW(Keys.Enter) Then dtTo.Focus() : e.Handled = True
    End Sub

    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' fromDate and toDate are kept in order whichever picker was changed. A to-date earlier
        ' than the from-date simply swaps them, so later range queries never see an inverted
        ' range.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtParty.Focus() : e.Handled = True
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        ' Same ordering rule as the from-date handler, so editing either picker leaves fromDate no
        ' later than toDate.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

#End Region

End Class
