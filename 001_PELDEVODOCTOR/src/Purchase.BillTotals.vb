' Builds the bill for a purchase form and keeps its running totals. A pending item row in dgItem
' is moved into dgBill, and its discount, gross, tax and total are added to the summary labels.
' Its name and quantity are also queued in dgAdd. Deleting or re-editing a bill row subtracts
' those amounts again and queues the quantity in dgDeduct. stockCalculator later applies both
' queues to the MEDICINE table. The grand total is always lblTotal minus txtDiscAll plus
' txtRoundOff, recomputed whenever any of the three changes. KeyPress handlers filter input and
' move focus through name, contact, TIN, bill number and address.
Imports System.Data.SqlClient

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

    Private Sub dgItemKeyPress()
        With dgItem
            With .Rows(jItemRow)

                ' With the Inclusive method, the unit rate is rebuilt from the line values as
                ' (total − tax + discount) / quantity. For example, total 118, tax 18, discount 10
                ' and quantity 5 give (118 − 18 + 10) / 5 = 22.
                Dim rate As Double
                If cmbVATMethod.Text = "Inclusive" Then
                    ' Commas are stripped before every Val call because FormatNumber inserts group
                    ' separators, and Val stops at the first comma. Without the strip, "1,234.50"
                    ' would read as 1.
                    rate = (Val(.Cells(9).Value.ToString.Replace(",", "")) - Val(.Cells(8).Value.ToString.Replace(",", "")) + Val(.Cells(5).Value.ToString.Replace(",", ""))) / Val(.Cells(2).Value.ToString.Replace(",", ""))
                Else
                    rate = Val(.Cells(4).Value.ToString.Replace(",", ""))
                End If

                ' Column 0 holds the text "Dlt", which dgBill_CellClick treats as the delete
                ' button. Columns 5, 6, 8 and 9 feed the four summary labels and must stay in
                ' those positions.
                dgBill.Rows.Add("Dlt", .Cells(1).Value, FormatNumber(Val(.Cells(2).Value.ToString.Trim.Replace(",", "")), 2), .Cells(3).Value, FormatNumber(rate, 2), FormatNumber(Val(.Cells(5).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(7).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2))

                ' Queues the item name and raw quantity so stockCalculator can add it to stock
                ' later.
                dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(2).Value.ToString.Replace(",", ""))

                lblDisc.Text = FormatNumber(Val(lblDisc.Text.Trim.Replace(",", "")) + Val(.Cells(5).Value.ToString.Trim.Replace(",", "")), 2)
                lblGross.Text = FormatNumber(Val(lblGross.Text.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), 2)
                lblTax.Text = FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) + Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2)
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2)
            End With
            ' Clearing the pending row after the copy means the same item cannot be added twice by
            ' one key press.
            dgItem.Rows.Clear()
            cmbSearch.Text = ""
            cmbSearch.Focus()
        End With
    End Sub
    Private Sub txtDiscAllPercent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        ' The amount is percent of the current lblTotal, e.g. 5% of 1,000.00 gives 50.00. Writing
        ' txtDiscAll fires its own handler, which refreshes the grand total. The amount is
        ' recomputed only when this percentage text changes, not when lblTotal changes.
        txtDiscAll.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, 2)
    End Sub
    Private Sub txtDiscAll_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscAll.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
    End Sub
    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        ' Clearing first fires txtRoundOff_TextChanged, so lblGrdTotal is rebuilt without the old
        ' round-off before the new one is measured from it.
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then
            ' The round-off is the gap to the nearest whole number, with .5 rounded up in size.
            ' For example, 1,234.50 gives 0.50 and 1,234.40 gives −0.40.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
        End If
    End Sub
    ''' <summary>
    ''' Updates MEDICINE stock for each queued row, adding dgAdd quantities and subtracting dgDeduct
    ''' quantities, matched by name. Rows run one by one without a transaction. If one fails part
    ''' way, earlier rows stay applied, both queues stay filled, and the Finally block still closes
    ''' the connection.
    ''' </summary>
    Private Sub stockCalculator()
        Dim conn As New SqlConnection()
        Dim command As SqlCommand
        Dim x As Integer
        Dim y As Integer
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Try
        command = conn.CreateCommand()
        With dgAdd
            For x = 0 To dgAdd.Rows.Count - 1
                command.CommandText = "UPDATE MEDICINE SET Stock=Stock+@Qty WHERE Name = @Name"
                ' One command object is reused for every row, so its parameters are cleared each
                ' time to avoid adding a second @Qty and @Name.
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Qty", Val(.Rows(x).Cells(1).Value))
                command.Parameters.AddWithValue("@Name", .Rows(x).Cells(0).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            Next x
        End With

        With dgDeduct
            For y = 0 To .Rows.Count - 1
                command.CommandText = "UPDATE MEDICINE SET Stock=Stock-@Qty WHERE Name = @Name"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Qty", Val(.Rows(y).Cells(1).Value))
                command.Parameters.AddWithValue("@Name", .Rows(y).Cells(0).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            Next y
        End With
        ' The queues are emptied only after every update has run.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        Finally
            conn.Close()
        End Try
    End Sub
    Private Sub dgBill_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBill.CellClick
        Dim iRowDel As Integer
        Try
            With dgBill
                iRowDel = .CurrentCell.RowIndex

                ' Only a click in column 0, the "Dlt" cell, deletes a row. Any other cell is
                ' ignored.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        With .CurrentRow
                            ' These subtractions mirror the additions made in dgItemKeyPress,
                            ' keeping the labels equal to the sum of the remaining bill rows.
                            lblDisc.Text = FormatNumber(Val(lblDisc.Text.Trim.Replace(",", "")) - Val(.Cells(5).Value.ToString.Replace(",", "")), 2)
                            lblGross.Text = FormatNumber(Val(lblGross.Text.Trim.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), 2)
                            lblTax.Text = FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) - Val(.Cells(8).Value.ToString.Replace(",", "")), 2)
                            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(.Cells(9).Value.ToString.Replace(",", "")), 2)
                        End With

                        ' Queues the removed quantity so stockCalculator takes it back out of
                        ' stock.
                        dgDeduct.Rows.Add(.Rows(iRowDel).Cells(1).Value.ToString, .Rows(iRowDel).Cells(2).Value.ToString.Replace(",", ""))

                        ' The row index was captured before the row's values were read, so the
                        ' removal targets the same row.
                        .Rows.RemoveAt(iRowDel)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moves a bill row back into dgItem for editing and takes its amounts out of the totals. Its
    ''' quantity goes into dgDeduct, so re-adding the row later through dgItemKeyPress queues the
    ''' new quantity in dgAdd. The stock change then nets to the difference.
    ''' </summary>
    Private Sub dgBill_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBill.CellDoubleClick
        Dim iRowDel As Integer
        Dim rate As Double
        Try
            With dgBill
                iRowDel = .CurrentCell.RowIndex

                With .CurrentRow
                    dgItem.Rows.Clear()
                    rate = (Val(.Cells(9).Value.ToString.Replace(",", "")) + Val(.Cells(5).Value.ToString.Replace(",", ""))) / Val(.Cells(2).Value.ToString.Replace(",", ""))
                    dgItem.Rows.Add("Add", .Cells(1).Value, .Cells(2).Value, .Cells(3).Value, .Cells(4).Value, .Cells(5).Value, .Cells(6).Value, .Cells(7).Value, .Cells(8).Value, .Cells(9).Value)

                    lblDisc.Text = FormatNumber(Val(lblDisc.Text.Trim.Replace(",", "")) - Val(.Cells(5).Value.ToString.Replace(",", "")), 2)
                    lblGross.Text = FormatNumber(Val(lblGross.Text.Trim.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), 2)
                    lblTax.Text = FormatNumber(Val(lblTax.Text.Trim.Replace(",", "")) - Val(.Cells(8).Value.ToString.Replace(",", "")), 2)
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(.Cells(9).Value.ToString.Replace(",", "")), 2)
                End With

                dgDeduct.Rows.Add(.Rows(iRowDel).Cells(1).Value.ToString, .Rows(iRowDel).Cells(2).Value.ToString.Replace(",", ""))

                .Rows.RemoveAt(iRowDel)
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lblTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        ' Keeps the grand total in step when lines are added or removed, using the same formula as
        ' the discount and round-off handlers.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
    End Sub
    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' The pending row's values depend on the chosen VAT method, so it is discarded when the
        ' method changes.
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub
    Private Sub cmbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        ' Enter moves focus on only when a name has been typed. The key itself is always
        ' swallowed.
        If e.KeyChar = Chr(13) Then
            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is replaced with a backtick, and square brackets are rejected.
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBillNumber.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtBillNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        ' Unlike the earlier fields, Enter is not handled here, so focus stays in this box.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
End Class
