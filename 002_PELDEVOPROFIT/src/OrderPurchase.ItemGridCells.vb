' Handles the item-entry grid dgItem on the purchase form. Clicking column 0 copies the current
' item row into the bill grid dgbill, adds its figures to the single footer row and lblTotal, and
' then resets the entry controls according to cmbBillMode. Clicking column 20 switches the row
' between free and priced. Edits to columns 6, 7, 8, 11, 12, 14, 16 and 18 are recalculated in
' dgItem_CellValueChanged, which the boolItemEdit flag keeps from re-running on its own writes.
' Numeric cells hold FormatNumber strings, so each read strips commas before Val, and dgbill and
' footer use the same column indexes as dgItem for cells 1 to 18.
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    Private Sub dgItem_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Try
            With dgItem
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    Dim rowCCC As DataGridViewRow = .CurrentRow
                    Dim stockType = "Priced"
                    ' Column 20 holds 1 for a free line. That value is set by the column 20 toggle
                    ' further down.
                    If rowCCC.Cells(20).Value = 1 Then stockType = "Free"

                    ' Commas must be removed because Val stops at the first one: Val("1,234.50")
                    ' gives 1, but after stripping it gives 1234.5.
                    Dim ItemSellingRate = Val(rowCCC.Cells(8).Value.ToString.Replace(",", ""))

                    If cmbVATMethod.Text = "Inclusive" Then

                        ItemSellingRate = RateInclusive()
                    End If
                    ' "Add" appends a new bill line. Any other value in cell 0 is taken as a
                    ' 1-based position: "3" inserts at index 2 and keeps 3 as the line's serial.
                    If rowCCC.Cells(0).Value.ToString = "Add" Then
                        ' The next-to-last value is column 19 multiplied by the quantity in column
                        ' 6. The last value is the Priced/Free label.
                        dgbill.Rows.Add(rwCnt + 1, rowCCC.Cells(1).Value.ToString, rowCCC.Cells(2).Value.ToString, rowCCC.Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, rowCCC.Cells(4).Value.ToString, rowCCC.Cells(5).Value.ToString, FormatNumber(Val(rowCCC.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), rowCCC.Cells(7).Value.ToString, FormatNumber(ItemSellingRate, PRD), FormatNumber(Val(rowCCC.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(rowCCC.Cells(19).Value.ToString.Replace(",", "")) * Val(rowCCC.Cells(6).Value.ToString.Replace(",", "")), stockType)

                        ' Only the append path advances rwCnt, so the next appended serial follows
                        ' on from the last appended one.
                        rwCnt += 1
                    Else
                        dgbill.Rows.Insert(Val(rowCCC.Cells(0).Value) - 1, rowCCC.Cells(0).Value.ToString, rowCCC.Cells(1).Value.ToString, rowCCC.Cells(2).Value.ToString, rowCCC.Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, rowCCC.Cells(4).Value.ToString, rowCCC.Cells(5).Value.ToString, FormatNumber(Val(rowCCC.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), rowCCC.Cells(7).Value.ToString, FormatNumber(ItemSellingRate, PRD), FormatNumber(Val(rowCCC.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(rowCCC.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(rowCCC.Cells(19).Value.ToString.Replace(",", "")) * Val(rowCCC.Cells(6).Value.ToString.Replace(",", "")), stockType)
                    End If

                    ' Updates running totals on footer row 0. Footer column 8 accumulates quantity
                    ' times rate, which is an amount and not a rate: quantity 2 at rate 50 adds
                    ' 100.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(6).Value.ToString.Trim.Replace(",", "")) * ItemSellingRate, PRD)

                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
                    footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(rowCCC.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                    ' lblTotal grows by the row's column 18 total, the same amount added to footer
                    ' column 18.
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(rowCCC.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                    rowCCC = Nothing
                    ' Normal and Fast clear the entry grid and return focus to the search box.
                    ' Normal2 and Fast2 do the same but focus the description box. Any other mode
                    ' leaves the item row in dgItem.
                    If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                        .Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        cmbSearch.Focus()
                    ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                        .Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        txtDesc.Focus()
                    End If

                ' Column 20 acts as a free/priced toggle. Writing to the rate cells can raise
                ' dgItem_CellValueChanged, which may then recalculate the row.
                ElseIf .CurrentCell.ColumnIndex = 20 Then
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        .CurrentRow.Cells(8).Value = "0.00"
                        .CurrentRow.Cells(12).Value = "0.00"
                    Else
                        .CurrentCell.Value = 0
                        ' Column 22 holds the rate restored when a line stops being free. The
                        ' inclusive quantity recalculation also reads it.
                        Dim ItemSellingRate = Val(.CurrentRow.Cells(22).Value.ToString.Trim.Replace(",", ""))

                        .CurrentRow.Cells(8).Value = FormatNumber(ItemSellingRate, PRD)
                    End If
                End If
            End With
        Catch ex As Exception
            ' A header click (row -1) on the empty list also lands here; it is no error.
            If e.RowIndex >= 0 Then MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' A value typed into column 7 is checked by unitCalc together with the row's column 19 value.
    ''' A False result cancels the edit and keeps the cursor in the cell.
    ''' </summary>
    Private Sub dgItem_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(19).Value.ToString.Replace(",", ""))) = False Then
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub dgItem_CellValueChanged( _
            ByVal sender As Object, ByVal e As  _
            System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged

        ' All calculations use the current row, and it is released again at the end.
        Dim rowITEM As DataGridViewRow = dgItem.CurrentRow

        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If IsNothing(dgItem.CurrentRow) = False AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            ' The handler writes several cells of the same row, and each write raises this event
            ' again. The flag makes those nested calls do nothing.
            If boolItemEdit = False Then
                boolItemEdit = True
                Try
                ' A local copy is taken so that columns 7 and 18 can be remapped to 8 without
                ' touching e.
                Dim colIndex As Integer = e.ColumnIndex
                Select Case colIndex
                    Case 6, 7, 8, 11, 12, 14, 16, 18
                        ' An emptied cell is reset to zero: the quantity uses QtyDecimal and every
                        ' other column uses "0.00".
                        If dgItem.CurrentCell.Value Is Nothing Then
                            If colIndex = 6 Then
                                dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                            Else

                                dgItem.CurrentCell.Value = "0.00"
                            End If

                        End If
                        Dim rate, vat1, rowAmountTotal, vatAmount As Double
                        ' Column 12 is the starting VAT amount. The column 11 branch replaces it
                        ' when the percentage is edited.
                        vatAmount = Val(rowITEM.Cells(12).Value.ToString.Trim.Replace(",", ""))
                        ' An edit to column 7 is recalculated the same way as a rate edit.
                        If colIndex = 7 Then
                            colIndex = 8
                        ElseIf colIndex = 11 Then

                            ' Columns 11 and 12 exclude each other. Setting a percentage clears
                            ' the fixed amount, and column 12 below does the reverse. While the
                            ' flag is set, these writes cause no recursion.
                            rowITEM.Cells(12).Value = "0.00"

                            If cmbVATMethod.Text.Trim <> "Inclusive" Then
                                ' In exclusive mode the percentage is applied to quantity times
                                ' rate. For example, quantity 2 at rate 100 with 15 percent gives
                                ' 30.
                                vatAmount = Val(rowITEM.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(rowITEM.Cells(11).Value.ToString.Trim.Replace(",", "")) / 100
                            End If
                        ElseIf colIndex = 12 Then
                            rowITEM.Cells(11).Value = "0.00"
                        End If

                        If cmbVATMethod.Text = "Inclusive" Then
                            ' When the total in column 18 is edited, BoolQtyOnRate chooses whether
                            ' the quantity or the rate is derived from it. Deriving the rate
                            ' continues as a rate edit.
                            If colIndex = 18 And BoolQtyOnRate = True Then
                                rowITEM.Cells(6).Value = FormatNumber(Val(rowITEM.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                            ElseIf colIndex = 18 And BoolQtyOnRate = False Then
                                rowITEM.Cells(8).Value = FormatNumber(Val(rowITEM.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(rowITEM.Cells(6).Value.ToString.Trim.Replace(",", "")), PRD)
                                colIndex = 8
                            End If

                            If colIndex = 6 Then
                                ' The gross amount depends on the edited column. A quantity edit
                                ' uses the rate in column 22, a rate or VAT-amount edit uses
                                ' column 8, and the other columns use the existing total.
                                rate = Val(rowITEM.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rowITEM.Cells(22).Value.ToString.Trim.Replace(",", ""))
                            ElseIf colIndex = 8 Or colIndex = 12 Then
                                rate = Val(rowITEM.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", ""))
                            Else
                                rate = Val(rowITEM.Cells(18).Value.ToString.Trim.Replace(",", ""))
                            End If

                            ' Removes the SD and SV percentages from the gross amount. For
                            ' example, gross 230 with columns 14 and 16 at 10 and 5 gives 230 ×
                            ' 100 / 115 = 200.
                            Dim vat As Double = rate * 100 / (100 + (Val(rowITEM.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(rowITEM.Cells(16).Value.ToString.Trim.Replace(",", ""))))

                            If colIndex = 11 Then
                                vatAmount = rate * Val(rowITEM.Cells(11).Value.ToString.Trim.Replace(",", "")) / 100
                            End If
                            rate = rate - vatAmount

                            ' Scales the VAT amount by the same factor, vat / gross. A zero gross
                            ' sets it to 0 to avoid dividing by zero. With no VAT, vat1 stays at
                            ' 200, SD becomes 20, SV becomes 10 and the total comes back to 230.
                            If (rate + vatAmount) <> 0 Then vatAmount = vatAmount * vat / (rate + vatAmount) Else vatAmount = 0

                            vat1 = vat - vatAmount


                        Else
                            If colIndex = 18 And BoolQtyOnRate = True Then
                                rowITEM.Cells(6).Value = FormatNumber(Val(rowITEM.Cells(18).Value.ToString.Trim.Replace(",", "")) / Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)

                            End If
                            ' In exclusive mode vat1 is quantity times rate minus the VAT amount.
                            ' With the numbers above, 2 × 100 − 30 = 170.
                            vat1 = Val(rowITEM.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", "")) - vatAmount

                        End If

                        Dim sdAmount As Double = vat1 * Val(rowITEM.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100
                        Dim svAmount As Double = vat1 * Val(rowITEM.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100
                        ' When chkURD is checked, the total omits SD and SV even though both
                        ' amounts are still written to their cells.
                        If chkURD.Checked = True Then
                            rowAmountTotal = vat1
                        Else
                            rowAmountTotal = vat1 + sdAmount + svAmount
                        End If
                        ' Writes every derived value back as formatted text. Column 11 always uses
                        ' two decimals, while the amounts use PRD.
                        rowITEM.Cells(8).Value = FormatNumber(Val(rowITEM.Cells(8).Value.ToString.Trim.Replace(",", "")), PRD)
                        rowITEM.Cells(11).Value = FormatNumber(Val(rowITEM.Cells(11).Value.ToString.Trim.Replace(",", "")), 2)
                        rowITEM.Cells(12).Value = FormatNumber(vatAmount, PRD)
                        rowITEM.Cells(13).Value = FormatNumber(vat1, PRD)
                        rowITEM.Cells(15).Value = FormatNumber(sdAmount, PRD)
                        rowITEM.Cells(17).Value = FormatNumber(svAmount, PRD)
                        rowITEM.Cells(18).Value = FormatNumber(rowAmountTotal, PRD)
                    ' Column 9 is mirrored into column 10 without any calculation.
                    Case 9
                        If dgItem.CurrentCell.Value Is Nothing Then dgItem.CurrentCell.Value = "0.00"
                        rowITEM.Cells(10).Value = rowITEM.Cells(9).Value
                End Select
                Finally
                    ' The flag is cleared even if a calculation throws, so later edits are still
                    ' recalculated.
                    boolItemEdit = False
                End Try
            End If
        End If
        rowITEM = Nothing
    End Sub


End Class
