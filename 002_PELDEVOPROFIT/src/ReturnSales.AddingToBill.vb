' Moves the item row being edited in the item grid into the bill grid, as a new line or at its old
' position, and adds its figures to the footer totals and the total label. It also adds a row to
' the dgAdd grid. The row index jItemRow, the counter rwCnt and the decimal settings SRD and
' QtyDecimal come from elsewhere in the form and must be set before the call. Afterwards the bill
' mode decides whether the item grid is cleared for the next entry or keeps focus.
Imports DGVfooter_Basic.DGVfooter
Imports System.Drawing.Printing

Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Table Clicks"
    ''' <summary>
    ''' Every numeric cell has its commas stripped before Val, because Val stops at the first comma:
    ''' "1,250" would give 1 and not 1250. The bill columns mirror the item cell indexes 0 to 19,
    ''' with column 18 holding cell 18 times the quantity and column 20 holding the mode text.
    ''' </summary>
    Private Sub dgItemKeyPress()
        Dim billMode As String
        Dim rate As Double
        With dgItem
            With .Rows(jItemRow)
                billMode = "Priced"
                ' A value of 1 in cell 20 marks the line as free. Any other value leaves it
                ' priced.
                If .Cells(20).Value = 1 Then billMode = "Free"
                rate = Val(.Cells(8).Value.ToString.Replace(",", ""))
                ' With inclusive VAT the rate from cell 8 is replaced by the result of
                ' RateInclusive. That rate feeds both the bill's rate column and the footer
                ' amount.
                If cmbVATMethod.Text = "Inclusive" Then rate = RateInclusive()
                ' The third value is cell 18 times the quantity in cell 6. For example, 3 and 2
                ' give 6.
                dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))
                If .Cells(0).Value.ToString = "Add" Then
                    ' A new line takes the serial rwCnt + 1 and goes to the end of the bill. The
                    ' item name in cell 3 gets the trimmed extra description on a second line.
                    dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim,
                                    .Cells(4).Value.ToString, .Cells(5).Value.ToString,
                                    FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString,
                                    FormatNumber(rate, SRD),
                                    FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2),
                                    FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD),
                                    FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD),
                                    Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")),
                                    FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD),
                                    billMode)
                    ' The counter is raised only for appended lines, so inserted lines leave the
                    ' next serial unchanged.
                    rwCnt += 1
                Else
                    ' Any other cell 0 value is read as an existing serial, and the row is
                    ' inserted at serial minus one. For example, serial 3 goes to index 2 and
                    ' keeps 3 as its serial text.
                    dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim,
                                            .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString,
                                            FormatNumber(rate, SRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2),
                                            FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD),
                                             FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD),
                                            FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD),
                                            Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")),
                                            FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD),
                                            billMode)
                End If
            End With
            ' Totals are added onto the current footer values, so running this twice for the same
            ' row counts it twice. Here the quantity is summed.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
            ' The amount column adds quantity times the chosen rate, not cell 8. For example,
            ' quantity 2 at a rate of 150 adds 300.
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Rows(jItemRow).Cells(6).Value.ToString.Trim.Replace(",", "")) * rate), SRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
            ' The total label follows footer column 17 by adding the same cell 17 value.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(jItemRow).Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)
            ' In Normal and Fast modes the item grid is cleared, and the description goes back to
            ' itemDesc. Focus returns to the search box for the next item.
            If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                dgItem.Rows.Clear()
                lblStock.Text = ""
                cmbSearch.Text = ""
                txtDesc.Text = itemDesc
                cmbSearch.Focus()
            ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                dgItem.Rows.Clear()
                lblStock.Text = ""
                cmbSearch.Text = ""
                txtDesc.Text = itemDesc
                txtDesc.Focus()
            Else
                ' In any other mode the item row stays, and the current cell is moved back onto
                ' row jItemRow in the same column.
                .CurrentCell = .Rows(jItemRow).Cells(.CurrentCell.ColumnIndex)
            End If
        End With
    End Sub
#End Region

End Class
