' Handles keystrokes and option changes for a return-purchase form with three grids: dgItem lists
' items to pick, dgbill holds the entered lines, and the one-row footer grid carries column
' totals. Pressing Enter in dgItem or in one of its cell editors stores the current row in
' jItemRow and runs dgItemKeyPress, while a selection change reads the item's group and combined
' stock from ITEMS into lblStock. The VAT method, bill mode and zero-stock options clear dgItem
' where needed and return focus to cmbSearch. The discount reset adds each line's discount back
' into its amount, recalculates the tax columns, totals and round-off, and the bill date picks VAT
' or GST labels through GstVat, which also stores the choice in strGstVat.
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the edited row in jItemRow before dgItemKeyPress runs, which is the same row
    ''' dgItem_KeyDown records when the grid itself has focus.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Column 5 takes free text except square brackets, and an apostrophe is typed as a
        ' backtick; every other column takes only digits, Backspace and a single decimal point.
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep() : Exit Sub
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = CChar("`")
            End If
        Else
            ' Character codes 48 to 57 are the digits '0' to '9'.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not e.KeyChar = ChrW(Keys.Back) And Not e.KeyChar = "." Then e.Handled = True : Beep() : Exit Sub
            End If
            If e.KeyChar = "." Then
                ' A second '.' is accepted when the whole text is selected, because typing
                ' replaces it: with "12.5" fully selected '.' goes through, but with the caret at
                ' the end it is blocked.
                If Not CType(sender, TextBox).SelectedText.Length = CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then e.Handled = True : Beep()
                End If
            End If
        End If
    End Sub

    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then jItemRow = dgItem.CurrentCell.RowIndex
    End Sub

    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Marks Enter as handled once dgItemKeyPress has run, so the grid does not act on the key
        ' as well.
        If e.KeyChar = ChrW(Keys.Enter) Then dgItemKeyPress() : e.Handled = True
    End Sub

    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        ' Skips the lookup when the current row has no item code in column 1.
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Using Con As New SqlClient.SqlConnection
            Con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            Con.Open()
            Dim cmd As SqlClient.SqlCommand = Con.CreateCommand
            Dim Code As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            ' The batch in column 4 is matched together with the code, because each batch of an
            ' item has its own ITEMS row.
            Dim Bat As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @Code AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@Code", Code)
            cmd.Parameters.AddWithValue("@Batch", Bat)
            Dim oRead As SqlClient.SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            lblStock.Text = ""
            ' lblStock is cleared first, so it stays blank when no row matches. The figure shown
            ' is Stock plus OStock with QtyDecimal places: Stock 10 and OStock 2.5 with QtyDecimal
            ' 2 show "12.50".
            If oRead.Read Then lblStock.Text = "Group : " & oRead("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(oRead("Stock")) + Val(oRead("OStock")), QtyDecimal) & " " & oRead("Unit").ToString
            oRead.Close() : Con.Close()
            End Using
        End If
    End Sub

    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' The amount column is locked only for Exclusive VAT when BoolQtyOnRate is False.
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If
        ' Clears the item list under the new method, then reapplies a percentage discount if one
        ' has been entered.
        dgItem.Rows.Clear() : cmbSearch.Focus()
        If Not txtDiscAllPercent.Text.Trim = "" Then DiscPercentCalc()
    End Sub

    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' The description box joins the tab order only in the Fast2 and Normal2 modes.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub
    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus() : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep() : Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub


    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear() : cmbSearch.Focus()
    End Sub

    Private Sub cmdDiscountReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiscountReset.Click
        ' Does nothing while the footer's discount total in column 10 is zero.
        If Val(footer.Rows(0).Cells(10).Value.ToString.Trim.Replace(",", "")) = 0 Then Exit Sub
        Dim mdisc As Double = 0 : Dim mVAT As Double = 0 : Dim mNet As Double = 0 : Dim TNet As Double = 0
        For I As Integer = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(I).Cells(0).Value) Then
                With dgbill.Rows(I)
                    ' For each filled line, the discount in column 10 is added back into column 11
                    ' and then zeroed. Columns 13 and 15 are column 11 times the rates in columns
                    ' 12 and 14, and column 16 is their sum. For example, amount 90, discount 10
                    ' and rate 5% give 100, 5 and 105 with a zero column 15.
                    .Cells(11).Value = FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD)
                    .Cells(10).Value = FormatNumber(0, PRD)
                    .Cells(13).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(15).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                    ' Running sums of columns 11, 13, 15 and 16 become the footer totals below.
                    mdisc += Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    mVAT += Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                    mNet += Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                    TNet += Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        txtDiscAllPercent.Text = "" : txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(10).Value = FormatNumber(0, PRD)
            .Cells(11).Value = FormatNumber(mdisc, PRD)
            .Cells(13).Value = FormatNumber(mVAT, PRD)
            .Cells(15).Value = FormatNumber(mNet, PRD)
            .Cells(16).Value = FormatNumber(TNet, PRD)
            ' lblTotal gets the unformatted sum, while the footer cells are formatted to PRD
            ' places.
            lblTotal.Text = TNet
        End With
        If chkRoundOff.Checked = True Then
            ' BoolDontAmountPaid is True only while txtRoundOff is rewritten, and only when the
            ' grand total matches neither the cash paid nor the bank paid.
            If Not Val(lblGrdTotal.Text.Trim.Replace(",", "")) = Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Not Val(lblGrdTotal.Text.Trim.Replace(",", "")) = Val(txtBankPaid.Text.Trim.Replace(",", "")) Then BoolDontAmountPaid = True
            ' Clearing the box first makes TextChanged fire even when the value is unchanged. The
            ' round-off is the grand total rounded half away from zero, minus the total: 102.50
            ' gives 0.50 and 102.40 gives -0.40.
            txtRoundOff.Text = "" : txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
            BoolDontAmountPaid = False
        End If
    End Sub

    Private Sub txtBillNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillNumber.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtadd.Focus() : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep() : Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = CChar("`")
        End If
    End Sub


    Private Sub dtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Bills dated before the fixed cutoff use VAT labels, and later bills use GST labels.
        If dtDate.Value < #7/1/2017# Then GstVat("VAT") Else GstVat("GST")
    End Sub

    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV
        If GV = "VAT" Then lblTIN.Text = "TIN :" Else lblTIN.Text = "GSTIN :"
        ' Tax headers in columns 12 and 13 of both grids read, for example, "GST(%)" and "GST("
        ' followed by the currency in cur and ")".
        dgbill.Columns(12).HeaderText = GV & "(%)" : dgbill.Columns(13).HeaderText = GV & "(" & cur & ")"
        dgItem.Columns(12).HeaderText = GV & "(%)" : dgItem.Columns(13).HeaderText = GV & "(" & cur & ")"
    End Sub

    Private Sub chkURD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkURD.CheckedChanged
        ' Flipping the box back raises this event again, and the static flag makes that nested
        ' call return at once.
        Static reverting As Boolean
        If reverting Then Exit Sub
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbNewLine & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
            reverting = True
            chkURD.Checked = Not chkURD.Checked
            reverting = False
        End If
        ' Runs after any revert, so the lock follows the box's final state: URD forces Exclusive
        ' VAT and disables the choice.
        If chkURD.Checked = True Then cmbVATMethod.Text = "Exclusive" : cmbVATMethod.Enabled = False Else cmbVATMethod.Enabled = True
    End Sub

    Private Sub btnDiscAmount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If dgItem.Rows.Count > 0 Then dgItem.Focus() Else cmbSearch.Focus()
    End Sub


    Private Sub cmbSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        ' Search-as-you-type runs only with TypeAndSearch on and outside the Fast modes, and
        ' ignores the "Search..." prompt and blank text.
        If TypeAndSearch = True And Not cmbBillMode.Text = "Fast" And Not cmbBillMode.Text = "Fast2" Then
            If Not cmbSearch.Text.Trim = "Search..." And Not cmbSearch.Text.Trim = "" Then loader(cmbSearch.Text.Trim, True)
        End If
    End Sub

End Class
