' Handles the item-entry grid dgItem on the Estimate form and moves finished rows into the bill
' grid dgbill. Clicking column 0 copies the current row into dgbill and adds its figures to the
' running totals in footer row 0 and lblTotal. Clicking column 20 toggles the row's free flag and
' resets its rate. Editing quantity, unit, rate, scheme, tax or total columns recalculates the
' row's amounts, using separate formulas when cmbVATMethod is "Inclusive". The boolItemEdit flag
' is shared state that stops the recalculation from re-entering itself while it writes back into
' the same row.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DGVfooter_Basic

Imports System
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared

Partial Public Class Estimate
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Column 0 commits the row to the bill and column 20 toggles the free flag; clicks on other
    ''' columns only record the row index. Any exception, such as a Nothing cell in the current row,
    ''' is swallowed, so a failure part way can leave the bill row added but the footer totals not
    ''' updated.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick

        Try

            With dgItem

                ' jItemRow is set on every click, before the column is checked.
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .CurrentRow

                        Dim strFree As String = "Priced"

                        ' A value of 1 in column 20 marks the row as free; the text "Free" or
                        ' "Priced" goes into the last column of the bill row.
                        If .Cells(20).Value = 1 Then
                            strFree = "Free"
                        End If

                        ' Commas are removed before Val because FormatNumber writes group
                        ' separators and Val stops at the first non-numeric character, so
                        ' "1,250.00" would otherwise read as 1.
                        Dim MyRate As Double = Val(.Cells(8).Value.ToString.Replace(",", ""))

                        ' In Inclusive mode the bill rate comes from RateInclusive() instead of
                        ' column 8, and the same MyRate feeds the footer's amount total below.
                        If cmbVATMethod.Text = "Inclusive" Then
                            MyRate = RateInclusive()
                        End If

                        ' Column 0 holds either "Add" for a new line or a 1-based position for a
                        ' line being put back into the bill.
                        If .Cells(0).Value.ToString = "Add" Then
                            ' Appends with serial rwCnt + 1. The description joins column 3 and
                            ' txtDesc on two lines, and the value after column 17 is column 18
                            ' times the quantity, left unformatted.
                            dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, .Cells(4).Value.ToString, _
                                            .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, _
                                            FormatNumber(MyRate, SRD), _
                                            FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), _
                                            FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), _
                                            FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), strFree)
                            ' rwCnt grows only on this append path; the Insert branch below reuses
                            ' the serial stored in column 0 and leaves rwCnt unchanged.
                            rwCnt += 1
                        Else
                            ' Inserts at index Val(column 0) - 1. For example, a value of "3"
                            ' places the row at index 2 and keeps "3" as its serial.
                            dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString + vbNewLine + txtDesc.Text.Trim, .Cells(4).Value.ToString, _
                                            .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, _
                                            FormatNumber(MyRate, SRD), _
                                            FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), _
                                            FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), _
                                            FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), _
                                            FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), strFree)
                        End If

                        ' Each footer cell is read back from its formatted text, increased by this
                        ' row's value and reformatted, so the footer stays a running sum of every
                        ' row committed from dgItem.
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        ' The footer amount adds quantity × MyRate rather than column 8, so in
                        ' Inclusive mode it uses the rate returned by RateInclusive().
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * MyRate, SRD)
                        footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)

                        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
                        ' lblTotal carries the same running total as footer column 17, kept
                        ' separately as label text.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)

                        ' Column 19 is summed like the other totals; its value comes from column
                        ' 22 in dgItem_CellValueChanged.
                        footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)

                    End With


                    ' In all four listed bill modes the entry grid is cleared and txtDesc is reset
                    ' to ItemDesc after each commit. The "2" modes differ only in sending focus to
                    ' txtDesc instead of cmbSearch.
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

                    End If

                ' Column 20 toggles the free flag between 0 and 1.
                ElseIf .CurrentCell.ColumnIndex = 20 Then

                    ' Going from priced to free zeroes the rate and scheme. Each of these writes
                    ' raises dgItem_CellValueChanged for columns 8 and 11, which recalculates the
                    ' row's amounts from the new values.
                    If .CurrentCell.Value = 0 Then
                        .CurrentCell.Value = 1
                        .CurrentRow.Cells(8).Value = "0.00"    'MyRate
                        .CurrentRow.Cells(11).Value = "0.00"   'Scheme 
                    Else
                        Dim RateC As Double
                        .CurrentCell.Value = 0

                        ' Going back to priced restores the rate from column 9 when the price mode
                        ' is "MRP", otherwise from column 23. Writing column 8 then triggers the
                        ' recalculation.
                        If cmbPriceMode.Text.Trim = "MRP" Then
                            RateC = Val(.CurrentRow.Cells(9).Value.ToString.Trim.Replace(",", ""))
                        Else
                            RateC = Val(.CurrentRow.Cells(23).Value.ToString.Trim.Replace(",", ""))
                        End If

                        .CurrentRow.Cells(8).Value = FormatNumber(RateC, SRD)    'MyRate
                    End If

                End If
            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating

        If dgItem.CurrentCell.ColumnIndex = 7 Then
            ' An edit to column 7 is accepted only if unitCalc returns True for the typed value
            ' and column 18. Otherwise the cell stays in edit mode.
            If unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(18).Value.ToString.Replace(",", ""))) = False Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the current row's scheme, taxable amount, the two tax amounts, the total and
    ''' column 19 whenever a value-bearing column changes.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        ' Mono raises this for each value while Rows.Add(values) fills a new row, left to right (.NET fills it first): skip those.
        If e.ColumnIndex + 1 < dgItem.ColumnCount AndAlso IsNothing(dgItem.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then Exit Sub

        With dgItem.CurrentRow

            If Not IsNothing(dgItem.CurrentRow) Then

                ' Every write back into the row below raises this event again; boolItemEdit makes
                ' those nested calls return at once, and the Finally clears it even when a
                ' calculation throws.
                If Not boolItemEdit Then

                    boolItemEdit = True
                    Try
                    Dim gColmn As Int32 = e.ColumnIndex
                    Select Case gColmn

                        ' Only these columns start a recalculation; writes to computed columns
                        ' such as 12, 14, 16 and 19 are ignored here.
                        Case 6, 7, 8, 10, 11, 13, 15, 17
                            ' A cleared cell is put back to zero, with QtyDecimal decimals for
                            ' quantity, so the Val calls below read 0 instead of failing on
                            ' Nothing.
                            If dgItem.CurrentCell.Value Is Nothing Then
                                If gColmn = 6 Then
                                    dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                                Else
                                    dgItem.CurrentCell.Value = "0.00"
                                End If
                            End If
                            ' dScheme starts as the scheme amount in column 11 and is recomputed
                            ' below when the percentage in column 10 was edited.
                            Dim dScheme As Double = Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))

                            ' A unit change in column 7 is recalculated exactly like a rate
                            ' change.
                            If gColmn = 7 Then
                                gColmn = 8
                            ElseIf gColmn = 10 Then
                                ' Percentage and amount are kept exclusive: editing column 10
                                ' zeroes column 11, and editing column 11 zeroes column 10.
                                ' dScheme already holds the old column 11 value, and for column 10
                                ' it is recomputed below.
                                .Cells(11).Value = "0.00"

                                If Not cmbVATMethod.Text.Trim = "Inclusive" Then
                                    ' Outside Inclusive mode the scheme is quantity × rate ×
                                    ' percentage / 100. For example, 2 × 100 × 10 / 100 = 20.
                                    dScheme = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                                End If

                            ElseIf gColmn = 11 Then
                                .Cells(10).Value = "0.00"

                            End If

                            Dim AmountD As Double
                            Dim AmountF As Double
                            Dim SgstAmt As Double
                            Dim CgstAmt As Double

                            If cmbVATMethod.Text = "Inclusive" Then

                                ' An edited total is solved back either to quantity (total / rate)
                                ' or to rate (total / quantity), depending on BoolQtyOnRate.
                                ' Solving for rate then continues as a rate edit.
                                If gColmn = 17 And BoolQtyOnRate Then
                                    .Cells(6).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                                ElseIf gColmn = 17 And Not BoolQtyOnRate Then
                                    .Cells(8).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                                    gColmn = 8
                                End If

                                ' The tax-inclusive gross amount AmountD depends on the column
                                ' edited. A quantity change prices from column 9 in "MRP" mode or
                                ' column 23 otherwise, ignoring column 8. Rate and scheme edits
                                ' use quantity × column 8. Any other edit takes the total in
                                ' column 17 as it stands.
                                If gColmn = 6 Then
                                    If cmbPriceMode.Text.Trim = "MRP" Then
                                        AmountD = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(9).Value.ToString.Trim.Replace(",", ""))
                                    Else
                                        AmountD = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(23).Value.ToString.Trim.Replace(",", ""))
                                    End If
                                ElseIf gColmn = 8 Or gColmn = 10 Or gColmn = 11 Then
                                    AmountD = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                                Else
                                    AmountD = Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                                End If

                                ' AmountF removes the taxes from the gross amount, using columns
                                ' 13 and 15 as percentages. For example, 236 with 9 + 9 gives 236
                                ' × 100 / 118 = 200.
                                AmountF = (AmountD * 100) / (100 + (Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))))

                                ' In Inclusive mode a percentage scheme is taken from the
                                ' tax-inclusive gross: 10% of 236 = 23.6.
                                If gColmn = 10 Then dScheme = (AmountD * Val(.Cells(10).Value.ToString.Trim.Replace(",", ""))) / 100

                                ' The scheme comes off the gross and is then scaled to its
                                ' tax-exclusive share. Continuing the example: gross 212.4, scheme
                                ' 23.6 × 200 / 236 = 20, taxable 180, taxes 16.2 + 16.2, total
                                ' 212.4. The zero check avoids a 0/0 when the gross was zero.
                                AmountD = AmountD - dScheme
                                If AmountD + dScheme <> 0 Then dScheme = (dScheme * AmountF) / (AmountD + dScheme)
                                AmountF = AmountF - dScheme


                                SgstAmt = (AmountF * Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                                CgstAmt = (AmountF * Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))) / 100
                                AmountD = (AmountF + SgstAmt + CgstAmt)
                            Else
                                ' Outside Inclusive mode the taxable amount is always quantity ×
                                ' rate − scheme, with each tax a percentage of it. For example, 2
                                ' × 100 − 20 = 180 plus 16.2 + 16.2 gives 212.4. An edited total
                                ' only re-derives the quantity when BoolQtyOnRate is set;
                                ' otherwise it is rebuilt from quantity and rate.
                                If gColmn = 17 And BoolQtyOnRate Then
                                    .Cells(6).Value = FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                                End If

                                AmountF = Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) - dScheme
                                SgstAmt = (AmountF * Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                                CgstAmt = (AmountF * Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))) / 100
                                AmountD = AmountF + SgstAmt + CgstAmt
                            End If

                            ' All results are written back as formatted text; the rate and scheme
                            ' use SRD decimals and the percentage uses two.
                            .Cells(8).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), SRD)
                            .Cells(10).Value = FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2)
                            .Cells(11).Value = FormatNumber(dScheme, SRD)
                            .Cells(12).Value = FormatNumber(AmountF, SRD)
                            .Cells(14).Value = FormatNumber(SgstAmt, SRD)
                            .Cells(16).Value = FormatNumber(CgstAmt, SRD)

                            .Cells(17).Value = FormatNumber(AmountD, SRD)
                            ' Column 19 is column 22 × quantity. When optInputVat is 0 it is also
                            ' raised by the column 13 percentage only, not column 15. For example,
                            ' 50 × 2 at 9 gives 109.
                            If optInputVat = 0 Then
                                .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100, SRD)
                            Else
                                .Cells(19).Value = FormatNumber(Val(.Cells(22).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                            End If
                    End Select
                    Finally
                        ' Cleared in Finally so a thrown calculation never leaves recalculation
                        ' disabled for later edits.
                        boolItemEdit = False
                    End Try

                End If
            End If
        End With


    End Sub
End Class
