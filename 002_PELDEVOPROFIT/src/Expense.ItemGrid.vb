' Moves a priced item from the entry grid dgItem into the bill grid dgbill, and keeps that row's
' computed amounts current while it is edited. dgItem_CellValueChanged recomputes columns 8, 9, 11
' and 12 from quantity (4), rate (6), the percentage/amount pair in columns 7 and 8, and the
' percentage in column 10. Either of two actions copies the row into dgbill: a click on column 0,
' or Enter in any edit box except column 4's. The row's figures are then added to footer row 0 and
' lblTotal, dgItem is cleared, and focus returns to cmbSearch. jItemRow is shared state and must
' point at the entry row before dgItemKeyPress runs.
Partial Public Class Expense
    Inherits System.Windows.Forms.Form

#Region "Item Grid"

#Region "DgItemKeyPress"
    ''' <summary>
    ''' Runs when Enter is pressed in an item edit box, after TextBox_KeyDown has set jItemRow. It
    ''' does the same transfer as a click on column 0.
    ''' </summary>
    Private Sub dgItemKeyPress()
        Dim ExPri As Double, row As DataGridViewRow
        With dgItem
            row = .Rows(jItemRow)
            ' Commas are stripped before Val because Val stops at the first comma, so "1,250.00"
            ' would read as 1.
            ExPri = Val(row.Cells(6).Value.ToString.Replace(",", ""))
            ' In Inclusive mode the price written to dgbill column 6, and used for the footer
            ' amount, comes from RateInclusive() instead of the cell.
            If cmbVATMethod.Text = "Inclusive" Then
                ExPri = RateInclusive()
            End If
            ' Column 0 holds either the text "Add" for a new line or a bill serial number, which
            ' selects between appending and inserting.
            If row.Cells(0).Value.ToString = "Add" Then
                ' A new line gets serial rwCnt + 1. Quantity is formatted with QtyDecimal places
                ' and every money column with 2 places.
                dgbill.Rows.Add(rwCnt + 1, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, FormatNumber(Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(5).Value.ToString, FormatNumber(ExPri, 2), FormatNumber(Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2))
                ' rwCnt only advances on an append, because an inserted row keeps the serial it
                ' already carries.
                rwCnt += 1
            Else
                With dgbill
                    ' Column 0 holds a 1-based serial, so "3" inserts at index 2 with serial "3".
                    ' Val of a non-numeric value gives 0, and the insert index becomes -1.
                    .Rows.Insert(Val(row.Cells(0).Value) - 1, row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, FormatNumber(Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(5).Value.ToString, FormatNumber(ExPri, 2), FormatNumber(Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2))
                End With
            End If
            ' Footer totals are running sums: each figure is added to what the footer already
            ' shows, so they stay right only if every bill row passes through here once.
            footer.Rows(0).Cells(4).Value = FormatNumber(Val(footer.Rows(0).Cells(4).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
            ' The footer amount adds quantity × ExPri, not the row's column 6 text. For example, 2
            ' × 110 adds 220.00.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * ExPri, 2)
            ' Only columns 8, 9, 11 and 12 are summed here; the percentage columns 7 and 10 are
            ' not totalled.
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2)
            footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2)
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2)
            ' lblTotal follows the same running sum as footer column 12.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2)
            ' Clearing the entry grid stops the same item from being added a second time.
            .Rows.Clear()
            cmbSearch.Text = ""
            cmbSearch.Focus()
            row = Nothing
        End With
    End Sub
#End Region

#Region "Row Click"
    ''' <summary>
    ''' Only a click in column 0 adds the row. A click in any other column just records jItemRow.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgItem.CellClick
        Dim ExPri As Double, row As DataGridViewRow
        ' Any exception in the transfer is caught and discarded, and grid, footer or label values
        ' already written by then stay in place.
        Try
            With dgItem
                ' jItemRow is recorded before the column test so that a later Enter in an edit box
                ' works on this row.
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    row = .CurrentRow
                    ExPri = Val(row.Cells(6).Value.ToString.Replace(",", ""))
                    If cmbVATMethod.Text = "Inclusive" Then ExPri = RateInclusive()
                    If row.Cells(0).Value.ToString = "Add" Then
                        dgbill.Rows.Add(rwCnt + 1, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, FormatNumber(Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(5).Value.ToString, FormatNumber(ExPri, 2), FormatNumber(Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2))
                        rwCnt += 1
                    Else
                        With dgbill
                            .Rows.Insert(Val(row.Cells(0).Value) - 1, row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, FormatNumber(Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal), row.Cells(5).Value.ToString, FormatNumber(ExPri, 2), FormatNumber(Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2))
                        End With
                    End If
                    footer.Rows(0).Cells(4).Value = FormatNumber(Val(footer.Rows(0).Cells(4).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * ExPri, 2)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")), 2)
                    footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")), 2)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2)
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(row.Cells(12).Value.ToString.Trim.Replace(",", "")), 2)
                    row = Nothing
                    dgItem.Rows.Clear()
                    cmbSearch.Text = ""
                    cmbSearch.Focus()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Recomputes the edited row whenever column 4, 5, 6, 7, 8 or 10 changes. The results are
    ''' written into columns 8, 9, 11 and 12.
    ''' </summary>
    Private Sub dgItem_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        Dim headERate As Double, row As DataGridViewRow
        Dim VatCnt As Double, ADMCnt As Double, ExRate As Double, ADMRate As Double
        row = dgItem.CurrentRow
        ' Mono fills a row added with values cell by cell, raising this for each (the next cell still empty); .NET fills it first.
        If IsNothing(dgItem.CurrentRow) = False AndAlso Not IsNothing(dgItem.Rows(e.RowIndex).Cells(Math.Min(e.ColumnIndex + 1, dgItem.ColumnCount - 1)).Value) Then
            ' Writing result cells raises this event again. The flag makes those nested calls
            ' return at once, and it is cleared only after every write is done.
            If boolItemEdit = False Then
                boolItemEdit = True
                Dim iCol As Integer = e.ColumnIndex
                If iCol = 4 Or iCol = 5 Or iCol = 6 Or iCol = 7 Or iCol = 8 Or iCol = 10 Then
                    ' An emptied cell is reset to zero so the ToString and Val reads below see a
                    ' number.
                    If dgItem.CurrentCell.Value Is Nothing Then
                        If iCol = 4 Then
                            dgItem.CurrentCell.Value = FormatNumber(0, QtyDecimal)
                        Else
                            dgItem.CurrentCell.Value = "0.00"
                        End If
                    End If
                    ' The column 8 amount is the default. It is recomputed from the column 7
                    ' percentage only when column 7 was edited.
                    ExRate = Val(row.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    ' Columns 7 and 8 are kept exclusive: editing the percentage clears the
                    ' amount, and editing the amount clears the percentage.
                    If iCol = 7 Then
                        row.Cells(8).Value = "0.00"
                        ' Exclusive example: quantity 2, rate 100 and 10 in column 7 give 2 × 100
                        ' × 10 / 100 = 20.
                        If cmbVATMethod.Text.Trim <> "Inclusive" Then ExRate = Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")) / 100
                    ElseIf iCol = 8 Then
                        row.Cells(7).Value = "0.00"
                    End If
                    If cmbVATMethod.Text = "Inclusive" Then

                        ' The gross is quantity × rate, except when column 5 or 10 changed. In
                        ' that case the existing column 12 total is the gross.
                        If iCol = 4 Then
                            headERate = Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", ""))
                        ElseIf iCol = 6 Or iCol = 7 Or iCol = 8 Then
                            headERate = Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", ""))
                        Else
                            headERate = Val(row.Cells(12).Value.ToString.Trim.Replace(",", ""))
                        End If

                        ' Removes the column 10 percentage from the gross. For example, a gross of
                        ' 220 at 10 gives 100 × 220 / 110 = 200.
                        VatCnt = 100 * headERate / (100 + Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")))
                        If iCol = 10 Or iCol = 7 Then
                            ExRate = headERate * Val(row.Cells(7).Value.ToString.Trim.Replace(",", "")) / 100
                        End If
                        ' The column 8 amount is scaled from the gross down to the net base. For
                        ' example, 22 × 200 / 220 = 20, leaving a base of 180. The zero test
                        ' avoids dividing by zero when the gross is 0.
                        headERate = headERate - ExRate
                        If headERate + ExRate <> 0 Then ExRate = ExRate * VatCnt / (headERate + ExRate) Else ExRate = 0
                        VatCnt = VatCnt - ExRate
                    Else
                        ' Exclusive mode: the base is quantity × rate minus the column 8 amount,
                        ' for example 200 − 20 = 180.
                        VatCnt = Val(row.Cells(4).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")) - ExRate
                    End If
                    ' The column 10 amount is taken on the base after the column 8 deduction. For
                    ' example, 180 × 5 / 100 = 9.
                    ADMRate = VatCnt * Val(row.Cells(10).Value.ToString.Trim.Replace(",", "")) / 100
                    ' When chkURD is checked, the total is the base alone, although column 11
                    ' still shows the computed amount.
                    If chkURD.Checked = True Then
                        headERate = VatCnt
                    Else
                        ' Inclusive example: 180 + 18 = 198, which is the 220 gross less the
                        ' scaled 22 deduction.
                        headERate = VatCnt + ADMRate + ADMCnt
                    End If

                    row.Cells(6).Value = FormatNumber(Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), 2)
                    row.Cells(8).Value = FormatNumber(ExRate, 2)
                    row.Cells(9).Value = FormatNumber(VatCnt, 2)
                    row.Cells(11).Value = FormatNumber(ADMRate, 2)
                    row.Cells(12).Value = FormatNumber(headERate, 2)
                End If
                boolItemEdit = False
            End If
        End If
        row = Nothing
    End Sub

    ''' <summary>
    ''' WinForms reuses one editing TextBox across cells. The handlers are removed first so that
    ''' each showing leaves at most one subscription of each.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        Dim editBox As TextBox = TryCast(e.Control, TextBox)
        If editBox IsNot Nothing Then
            RemoveHandler editBox.KeyDown, AddressOf Me.TextBox_KeyDown
            RemoveHandler editBox.KeyPress, AddressOf Me.TextBox_KeyPress
        End If
        ' Column 4's editor gets no Enter handler, so pressing Enter in the quantity column does
        ' not add the row.
        If dgItem.CurrentCell.ColumnIndex <> 4 Then
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf Me.TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf Me.TextBox_KeyPress
        End If
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' jItemRow must be set before dgItemKeyPress runs, because that method reads its row
            ' through it.
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
#End Region

End Class
