' Filters keyboard input, reacts to option changes and takes lines back out of the bill for the
' expense entry form, keeping two grids and a footer totals row in step. dgbill holds the bill
' lines. Double-clicking one moves it back into the dgItem editor row and subtracts its values
' from footer row 0 and lblTotal. The discount reset rewrites every bill line and rebuilds the
' footer totals from the new cell values. Changing the VAT method, the URD flag or the search text
' clears or reloads dgItem, and the date picker chooses the tax name shown in the grid headers.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports DGVfooter_Basic

Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filters keys typed into a dgItem cell editor. Columns 0, 1 and 5 take free text, where
    ''' square brackets are refused and an apostrophe is swapped for a backtick. Every other column
    ''' is numeric and accepts only digits, backspace and a decimal point.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 0 Or dgItem.CurrentCell.ColumnIndex = 1 Or dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not e.KeyChar = Chr(8) And Not e.KeyChar = "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A second point is refused when the text already has one, unless the whole text
                ' is selected, because typing then replaces it. For example, "12.5" with nothing
                ' selected refuses ".", but "12.5" fully selected accepts it.
                If Not DirectCast(sender, TextBox).SelectedText.Length = DirectCast(sender, TextBox).Text.Length Then
                    If DirectCast(sender, TextBox).Text.Trim().Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub dgItem_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Remembers in jItemRow the row where Enter was pressed.
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Enter (character 13) is passed to dgItemKeyPress and then marked handled, so the grid
        ' does not also act on it.
        If e.KeyChar = Chr(13) Then
            Call dgItemKeyPress()
            e.Handled = True
        End If
    End Sub
    Private Sub dgbill_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                Dim Row1 As Integer = .CurrentCell.RowIndex
                Dim Rate As Double = 0
                With .CurrentRow
                    dgItem.Rows.Clear()
                    ' Under Inclusive, the unit rate is rebuilt as (column 12 + column 8) /
                    ' quantity in column 4. For example, with a total of 1180, column 8 at 20 and
                    ' quantity 10, the rate is 120. Otherwise the stored rate in column 6 is used.
                    If cmbVATMethod.Text = "Inclusive" Then
                        Rate = (Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(4).Value.ToString.Trim.Replace(",", ""))
                    Else
                        Rate = Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    End If
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Rate, 2), .Cells(7).Value.ToString, .Cells(8).Value.ToString, .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString)
                    ' Each footer total loses this line's share. Quantity keeps QtyDecimal places,
                    ' and column 6 is reduced by quantity × column 6 rather than by a stored
                    ' amount.
                    footer.Rows(0).Cells(4).Value = FormatNumber(Val(footer.Rows(0).Cells(4).Value.Replace(",", "")) - Val(.Cells(4).Value.ToString.Replace(",", "")), QtyDecimal)
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - (Val(.Cells(4).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", ""))), 2)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - Val(.Cells(8).Value.ToString.Replace(",", "")), 2)
                    footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) - Val(.Cells(9).Value.ToString.Replace(",", "")), 2)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), 2)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), 2)

                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), 2)
                End With
                ' The bill row is removed only after its values are copied and subtracted. If any
                ' earlier step throws, the remaining steps are skipped and the handler ends in the
                ' catch below with no message.
                .Rows.RemoveAt(Row1)
            End With

        Catch ex As Exception

        End Try

    End Sub
    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' Exclusive makes the item amount column read-only. dgItem is cleared because any pending
        ' line was priced under the previous method.
        If cmbVATMethod.Text = "Exclusive" Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        ' Enter jumps to the search box, and other keys get the same bracket and apostrophe
        ' filtering as the text columns.
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub
    Private Sub cmdDiscountReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountReset.Click
        ' Runs only when footer column 11 is non-zero.
        If Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) <> 0.0 Then
            Dim Discount As Double = 0, TaxAmount As Double = 0, Total As Double = 0
            For i As Integer = 0 To dgbill.RowCount - 1
                ' Rows whose first cell is empty are skipped.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    With dgbill.Rows(i)
                        ' Column 8 is folded into column 9 and then zeroed. Column 11 becomes
                        ' column 9 × the percent in column 10 / 100, and column 12 becomes column
                        ' 9 + column 11. For example, 8=10, 9=90 and 10=18 give 9=100, 8=0, 11=18
                        ' and 12=118.
                        .Cells(9).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
                        .Cells(8).Value = FormatNumber(0, 2)
                        .Cells(11).Value = FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100, 2)
                        .Cells(12).Value = FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2)

                        Discount = Discount + Val(.Cells(9).Value.ToString.Trim.Replace(",", ""))
                        TaxAmount = TaxAmount + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                        Total = Total + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    End With
                End If
            Next

            txtDiscAllPercent.Text = ""
            txtDiscAll.Text = ""
            '********************
            With footer.Rows(0)
                .Cells(8).Value = FormatNumber(0, 2)
                .Cells(9).Value = FormatNumber(Discount, 2)
                .Cells(11).Value = FormatNumber(TaxAmount, 2)
                .Cells(12).Value = FormatNumber(Total, 2)
            End With

            ' lblTotal receives the raw sum, without the two-decimal formatting used in the
            ' footer.
            lblTotal.Text = Total

            If chkRoundOff.Checked Then
                txtRoundOff.Text = ""
                ' The round-off is the grand total rounded to a whole number, with halves away
                ' from zero, minus the grand total itself. For example, 1234.50 gives 0.50 and
                ' 1234.40 gives -0.40.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
            End If
        End If
    End Sub
    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Dates before the literal cutoff use VAT labels, and later dates use GST labels.
        If dtDate.Value < #7/1/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub
    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV
        If GV = "VAT" Then
            lblTIN.Text = "TIN :"
        Else
            lblTIN.Text = "GSTIN :"
        End If
        ' Both grids get the tax name in their headers, followed by "(%)" for the rate column and
        ' by the currency text in cur for the amount column.
        colBillTax.HeaderText = GV & "(%)"
        colBillTaxAmount.HeaderText = GV & "(" & cur & ")"
        colItemTax.HeaderText = GV & "(%)"
        colItemTaxAmount.HeaderText = GV & "(" & cur & ")"
    End Sub

    Private Sub cmbSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        ' The "Search..." placeholder and blank text are ignored. Any other text is trimmed and
        ' passed to loader with True.
        If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
            loader(cmbSearch.Text.Trim, True)
        End If
    End Sub

    Private Sub chkURD_Click(sender As System.Object, e As EventArgs) Handles chkURD.Click
        ' The URD flag cannot change while dgbill has rows. Otherwise Checked is flipped here and
        ' the pending dgItem line is dropped.
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbNewLine & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        chkURD.Checked = Not chkURD.Checked
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

    Private Sub chkURD_CheckedChanged(sender As System.Object, e As EventArgs) Handles chkURD.CheckedChanged
        ' When bill rows exist, the checkbox is flipped back. Setting URD forces the Exclusive
        ' method and locks the method combo, while clearing it unlocks the combo without changing
        ' the method.
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbNewLine & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
            chkURD.Checked = Not chkURD.Checked
        End If
        If chkURD.Checked Then
            cmbVATMethod.Text = "Exclusive"
            cmbVATMethod.Enabled = False
        Else
            cmbVATMethod.Enabled = True
        End If
    End Sub
End Class
