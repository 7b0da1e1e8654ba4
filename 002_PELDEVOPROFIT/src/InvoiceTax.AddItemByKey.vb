' Moves the item line being edited in the dgItem grid into the bill grid (dgbill) and adds its
' figures to the running totals in the footer grid and lblTotal. Cell text is parsed by removing
' thousands commas before Val, so "1,250" is read as 1250. An entry goes into dgbill only if
' StockCheck passes for that row. Afterwards the entry area is cleared or kept according to
' cmbBillMode.
Imports DGVfooter_Basic

Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row at jItemRow, so jItemRow must already point at the dgItem row being committed.
    ''' The same row drives the dgAdd entry, the dgbill row and the footer sums.
    ''' </summary>
    Private Sub dgItemKeyPress()
        With dgItem.Rows(jItemRow)
            ' A value of 1 in cell 20 marks the line as free of charge. The label is stored in the
            ' bill row's last column.
            Dim RateType As String = "Priced" : If .Cells(20).Value = 1 Then RateType = "Free"
            ' The rate is parsed here from cell 8 and may be replaced on the next lines. The final
            ' value is used both in the bill row and in the footer's rate-based total.
            Dim rate As Double = Val(.Cells(8).Value.ToString.Replace(",", ""))
            ' When StockCheck returns False, nothing is written anywhere and the entry grid keeps
            ' its contents. The quantity (cell 6) and cell 18 are passed as numbers after their
            ' commas are removed.
            If StockCheck(.Cells(2).Value.ToString.Trim, .Cells(1).Value.ToString.Trim, .Cells(4).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(.Cells(18).Value.ToString.Trim.Replace(",", ""))) Then
                ' This runs before the bill row and footer cell 8 are written, so with Inclusive
                ' VAT both use RateInclusive()'s value instead of cell 8.
                If cmbVATMethod.Text = "Inclusive" Then rate = RateInclusive()
                ' The third value is cell 18 times the quantity. For example, cell 18 = 2 and
                ' quantity 5 give 10.
                dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))
                ' A new line carries "Add" in cell 0. Any other text is read as the bill row
                ' number of an existing line.
                If .Cells(0).Value.ToString = "Add" Then
                    dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, _
                                   .Cells(3).Value.ToString & vbCrLf & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, _
                                   FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, _
                                   FormatNumber(rate, SRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), _
                                   FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), RateType)
                    ' rwCnt is increased only for appended lines, so it tracks the next serial
                    ' number. Inserted lines keep their own number.
                    rwCnt += 1
                Else
                    ' The row number in cell 0 is 1-based and Rows.Insert is 0-based. Number "3"
                    ' therefore goes in at index 2, with "3" kept as its serial.
                    dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, _
                                   .Cells(3).Value.ToString & vbCrLf & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, _
                                   FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, _
                                   FormatNumber(rate, SRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), _
                                   FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), RateType)
                End If

                ' Each footer cell accumulates rather than being recomputed. The stored text is
                ' parsed, the new value is added, and the result is reformatted.
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                ' The amount is quantity times the effective rate. With quantity 3 and rate 12.50,
                ' cell 8 grows by 37.50.
                footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * rate), SRD)
                footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(9).Value.ToString.Trim.Replace(",", ""))), SRD)
                footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
                footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                ' lblTotal is built up from cell 17 in the same way as footer cell 17, by parsing
                ' its current text and adding.
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)

                ' The Normal/Fast modes clear the entry and return focus to the search box, and
                ' the "2" variants focus the description box instead. Both restore txtDesc to
                ' ItemDesc.
                If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                    dgItem.Rows.Clear() : lblStock.Text = "" : cmbSearch.Text = "" : txtDesc.Text = ItemDesc : cmbSearch.Focus()
                ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                    dgItem.Rows.Clear() : lblStock.Text = "" : cmbSearch.Text = "" : txtDesc.Text = ItemDesc : txtDesc.Focus()
                Else
                    ' In any other mode, the entry row is kept and the current cell stays in the
                    ' same column of that row.
                    dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
                End If
            End If
        End With
    End Sub

End Class
