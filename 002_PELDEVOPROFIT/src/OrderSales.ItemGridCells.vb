' Handles clicks and edits on the item-entry grid of the sales order form and moves finished item
' lines into the bill grid. A click on column 0 copies the current item row into dgbill, adds its
' quantity, amounts and taxes into the single footer row and lblTotal, and then resets the entry
' controls according to the bill mode. A click on column 20 toggles a free flag that zeroes or
' restores the rate. Edits to quantity, unit, rate, tax or total cells recompute that row's tax
' split and total in CellValueChanged, which uses the shared boolItemEdit flag to ignore the
' events raised by its own writes. CellValidating refuses a unit value that unitCalc rejects.
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form


#Region "dgItem"
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick

        ' Any exception raised below is caught and discarded, so cells and footer values written
        ' before the failing step stay as they are.
        Try
            With dgItem
                ' jItemRow is set before the column check, so every click records the clicked row,
                ' not only clicks on the action or free columns.
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    Dim rw As DataGridViewRow = .CurrentRow
                    Dim freeST As String = "Priced"
                    ' A value of 1 in column 20 marks the line as free, and this text becomes the
                    ' last cell of the bill row.
                    If (rw.Cells(20).Value = 1) Then freeST = "Free"
                    ' Thousands separators are stripped before Val, which reads text that is not
                    ' numeric as 0.
                    Dim rt As Double = Val(rw.Cells(8).Value.ToString.Replace(",", ""))
                    If cmbVATMethod.Text = "Inclusive" Then
                        ' In inclusive VAT mode the rate comes from RateInclusive instead of
                        ' column 8, and this same rate feeds both the bill's rate cell and the
                        ' footer amount below.
                        rt = RateInclusive()
                    End If
                    If (rw.Cells(0).Value.ToString = "Add") Then 'add to bill datagrid
                        ' Appends a bill row with serial rwCnt + 1. The description is joined
                        ' after a line break with txtDesc, quantity uses QtyDecimal, column 10
                        ' uses 2 decimals and the other amounts use SRD. Column 18 is multiplied
                        ' by the quantity rather than copied, so 12 with a quantity of 3 gives 36.
                        dgbill.Rows.Add(rwCnt + 1, rw.Cells(1).Value.ToString, rw.Cells(2).Value.ToString, rw.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, rw.Cells(4).Value.ToString, rw.Cells(5).Value.ToString, FormatNumber(Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), rw.Cells(7).Value.ToString, FormatNumber(rt, SRD), FormatNumber(Val(rw.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(rw.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(rw.Cells(18).Value.ToString.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(rw.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), freeST)
                        ' rwCnt advances only on the add path, so a re-inserted edited line keeps
                        ' its own serial.
                        rwCnt += 1
                    Else 'edit bill datagrid
                        ' When column 0 holds a row number instead of "Add", the line is inserted
                        ' back at that position (number 3 goes to index 2) and keeps the number as
                        ' its serial.
                        dgbill.Rows.Insert(Val(rw.Cells(0).Value) - 1, rw.Cells(0).Value.ToString, rw.Cells(1).Value.ToString, rw.Cells(2).Value.ToString, rw.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, rw.Cells(4).Value.ToString, rw.Cells(5).Value.ToString, FormatNumber(Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), rw.Cells(7).Value.ToString, FormatNumber(rt, SRD), FormatNumber(Val(rw.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(rw.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(rw.Cells(18).Value.ToString.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(rw.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), freeST)
                    End If
                    'update footer 
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                    ' The footer amount grows by quantity times the chosen rate rather than by a
                    ' copied cell, so 2 at 150.00 adds 300.00.
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * rt, SRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                    ' lblTotal accumulates the same column 17 total as footer cell 17, so the two
                    ' stay equal only while both are updated together here.
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)
                    'After Adding to bill row, reset to default
                    If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                        ' Normal and Fast modes clear the entry row and return focus to the search
                        ' box. Bill modes not named here leave the entry grid untouched.
                        dgItem.Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        ' The description resets to ItemDesc rather than to empty text.
                        txtDesc.Text = ItemDesc
                        cmbSearch.Focus()
                    ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                        dgItem.Rows.Clear()
                        lblStock.Text = ""
                        cmbSearch.Text = ""
                        txtDesc.Text = ItemDesc
                        ' Normal2 and Fast2 modes reset the same controls but put focus on the
                        ' description box instead.
                        txtDesc.Focus()
                    End If
                ' Column 20 is the free toggle: 0 means priced and 1 means free.
                ElseIf .CurrentCell.ColumnIndex = 20 Then
                    Dim rt As Double
                    ' Writing cells 8 and 11 raises dgItem_CellValueChanged for this row, so its
                    ' tax and total cells are recomputed from the zero rate.
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        .CurrentRow.Cells(8).Value = "0.00"
                        .CurrentRow.Cells(11).Value = "0.00"
                    Else
                        .CurrentCell.Value = 0
                        ' Restoring the price takes column 9 in MRP mode and column 23 in any
                        ' other price mode.
                        If cmbPriceMode.Text.Trim = "MRP" Then
                            rt = Val(.CurrentRow.Cells(9).Value.ToString.Trim.Replace(",", ""))
                        Else
                            rt = Val(.CurrentRow.Cells(23).Value.ToString.Trim.Replace(",", ""))
                        End If
                        .CurrentRow.Cells(8).Value = FormatNumber(rt, SRD)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only column 7 is checked. unitCalc receives the proposed text and the column 18 number, and
    ''' a False result cancels the edit so the cell keeps focus.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(18).Value.ToString.Replace(",", ""))) = False Then
                e.Cancel = True

            End If
        End If

    End Sub
    ''' <summary>
    ''' Recomputes one row's tax and total cells after a value change in one of the listed columns.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        ' Mono raises this for each value while Rows.Add(values) fills a new row, left to right (.NET fills it first): skip those.
        If e.ColumnIndex + 1 < dgItem.ColumnCount AndAlso IsNothing(dgItem.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then Exit Sub

        ' The calculation acts on the current row, not on e.RowIndex.
        Dim rw As DataGridViewRow = dgItem.CurrentRow

        If IsNothing(dgItem.CurrentRow) = False Then

            ' The cell writes below raise this event again for the same row. The flag makes those
            ' nested calls return at once, and Finally clears it even when an exception occurs.
            If boolItemEdit = False Then
                boolItemEdit = True
                Try
                Dim colIndex As Integer = e.ColumnIndex
                Select Case colIndex
                    Case 6, 7, 8, 10, 11, 13, 15, 17
                        ' An emptied cell becomes zero, so the arithmetic below reads numbers.
                        If dgItem.CurrentCell.Value Is Nothing Then
                            If colIndex = 6 Then
                                dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                            Else
                                dgItem.CurrentCell.Value = "0.00"
                            End If
                        End If
                        Dim rt, a, gst, vat As Double
                        ' vat starts from the amount already in column 11 unless a percentage edit
                        ' replaces it below.
                        vat = Val(rw.Cells(11).Value.ToString.Trim.Replace(",", ""))
                        If colIndex = 7 Then 'unitcalculation
                            ' A unit change is then handled exactly like a rate change.
                            colIndex = 8

                        ElseIf colIndex = 10 Then 'compans :update vatamount
                            ' Columns 10 and 11 are alternatives: a percentage edit clears the
                            ' amount, and in non-inclusive mode the amount becomes quantity × rate
                            ' × percent / 100, so 2 × 50 × 5 gives 5.00.
                            rw.Cells(11).Value = "0.00"
                            If cmbVATMethod.Text.Trim <> "Inclusive" Then
                                vat = Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                            End If
                        ElseIf colIndex = 11 Then
                            rw.Cells(10).Value = "0.00"
                        End If

                        If cmbVATMethod.Text = "Inclusive" Then
                            ' When a total is typed in inclusive mode, BoolQtyOnRate chooses
                            ' whether quantity (total / rate) or rate (total / quantity) is
                            ' derived. A derived rate is then handled as a rate edit.
                            If (colIndex = 17) And BoolQtyOnRate = True Then 'calculation on total 
                                rw.Cells(6).Value = FormatNumber(Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(rw.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)

                            ElseIf (colIndex = 17) And BoolQtyOnRate = False Then
                                rw.Cells(8).Value = FormatNumber(Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                                colIndex = 8
                            End If

                            ' rt is the tax-inclusive line amount. A quantity edit prices it from
                            ' column 9 or 23, rate and VAT edits use quantity × column 8, and any
                            ' other edit takes column 17 as it stands.
                            If colIndex = 6 Then
                                If cmbPriceMode.Text.Trim = "MRP" Then
                                    rt = Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(9).Value.ToString.Trim.Replace(",", ""))
                                Else
                                    rt = Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(23).Value.ToString.Trim.Replace(",", ""))
                                End If
                            ElseIf colIndex = 8 Or colIndex = 10 Or colIndex = 11 Then
                                rt = Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Trim.Replace(",", ""))
                            Else
                                rt = Val(rw.Cells(17).Value.ToString.Trim.Replace(",", ""))
                            End If
                            ' Removes both tax percentages from the inclusive amount: 118 with 9
                            ' and 9 in columns 13 and 15 gives 100 × 118 / 118 = 100.
                            Dim gstWithPriceCalc As Double = 100 * rt / (100 + (Val(rw.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(15).Value.ToString.Trim.Replace(",", ""))))
                            If colIndex = 10 Then
                                vat = rt * Val(rw.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                            End If
                            ' vat is rescaled by the same ratio as the base, so rt 118 with vat
                            ' 11.8 and base 100 gives vat 10 and gst 90. A zero amount sets vat to
                            ' 0 to avoid division by zero.
                            a = rt - vat
                            If (a + vat) <> 0 Then
                                vat = vat * gstWithPriceCalc / (a + vat)
                            Else
                                vat = 0
                            End If
                            gst = gstWithPriceCalc - vat
                        Else
                            If (colIndex = 17) And BoolQtyOnRate = True Then 'calculation on total 
                                rw.Cells(6).Value = FormatNumber(Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(rw.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                            End If
                            ' In exclusive mode the taxable base is quantity × rate minus vat,
                            ' with quantity first derived from the total when BoolQtyOnRate is
                            ' set.
                            gst = Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Trim.Replace(",", "")) - vat
                        End If
                        Dim Cgst, Sgst As Double
                        ' Both tax amounts are percentages of the base, and the total adds them
                        ' back: 90 + 8.10 + 8.10 = 106.20.
                        Cgst = gst * Val(rw.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100
                        Sgst = gst * Val(rw.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100
                        rt = gst + Cgst + Sgst
                        ' Cells 8 and 10 are written back only to normalise their display format.
                        rw.Cells(8).Value = FormatNumber(Val(rw.Cells(8).Value.ToString.Trim.Replace(",", "")), SRD)
                        rw.Cells(10).Value = FormatNumber(Val(rw.Cells(10).Value.ToString.Trim.Replace(",", "")), 2)
                        rw.Cells(11).Value = FormatNumber(vat, SRD)
                        rw.Cells(12).Value = FormatNumber(gst, SRD)
                        rw.Cells(14).Value = FormatNumber(Cgst, SRD)
                        rw.Cells(16).Value = FormatNumber(Sgst, SRD)
                        rw.Cells(17).Value = FormatNumber(rt, SRD)

                        ' Column 19 is column 22 × quantity, grossed up by the column 13
                        ' percentage when optInputVat is 0, so 40 × 2 × 109 / 100 gives 87.20.
                        If optInputVat = 0 Then
                            rw.Cells(19).Value = FormatNumber(Val(rw.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * (100 + Val(rw.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100, SRD)
                        Else
                            rw.Cells(19).Value = FormatNumber(Val(rw.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                        End If
                End Select
                Finally
                    boolItemEdit = False
                End Try
            End If
        End If

    End Sub
#End Region

End Class
