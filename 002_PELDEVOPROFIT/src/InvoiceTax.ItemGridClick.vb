' Moves item rows picked in the item grid into the invoice bill and keeps the bill's running
' totals in step. A click on column 0 of dgItem first needs a nonzero StockCheck result; the row
' is then logged in dgAdd and either appended to dgbill or inserted at the position held in its
' column 0. Its amounts are added into footer row 0 and lblTotal, and rwCnt counts appended rows.
' Afterwards the bill mode decides whether the item grid is cleared and where focus goes. A click
' on column 20 switches a row between free and priced, and edits to column 7 are checked by
' unitCalc before they are kept.
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

#Region "Variable"
#End Region

#Region "Grid Events"

    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Try
            With dgItem
                ' jItemRow keeps the clicked row index for use outside this handler.
                jItemRow = .CurrentCell.RowIndex
                Select Case .CurrentCell.ColumnIndex
                    'Add row into bill
                    Case 0
                        Dim currentRow As DataGridViewRow = .CurrentRow
                        Dim RowType As String = "Priced"
                        ' A 1 in column 20 marks the row as free; this flag becomes the last cell
                        ' of the bill row.
                        If currentRow.Cells(20).Value = 1 Then RowType = "Free"
                        ' Commas are stripped because the cells hold FormatNumber text with group
                        ' separators, so "1,250.50" gives 1250.5. Val yields 0 for empty text.
                        Dim Qty As Double = Val(currentRow.Cells(8).Value.ToString.Replace(",", ""))
                        ' Nothing is added to the bill or totals unless StockCheck returns
                        ' nonzero. It receives columns 2, 1, 4 and 7 as trimmed text and columns 6
                        ' and 18 as numbers.
                        If StockCheck(currentRow.Cells(2).Value.ToString.Trim, currentRow.Cells(1).Value.ToString.Trim, currentRow.Cells(4).Value.ToString.Trim, currentRow.Cells(7).Value.ToString.Trim, Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(currentRow.Cells(18).Value.ToString.Trim.Replace(",", ""))) <> 0 Then
                            ' With Inclusive VAT, the value written to bill column 8 and used in
                            ' the footer cell 8 sum comes from RateInclusive rather than from the
                            ' grid cell.
                            If cmbVATMethod.Text = "Inclusive" Then Qty = RateInclusive()
                            ' dgAdd records column 1, column 4 and the product of columns 18 and
                            ' 6; with 12 in column 18 and 3 in column 6 it stores 36.
                            dgAdd.Rows.Add(currentRow.Cells(1).Value.ToString, currentRow.Cells(4).Value.ToString, Val(currentRow.Cells(18).Value.ToString.Replace(",", "")) * Val(currentRow.Cells(6).Value.ToString.Replace(",", "")))
                            ' "Add" in column 0 appends a new row numbered rwCnt + 1; any other
                            ' value is read as a 1-based position in the bill.
                            If currentRow.Cells(0).Value.ToString = "Add" Then
                                dgbill.Rows.Add(rwCnt + 1, currentRow.Cells(1).Value.ToString, currentRow.Cells(2).Value.ToString, currentRow.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, currentRow.Cells(4).Value.ToString, currentRow.Cells(5).Value.ToString, FormatNumber(Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), currentRow.Cells(7).Value.ToString, FormatNumber(Qty, SRD), FormatNumber(Val(currentRow.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(10).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(currentRow.Cells(18).Value.ToString.Replace(",", "")) * Val(currentRow.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(currentRow.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), RowType)
                                rwCnt += 1
                            Else
                                ' The row goes in at index value − 1, so a cell holding "3"
                                ' becomes the third bill row. rwCnt is not advanced on this path.
                                dgbill.Rows.Insert(CInt(Val(currentRow.Cells(0).Value) - 1), currentRow.Cells(0).Value.ToString, currentRow.Cells(1).Value.ToString, currentRow.Cells(2).Value.ToString, currentRow.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, currentRow.Cells(4).Value.ToString, currentRow.Cells(5).Value.ToString, FormatNumber(Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), currentRow.Cells(7).Value.ToString, FormatNumber(Qty, SRD), FormatNumber(Val(currentRow.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(10).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(currentRow.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(currentRow.Cells(18).Value.ToString.Replace(",", "")) * Val(currentRow.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(currentRow.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), RowType)
                            End If
                            ' Footer row 0 holds running sums: each cell's formatted text is
                            ' parsed back, the new row's amount is added and the sum is
                            ' reformatted. Cell 6 adds column 6.
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                            ' Cell 8 adds column 6 times Qty; 3 × 40.00 adds 120.00.
                            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Qty, SRD)
                            ' Cell 9 adds column 6 times column 9, while cells 11 to 19 below add
                            ' their matching column directly.
                            footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(currentRow.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                            ' lblTotal adds column 17 as well, so it moves together with footer
                            ' cell 17.
                            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(currentRow.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(currentRow.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)
                        End If
                        ' This runs whether or not StockCheck passed. Normal and Fast send focus
                        ' back to the search box, Normal2 and Fast2 to the description box, and
                        ' any other mode leaves the item grid as it is.
                        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                            dgItem.Rows.Clear()
                            lblStock.Text = ""
                            cmbSearch.Text = ""
                            ' The description box is reset to ItemDesc, which is appended to
                            ' column 3 of the next bill row.
                            txtDesc.Text = ItemDesc
                            cmbSearch.Focus()
                        ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                            dgItem.Rows.Clear()
                            lblStock.Text = ""
                            cmbSearch.Text = ""
                            txtDesc.Text = ItemDesc
                            txtDesc.Focus()
                        End If
                        'Change type
                    Case 20
                        ' Column 20 toggles between 0 and 1; a 0 row becomes free.
                        If .CurrentCell.Value = 0 Then
                            .CurrentCell.Value = 1
                            ' Making a row free zeroes its rate in column 8 and the amount in
                            ' column 11.
                            .CurrentRow.Cells(8).Value = "0.00"
                            .CurrentRow.Cells(11).Value = "0.00"
                        Else
                            .CurrentCell.Value = 0
                            Dim price As Double
                            ' Returning to priced restores column 8 from column 9 in MRP price
                            ' mode, otherwise from column 23.
                            If cmbPriceMode.Text.Trim = "MRP" Then
                                price = Val(.CurrentRow.Cells(9).Value.ToString.Trim.Replace(",", ""))
                            Else
                                price = Val(.CurrentRow.Cells(23).Value.ToString.Trim.Replace(",", ""))
                            End If
                            .CurrentRow.Cells(8).Value = FormatNumber(price, SRD)
                        End If
                End Select
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        ' Only edits to column 7 are checked. unitCalc receives the typed text and the column 18
        ' value, and a False result cancels validation so the cell stays in edit mode.
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If unitCalc(CStr(e.FormattedValue), Val(dgItem.CurrentRow.Cells(18).Value.ToString.Replace(",", ""))) = False Then e.Cancel = True
        End If
    End Sub

#End Region
End Class
