' Moves an item line from the dgItem entry grid into the purchase bill and keeps the running
' totals in step. A click on column 0 reads the row's cells and passes them to NewItemStockAdder.
' It may log a stock addition in dgAdd, then writes the line into dgbill as a new or an inserted
' row and adds its amounts to the footer row and lblTotal. A click on column 20 switches the row
' between free and priced before it is committed, and edits to the unit in column 7 are checked
' when the cell is validated. The handlers share form-level state such as rwCnt, jItemRow, PRD,
' QtyDecimal and OutVatMethod.
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only columns 0 and 20 do anything; any other click just records the row in jItemRow. Numeric
    ''' cells are read as text with commas removed before Val, because FormatNumber writes thousands
    ''' separators and Val stops at the first comma: "1,250.00" would read as 1, while "1250.00"
    ''' reads as 1250.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Try
            With dgItem
                Dim rtnVal1 As Integer
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .CurrentRow
                        Dim ItemGR As String = "Priced"
                        ' Cell 20 holds the 0/1 free flag written by the column 20 toggle below.
                        ' The label chosen here goes into the bill row's second-to-last column.
                        If .Cells(20).Value = 1 Then
                            ItemGR = "Free"
                        End If
                        ' This rate is what the bill row shows and what the footer amount uses.
                        ' Under the Inclusive VAT method it is replaced by RateInclusive(), while
                        ' NewItemStockAdder still gets cell 8 as typed.
                        Dim ItemRate = Val(.Cells(8).Value.ToString.Replace(",", ""))
                        If cmbVATMethod.Text = "Inclusive" Then
                            ItemRate = RateInclusive()
                        End If
                        ' The result steers everything after this call. 2 abandons the click with
                        ' nothing added to the bill. 1 and 3 log a line in dgAdd. Any other value
                        ' clears cells 1 and 3. Cell 20 is passed as CBool(Val(...)), so a flag of
                        ' 1 arrives as True.
                        rtnVal1 = NewItemStockAdder(.Cells(1).Value.ToString.Trim,
                                                    .Cells(2).Value.ToString.Trim,
                                                    .Cells(3).Value.ToString.Trim,
                                                    cmbItemGroup.Text.Trim,
                                                    .Cells(4).Value.ToString.Trim,
                                                    .Cells(5).Value.ToString.Trim,
                                                    .Cells(7).Value.ToString.Trim, Val(.Cells(14).Value.ToString.Trim.Replace(",", "")),
                                                    Val(.Cells(16).Value.ToString.Trim.Replace(",", "")),
                                                    Val(.Cells(8).Value.ToString.Trim.Replace(",", "")),
                                                    Val(.Cells(9).Value.ToString.Trim.Replace(",", "")),
                                                    Val(.Cells(10).Value.ToString.Trim.Replace(",", "")),
                                                    False, Val(.Cells(19).Value.ToString.Trim.Replace(",", "")),
                                                    CBool(Val(.Cells(20).Value)))

                        If rtnVal1 = 2 Then : Exit Sub : End If

                        If rtnVal1 = 1 OrElse rtnVal1 = 3 Then  ' Add Stock Cases
                            ' The logged amount is cell 19 times cell 6, e.g. 12 and 3 give 36.
                            ' Cell 19 still holds its value here because the reset to 1 comes
                            ' later.
                            dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, (Val(.Cells(19).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", ""))))
                        Else
                            ' This path does not stop here: the bill row and the totals below are
                            ' still built from the row.
                            .Cells(1).Value = ""
                            .Cells(3).Value = ""
                        End If
                        ' Line total: cell 6 times cell 9. When OutVatMethod is 0, the percentages
                        ' in cells 14 and 16 are each taken from the base amount and added, not
                        ' compounded: 2 × 50 = 100, and 5% and 2% give 100 + 5 + 2 = 107.
                        Dim GrandTot = Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(9).Value.ToString.Replace(",", ""))
                        If OutVatMethod = 0 Then
                            GrandTot = GrandTot + (GrandTot * (Val(.Cells(14).Value.ToString.Replace(",", "")) / 100)) + (GrandTot * (Val(.Cells(16).Value.ToString.Replace(",", "")) / 100))
                        End If

                        ' Cell 0 reads "Add" for a new line, which is appended with serial rwCnt +
                        ' 1. Otherwise it holds an existing serial and the row is inserted at
                        ' index serial − 1 (serial 4 goes to index 3), keeping that serial.
                        If .Cells(0).Value.ToString = "Add" Then
                            dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString,
                                            .Cells(2).Value.ToString,
                                            .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim,
                                            .Cells(4).Value.ToString,
                                            .Cells(5).Value.ToString,
                                            FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                                            .Cells(7).Value.ToString,
                                            FormatNumber(ItemRate, PRD),
                                            FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD),
                                            FormatNumber(Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD),
                                            Val(.Cells(19).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")),
                                            FormatNumber(GrandTot, 2),
                                            ItemGR, cmbItemGroup.Text.Trim)
                            ' rwCnt advances only on appends, so the next new line gets the
                            ' following serial.
                            rwCnt = rwCnt + 1
                        Else

                            ' Same columns as the append branch; only the position and the serial
                            ' differ, and rwCnt stays unchanged.
                            dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString,
                                            .Cells(1).Value.ToString,
                                                .Cells(2).Value.ToString,
                                                .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim,
                                                .Cells(4).Value.ToString,
                                                .Cells(5).Value.ToString,
                                                               FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                                                               .Cells(7).Value.ToString,
                                                            FormatNumber(ItemRate, PRD),
                                                               FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               FormatNumber(Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD),
                                                               Val(.Cells(19).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")),
                                                               FormatNumber(GrandTot, 2),
                                                               ItemGR, cmbItemGroup.Text.Trim)

                        End If
                        ' Cell 19 is reset to 1 only after the bill row is built, so the bill row
                        ' and dgAdd both get cell 19 times cell 6.
                        If rtnVal1 = 1 Then
                            .Cells(19).Value = 1
                        End If

                        ' The footer's single row is a running total: each cell is read back
                        ' without separators and this line's value is added. Cell 6 sums
                        ' quantities at QtyDecimal places. Cell 8 adds quantity × ItemRate, so an
                        ' Inclusive rate reaches the footer too.
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * ItemRate), PRD)

                        ' Cells 12, 13, 15, 17 and 18 are added straight from the item row's
                        ' matching cells at PRD places.
                        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
                        footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
                        footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                        ' Footer cell 20 gathers GrandTot, so it includes the added percentages
                        ' whenever OutVatMethod is 0.
                        footer.Rows(0).Cells(20).Value = FormatNumber(Val(footer.Rows(0).Cells(20).Value.ToString.Trim.Replace(",", "")) + GrandTot, PRD)

                        ' lblTotal accumulates cell 18 of each committed line, not GrandTot.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                    End With

                    ' In these four modes the entry grid is emptied for the next item, the code
                    ' column goes back to read-only and the description returns to ItemDesc.
                    ' Normal and Fast then focus cmbSearch, and Normal2 and Fast2 focus txtDesc.
                    ' Any other mode leaves the grid as it is.
                    If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                        dgItem.Rows.Clear()
                        colItemItemCode.ReadOnly = True
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        cmbSearch.Focus()
                    ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                        dgItem.Rows.Clear()
                        colItemItemCode.ReadOnly = True
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        txtDesc.Focus()
                    End If
                    ' This runs after NewItemStockAdder and the bill row have read the group.
                    ' Unless chkItemGroup is ticked, the group is cleared so the next item starts
                    ' without one.
                    If Not chkItemGroup.Checked Then
                        cmbItemGroup.Text = ""
                    End If
                ' Column 20 toggles the free flag in place. The cell compares as a number, so it
                ' must hold 0 or 1.
                ElseIf .CurrentCell.ColumnIndex = 20 Then
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        ' Stored as text; Val reads "0.00" as 0 when the line is committed.
                        .CurrentRow.Cells(8).Value = "0.00"
                        .CurrentRow.Cells(12).Value = "0.00"
                    Else

                        .CurrentCell.Value = 0

                        ' Leaving free mode takes the price back from cell 22 and formats it to
                        ' PRD places.
                        Dim rprice As Double = ((Val(.CurrentRow.Cells(22).Value.ToString.Trim.Replace(",", ""))))
                        .CurrentRow.Cells(8).Value = FormatNumber(rprice, PRD)

                    End If
                End If
            End With

        Catch ex As Exception
            ' Any exception on a row is shown and ends the handler, so the later steps are skipped.
            ' Stock and dgAdd changes made before the failing line stay in place. A header click
            ' (row -1, no current cell on an empty grid) ends it silently.
            If e.RowIndex >= 0 Then MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Runs before an edited cell is committed, and checks only column 7. A row whose cell 1 is
    ''' coloured LightGreen accepts any unit and stores the typed text in cmbNewUnit. Other rows
    ''' must pass unitCalc.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If dgItem.CurrentRow.Cells(1).Style.BackColor = Color.LightGreen Then
                cmbNewUnit = e.FormattedValue
            Else

                ' unitCalc gets the typed unit and the numeric value of cell 19. A False result
                ' cancels the edit, so the new value is not accepted and the cell stays in edit.
                If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(19).Value.ToString.Replace(",", ""))) = False Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

End Class
