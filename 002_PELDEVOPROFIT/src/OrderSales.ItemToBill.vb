' Moves the item staged in row jItemRow of the dgItem grid onto the bill grid and adds its amounts
' into the single footer row and lblTotal. If the staged row's first cell reads "Add", the item is
' appended and the shared counter rwCnt advances; otherwise that cell is read as a 1-based line
' number and the item is inserted there. Running totals are held as formatted text, so each update
' strips commas, adds the new amount and reformats with SRD or QtyDecimal places. The bill mode
' then decides whether the staging grid is cleared and where focus goes for the next entry.
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

#Region "Variable ddecleration"
#End Region
#Region "Running Total Calculation"
#End Region
#Region "dgItemKeyPress"

    ''' <summary>
    ''' Reads every source cell with .Value.ToString, so each of cells 0 to 19 in row jItemRow must
    ''' hold a value; the free flag is compared directly.
    ''' </summary>
    Private Sub dgItemKeyPress()
        'Loading Item to bill
        Dim SalePrc As String
        With dgItem.Rows(jItemRow)
            SalePrc = "Priced"
            ' A value of 1 in cell 20 marks the item as free, and this label is written to the
            ' last bill column.
            If .Cells(20).Value = 1 Then
                SalePrc = "Free"
            End If

            ' Commas are removed before Val, so "1,250.50" becomes 1250.5; text Val cannot read as
            ' a number gives 0.
            Dim ItmSprc As Double = Val(.Cells(8).Value.ToString.Replace(",", ""))
            ' In Inclusive VAT mode the value from RateInclusive replaces the grid price, and the
            ' bill price column and footer sales total both use it.
            If cmbVATMethod.Text = "Inclusive" Then
                ItmSprc = RateInclusive()
            End If

            ' Appended lines are numbered rwCnt + 1, so with rwCnt at 3 the new line shows 4 and
            ' rwCnt then becomes 4; the description gets txtDesc on a new line.
            If .Cells(0).Value.ToString = "Add" Then
                dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim,
                                .Cells(4).Value.ToString, .Cells(5).Value.ToString,
                                FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                                .Cells(7).Value.ToString,
                                FormatNumber(ItmSprc, SRD),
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
                                FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), SalePrc)
                rwCnt += 1
            Else
                ' Val(cell 0) - 1 turns the 1-based line number into a 0-based row index, so "2"
                ' inserts at index 1 while the first column keeps "2"; rwCnt is not changed on
                ' this path.
                dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim,
                                .Cells(4).Value.ToString, .Cells(5).Value.ToString,
                                FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                                .Cells(7).Value.ToString,
                                FormatNumber(ItmSprc, SRD),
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
                                SalePrc)
            End If

            ' Each footer cell gets the matching staged amount added to its current total, so the
            ' footer stays the sum of all lines added so far.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal) 'Qty
            ' The sales price total adds quantity times unit price, for example 3 × 150 = 450,
            ' using the price chosen above rather than cell 8.
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * ItmSprc), SRD)  'Sales Price
            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD) 'VAT
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD) 'NBT
            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD) 'ESL
            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD) 'AIT
            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD) 'Total
            ' lblTotal is accumulated separately from footer cell 17 by the same line total, so
            ' both rise by equal amounts here.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD) 'Discount

            ' Normal and Fast modes clear the staging grid, reset the search text and description,
            ' and return focus to the search box.
            If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                dgItem.Rows.Clear()
                lblStock.Text = ""
                cmbSearch.Text = ""
                txtDesc.Text = ItemDesc
                cmbSearch.Focus()
            ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                ' Normal2 and Fast2 do the same reset but put focus on the description box.
                dgItem.Rows.Clear()
                lblStock.Text = ""
                cmbSearch.Text = ""
                txtDesc.Text = ItemDesc
                txtDesc.Focus()
            Else
                ' Any other mode keeps the staged row and reselects the current column in row
                ' jItemRow.
                dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
            End If

        End With
    End Sub


#End Region
End Class
