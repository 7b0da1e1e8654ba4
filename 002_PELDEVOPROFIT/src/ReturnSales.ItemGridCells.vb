' Handles the item grid of the return-sales form. A click on the first column copies the chosen
' item row into the dgAdd and dgbill grids and adds its figures to the footer totals. A click on
' column 20 toggles the row between free and priced. Edits to quantity, unit, rate, discount,
' percentage or amount columns recompute the rest of the row. dgItem_CellValueChanged writes back
' into the same row, so it sets boolItemEdit while it runs, which stops the events it raises
' itself from recomputing again. The footer and lblTotal are running sums, so each click on column
' 0 adds that row's figures to them.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports DGVfooter_Basic.DGVfooter
Imports System.Math
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 acts as the add button: its text is "Add" for a new line, or a row number for a
    ''' line put back in its place. Every click records the row in jItemRow.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Dim rate As Double, Pmode As String, vRate As Double
        Try

            With dgItem

                jItemRow = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then

                    With .CurrentRow

                        Pmode = "Priced"
                        ' Column 20 is the free flag toggled further down; a value of 1 marks the
                        ' line as Free in the bill's last column.
                        If .Cells(20).Value = 1 Then
                            Pmode = "Free"
                        End If

                        ''Add to the cart by rate Selected
                        vRate = Val(.Cells(8).Value.ToString.Replace(",", ""))
                        ' In Inclusive VAT mode, the bill rate and the footer's rate total come
                        ' from RateInclusive instead of the row's column 8.
                        If cmbVATMethod.Text = "Inclusive" Then
                            vRate = Me.RateInclusive()
                        End If

                        ' dgAdd gets the code, column 4, and column 18 times the quantity in
                        ' column 6, e.g. 2.5 × 4 = 10.
                        dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

                        If .Cells(0).Value.ToString = "Add" Then
                            ' A new line is appended with the next serial rwCnt + 1, and column 3
                            ' is joined with the description box on a second line. Figures are
                            ' re-read without thousands commas and formatted to QtyDecimal, SRD or
                            ' 2 decimals.
                            dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbCrLf & txtDesc.Text.Trim, .Cells(4).Value.ToString,
                            .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(vRate, SRD),
                            FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD),
                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD),
                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD),
                            Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), Pmode)

                            ' rwCnt only advances for appended lines, so inserted lines keep their
                            ' own serial.
                            rwCnt = rwCnt + 1

                        Else
                            ' When column 0 holds a number, the line goes back at that position:
                            ' row number 3 is inserted at index 2 with serial 3, and rwCnt stays
                            ' as it is.
                            dgbill.Rows.Insert(CInt(Val(.Cells(0).Value) - 1), .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbCrLf & txtDesc.Text.Trim, .Cells(4).Value.ToString,
                            .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(vRate, SRD),
                            FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD),
                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD),
                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD),
                            Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), Pmode)

                        End If

                        'footer
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        ' Footer column 8 sums quantity times the rate used, not the rates
                        ' themselves: 3 at 12.50 adds 37.50.
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * vRate, SRD)
                        footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                        ' lblTotal keeps the same running sum as footer column 17.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)
                        'end of footer

                        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                            ' Both mode pairs clear the search grid and reset the inputs. They
                            ' differ only in whether focus goes to the search box or the
                            ' description box.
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
                        End If

                    End With

                ElseIf .CurrentCell.ColumnIndex = 20 Then ''for free item change
                    ' Turning a line free zeroes its rate and column 11. Turning it back restores
                    ' only the rate, from the MRP column 9 or, in other price modes, from column
                    ' 23.
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        .CurrentRow.Cells(8).Value = "0.00"
                        .CurrentRow.Cells(11).Value = "0.00"
                    Else
                        .CurrentCell.Value = 0
                        If cmbPriceMode.Text = "MRP" Then
                            rate = Val(.CurrentRow.Cells(9).Value.ToString.Trim.Replace(",", ""))
                        Else
                            rate = Val(.CurrentRow.Cells(23).Value.ToString.Trim.Replace(",", ""))
                        End If
                        .CurrentRow.Cells(8).Value = FormatNumber(rate, SRD)
                    End If
                End If

            End With

        Catch ex As Exception
            ' A header click (row -1) on an empty grid has no current cell: only row clicks are told.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Column 7 is the unit column: unitCalc gets the typed value and column 18. A False result
    ''' cancels the edit, so the cell keeps focus.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(18).Value.ToString.Replace(",", ""))) = False Then e.Cancel = True
    End Sub
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        ' Mono raises this for each value while Rows.Add(values) fills a new row, left to right (.NET fills it first): skip those.
        If e.ColumnIndex + 1 < dgItem.ColumnCount AndAlso IsNothing(dgItem.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then Exit Sub
        ' Column roles used below: 6 quantity, 8 rate, 10 discount percent, 11 discount amount, 12
        ' net value, 13 and 15 percentages with their amounts in 14 and 16, and 17 line total.
        Dim Rate, LnTot, ItmVat, rValue, rTot As Double
        With dgItem.CurrentRow
            If IsNothing(dgItem.CurrentRow) = False Then

                ''''''''''''''''''''''''
                If boolItemEdit = False Then
                    ' Every cell written below raises this event again. The flag turns those
                    ' nested calls into no-ops until the Finally block resets it, which also
                    ' happens when a calculation throws.
                    boolItemEdit = True
                    Try
                    Dim cIndxx As Integer = e.ColumnIndex
                    If cIndxx = 6 Or cIndxx = 7 Or cIndxx = 8 Or cIndxx = 10 Or cIndxx = 11 Or cIndxx = 13 Or cIndxx = 15 Or cIndxx = 17 Then
                        ' An emptied cell is treated as zero, so the Val calls below have a value
                        ' to read.
                        If dgItem.CurrentCell.Value Is Nothing Then
                            If cIndxx = 6 Then
                                Me.dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                            Else : Me.dgItem.CurrentCell.Value = "0.00"
                            End If
                        End If

                        ' ItmVat starts as the discount amount already on the row, so edits to
                        ' other columns keep that amount fixed.
                        ItmVat = Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                        If cIndxx = 7 Then  ''if lavel(UOM) Changed

                            ' A unit change is recomputed as though the rate had changed.
                            cIndxx = 8

                        ElseIf cIndxx = 10 Then    ''dis%
                            ' Discount percent and discount amount exclude each other: setting one
                            ' zeroes the other. In Exclusive mode the amount is quantity × rate ×
                            ' percent, e.g. 2 × 50 × 10% = 10.
                            .Cells(11).Value = "0.00"
                            If cmbVATMethod.Text.Trim <> "Inclusive" Then
                                ItmVat = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                            End If

                        ElseIf cIndxx = 11 Then    'dis Amount
                            .Cells(10).Value = "0.00"
                        End If

                        If cmbVATMethod.Text = "Inclusive" Then    ''''for inclusive nly
                            ' Editing the line total back-solves either the quantity (when
                            ' BoolQtyOnRate is set) or the rate. A solved rate is then treated as
                            ' a rate change.
                            If cIndxx = 17 And BoolQtyOnRate = True Then    ''''                    'if ammount chnged
                                .Cells(6).Value = FormatNumber((Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))), QtyDecimal)
                            ElseIf cIndxx = 17 And BoolQtyOnRate = False Then
                                .Cells(8).Value = FormatNumber((Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))), SRD)
                                cIndxx = 8
                            End If

                            ' A quantity change prices at MRP (column 9) or at column 23,
                            ' depending on price mode, rather than at column 8. Edits to columns
                            ' 13, 15 or 17 take the gross from column 17.
                            If cIndxx = 6 Then
                                If cmbPriceMode.Text.Trim = "MRP" Then
                                    LnTot = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) ' lnTot = qtty changd * mrp
                                Else
                                    LnTot = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(23).Value.ToString.Trim.Replace(",", ""))
                                End If
                            ElseIf cIndxx = 8 Or cIndxx = 10 Or cIndxx = 11 Then
                                LnTot = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) ' lnTot = qtty changd * rate changd
                            Else
                                LnTot = Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                            End If
                            ' Strips both percentages out of the gross: 118 with 18 and 0 gives
                            ' 100.
                            rValue = 100 * LnTot / (100 + (Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))))

                            If cIndxx = 10 Then  '' dis% changed
                                ItmVat = LnTot * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                            End If

                            LnTot = LnTot - ItmVat
                            ' Rescales the discount to the net base. A gross of 118 with 10% gives
                            ' ItmVat 11.8, scaled to 11.8 × 100 / 118 = 10, so rValue becomes 90.
                            ' A zero gross yields zero rather than dividing by it.
                            If (LnTot + ItmVat) <> 0 Then ItmVat = ItmVat * rValue / (LnTot + ItmVat) Else ItmVat = 0

                            rValue = rValue - ItmVat

                        Else   ''''''''''''''''for exclusive
                            If cIndxx = 17 And BoolQtyOnRate = True Then      '                   'if ammount chnged
                                ' In Exclusive mode only the quantity can be back-solved from a
                                ' new total. With BoolQtyOnRate False, the typed total is simply
                                ' overwritten below.
                                .Cells(6).Value = FormatNumber((Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))), QtyDecimal)
                            End If
                            ' Net value is quantity × rate less the discount, e.g. 2 × 50 − 10 =
                            ' 90.
                            rValue = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) - ItmVat
                        End If
                        rTot = rValue * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100
                        Rate = rValue * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100
                        ' The line total is net plus both percentage amounts: 90 + 16.20 + 0 =
                        ' 106.20. This matches the Inclusive example, so both modes end with the
                        ' same row figures.
                        LnTot = rValue + rTot + Rate
                        .Cells(8).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), SRD)
                        .Cells(10).Value = FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2)
                        .Cells(11).Value = FormatNumber(ItmVat, SRD)
                        .Cells(12).Value = FormatNumber(rValue, SRD)
                        .Cells(14).Value = FormatNumber(rTot, SRD)
                        .Cells(16).Value = FormatNumber(Rate, SRD)
                        .Cells(17).Value = FormatNumber(LnTot, SRD)

                        ' Column 19 is column 22 times quantity, with the column 13 percentage
                        ' added only when optInputVat is 0: 10 × 3 × 118 / 100 = 35.40.
                        If optInputVat = 0 Then
                            .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100, SRD)
                        Else
                            .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                        End If
                    End If
                    Finally
                        boolItemEdit = False
                    End Try
                End If
                ''''''''''''''''''''''
            End If
        End With
    End Sub
End Class
