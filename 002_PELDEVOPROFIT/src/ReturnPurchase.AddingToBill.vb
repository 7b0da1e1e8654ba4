' Moves the item row being edited in the dgItem grid into the bill grid dgbill, then adds its
' quantity and amounts to the single footer row and to lblTotal. The row is either appended as a
' new numbered line or inserted back at the position its first cell names. Grid values are held as
' comma-formatted text, so every read strips commas and parses with Val before doing arithmetic.
' After the transfer, the bill mode decides whether the entry grid is cleared and which control
' gets focus next.
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    Private Sub dgItemKeyPress()
        With dgItem.Rows(jItemRow)
            Dim status = "Priced"
            ' A value of 1 in cell 19 marks the line as free; the status goes into the last bill
            ' column.
            If .Cells(19).Value = 1 Then status = "Free"

            ' Commas are removed before Val, since Val stops at the first comma; "1,250.50" gives
            ' 1250.5 here instead of 1.
            Dim rate = Val(.Cells(8).Value.ToString.Replace(",", ""))
            ' With inclusive VAT, the rate shown on the bill and used for the footer cost comes
            ' from RateInclusive rather than from cell 8.
            If cmbVATMethod.Text = "Inclusive" Then
                rate = RateInclusive()
            End If

            ' The third value is cell 17 times the quantity in cell 6, for example 3 × 2 = 6. The
            ' same product is written to the bill line's second-to-last column.
            dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(17).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

            ' Cell 0 holds "Add" for a new line. Otherwise it holds a 1-based line number, so "3"
            ' inserts at index 2 and keeps 3 as the line's number.
            If .Cells(0).Value.ToString = "Add" Then
                dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(rate, PRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), Val(.Cells(17).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), status)
                ' rwCnt grows only on the append path, so the next appended line gets the
                ' following number.
                rwCnt = rwCnt + 1
            Else
                dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(rate, PRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), Val(.Cells(17).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), status)
            End If

            ' Each footer cell keeps a running sum.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal) ' qty
            ' The cost column adds quantity times rate, not the row's cell 8, so qty 2 at 12.50
            ' adds 25.00.
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * rate), PRD) 'unit cost
            footer.Rows(0).Cells(10).Value = FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD) 'dis1 amo
            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD) 'dis2 amo
            footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD) 'vat amo
            footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD) 'extra amo
            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD) 'total

            ' The label total grows by the same cell 16 amount as the footer total column.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD)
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
            Else
                ' Any other mode keeps the entry grid filled and reselects the same column in the
                ' current row.
                dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
            End If
        End With
    End Sub

End Class
