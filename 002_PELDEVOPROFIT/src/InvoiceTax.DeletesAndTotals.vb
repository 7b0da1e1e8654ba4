' Handles the tax invoice form's line deletion, invoice cancellation and the running totals that
' depend on them. Deleting a grid line takes its values off the footer totals row and lblTotal.
' Changing lblTotal makes lbltotal_TextChanged recompute lblGrdTotal, and that change can in turn
' refill the cash or bank paid box. The discount and round-off boxes feed the same grand-total
' formula from their own TextChanged handlers, while several KeyPress handlers filter what can be
' typed. Cancelling runs StockDeleter, then MoveToRestoreBin, then NewEntry, and both SQL steps
' are keyed on billnum.
Imports DGVfooter_Basic.DGVfooter
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Column 0 of dgbill acts as the delete control, so clicks in any other column do nothing.
    ''' After a Yes, the line's values are read through prevrow and subtracted from the footer
    ''' before RemoveAt, because the cells cannot be read once the row is gone.
    ''' </summary>
    Private Sub dgbill_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim row As Integer = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    Dim rslt = MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record")
                    If rslt = vbYes Then
                        Dim prevrow As DataGridViewRow
                        prevrow = .CurrentRow
                        ' Every cell is read as text, has its commas stripped and is parsed with
                        ' Val, so 1,250.50 becomes 1250.5 and an empty or non-numeric cell counts
                        ' as 0. Quantity is formatted to QtyDecimal places and money columns to
                        ' SRD places.
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(prevrow.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                        ' Columns 8 and 9 are multiplied by the line's quantity in column 6 before
                        ' they are subtracted. For example, quantity 3 at 12.50 in column 8 takes
                        ' 37.50 off footer cell 8.
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(prevrow.Cells(6).Value.ToString.Replace(",", "")) * Val(prevrow.Cells(8).Value.ToString.Replace(",", ""))), SRD)
                        footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) - (Val(prevrow.Cells(6).Value.ToString.Replace(",", "")) * Val(prevrow.Cells(9).Value.ToString.Replace(",", ""))), SRD)
                        footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(prevrow.Cells(11).Value.ToString.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(prevrow.Cells(12).Value.ToString.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(prevrow.Cells(14).Value.ToString.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(prevrow.Cells(16).Value.ToString.Replace(",", "")), SRD)
                        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(prevrow.Cells(17).Value.ToString.Replace(",", "")), SRD)
                        ' lblTotal drops by the same column 17 amount as footer cell 17. Setting
                        ' its text fires lbltotal_TextChanged, which refreshes lblGrdTotal and,
                        ' through it, the paid boxes.
                        lblTotal.Text = FormatNumber((Val(lblTotal.Text.Replace(",", "")) - Val(prevrow.Cells(17).Value.ToString.Replace(",", ""))), SRD)
                        footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - Val(prevrow.Cells(19).Value.ToString.Replace(",", "")), SRD)
                        ' A non-blank column 18 copies the line into dgDeduct as columns 1 and 4
                        ' plus the comma-free column 18 value, so that amount is kept after the
                        ' line leaves dgbill.
                        If prevrow.Cells(18).Value.ToString.Trim <> "" Then
                            dgDeduct.Rows.Add(prevrow.Cells(1).Value.ToString, prevrow.Cells(4).Value.ToString, prevrow.Cells(18).Value.ToString.Trim.Replace(",", ""))
                        End If
                        prevrow = Nothing
                        .Rows.RemoveAt(row)

                        ' rwCnt must drop by one with each delete, and the loop then renumbers
                        ' column 0 from the removed position. For example, deleting index 2 of 5
                        ' leaves rwCnt at 4 and rewrites indexes 2 and 3 as 3 and 4.
                        rwCnt = rwCnt - 1

                        For i As Integer = row To rwCnt - 1
                            .Rows.Item(i).Cells(0).Value = i + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Square brackets are refused with a beep, and a single quote is swapped for a backtick before
    ''' it reaches the box. Every other key passes through unchanged.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        End If

        If e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Stock is returned first, then the invoice header is flagged, then NewEntry resets the form.
    ''' Any answer other than Yes leaves everything as it was.
    ''' </summary>
    Private Sub menuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = False Then Exit Sub
        Dim rslt = MsgBox("Are you sure want to cancel this invoice?", vbYesNo, "Cancel Confirmation")

        If rslt <> MsgBoxResult.Yes Then Exit Sub
        StockDeleter()
        MoveToRestoreBin()
        NewEntry()
        MsgBox("Tax Invoice cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
    End Sub

    Private Sub StockDeleter()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = con.CreateCommand
        ' The inner query sums TAXINVOICEITEMS.UnitValue per item code, batch and bill, and adds
        ' that sum to the current Stock as NewSum. The outer UPDATE writes NewSum back only for
        ' groups whose bill matches billnum. For example, a batch holding 10 that appears on the
        ' bill in lines of 2 and 3 ends with Stock 15.
        cmd.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TAXINVOICEITEMS.BillNumber, ITEMS.Stock, SUM(TAXINVOICEITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(TAXINVOICEITEMS.UnitValue) NewSum FROM ITEMS JOIN TAXINVOICEITEMS ON TAXINVOICEITEMS.ItemCode=ITEMS.ItemCode AND TAXINVOICEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TAXINVOICEITEMS.BillNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.BillNumber LIKE @BillNumber"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub

    Private Sub MoveToRestoreBin()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand
        cmd = con.CreateCommand
        ' The header row stays in TAXINVOICE with Present set to 0 instead of being deleted, and
        ' the invoice's item lines are not touched here.
        cmd.CommandText = "UPDATE TAXINVOICE SET Present=0 WHERE BillNumber LIKE @BillNumber"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus to cmbSearch instead of being typed. Otherwise only digits, backspace and
    ''' one decimal point are accepted, and a second point is refused after scanning the existing
    ''' text.
    ''' </summary>
    Private Sub txtDiscAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
            Exit Sub
        End If

        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If (Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = Microsoft.VisualBasic.ChrW(8))) Then
                e.Handled = True
                Beep()
            ElseIf (Asc(e.KeyChar) = 46) Then
                Dim b As Integer
                For b = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, b, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAll_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscAll.TextChanged
        ' The grand total is lblTotal minus the discount and lblRedeem, plus the round-off. For
        ' example, 1,000.00 - 50 - 20 + 0.40 gives 930.40. The round-off and lblTotal handlers use
        ' the same formula, so a change to any of the three inputs refreshes it.
        lblGrdTotal.Text = FormatNumber(((Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) - Val(lblRedeem.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")))), SRD)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' The round-off may be negative. A minus key is never inserted where it was typed; instead
        ' it is put at the front of the text, and only if no minus is there yet. For example,
        ' pressing - on 0.50 gives -0.50.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If (Not (Asc(e.KeyChar) = 45) And Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = Microsoft.VisualBasic.ChrW(8))) Then
                e.Handled = True
                Beep()
            ElseIf (Asc(e.KeyChar) = 46) Then
                Dim b As Integer
                For b = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, b, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            ElseIf (Asc(e.KeyChar) = 45) Then
                Dim b As Integer
                For b = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, b, 1) = "-" Then
                        e.Handled = True
                        Beep()
                        Exit Sub
                    End If
                Next
                e.Handled = True
                txtRoundOff.Text = "-" + txtRoundOff.Text
                Exit Sub
            End If
        End If
        ' This runs before the key is inserted and puts the caret at the end, so every accepted
        ' character is appended instead of landing mid-text.
        txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(((Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) - Val(lblRedeem.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")))), SRD)

    End Sub

    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbdc.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' Only ASCII letters, digits and backspace are accepted, and Enter moves focus to cmbdc.
        If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar = Microsoft.VisualBasic.ChrW(8) Then Exit Sub
            e.Handled = True
            Beep()
            Exit Sub
        End If
    End Sub

    Private Sub txtDesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        ' The same filter as txtadd: brackets are refused and a single quote becomes a backtick.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        End If

        If e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
            Exit Sub
        End If
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged

    End Sub

    ''' <summary>
    ''' Returns 1 when the ping, connection and query all finish without an exception, and 0 when
    ''' any step throws. A PDKey with no matching row still returns 1.
    ''' </summary>
    Public Function FromServer() As Integer
        Dim result As Integer = 0
        Try
            My.Computer.Network.Ping("www.vendor.example")
            Dim con As New MySql.Data.MySqlClient.MySqlConnection
            con.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=<database>; UID=<user>; PWD=<password>;"
            con.Open()
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand
            cmd = con.CreateCommand
            cmd.CommandText = "SELECT Count, SenderID FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            cmd.Parameters.AddWithValue("@PDKey", PDKey)
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            ' Only the first matching row is read. SMSCount and SenderID are set only when a row
            ' is found, and keep their earlier values otherwise.
            If dr.Read Then
                SMSCount = dr("Count")
                SenderID = dr("SenderID").ToString
            End If
            dr.Close()
            con.Close()
            result = 1
        Catch ex As Exception
            result = 0
        End Try
        Return result
    End Function

    Private Sub lbltotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then
            ' A percent discount is worked out again by DiscPercentCalc. For example, 2,000.00 at
            ' 5% gives 100.00. With no percent, a typed discount is kept.
            DiscPercentCalc()
        End If
        ' This runs after any DiscPercentCalc call, so it reads txtDiscAll as that call leaves it.
        lblGrdTotal.Text = FormatNumber(((Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) - Val(lblRedeem.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")))), SRD)
    End Sub

    ''' <summary>
    ''' BoolDontAmountPaid suspends this update entirely. With auto amount on, the grand total less
    ''' lblLessReturn is split between the two paid boxes. In cash mode txtAmountPaid gets what
    ''' remains after txtBankPaid; otherwise txtBankPaid gets what remains after txtAmountPaid. For
    ''' example, 500.00 with 200.00 by bank and 50.00 returned puts 250.00 in cash. If the other box
    ''' already exceeds the grand total, the box being filled is set to 0.00.
    ''' </summary>
    Private Sub lblGrdTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGrdTotal.TextChanged
        If BoolDontAmountPaid = True Then Exit Sub
        If chkAutoAmount.Checked = True Then
            If AutoAmountCash = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(((Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")))), SRD)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(((Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")))), SRD)
                Else
                    txtBankPaid.Text = "0.00"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same digit-and-single-point filter as the discount box, but with no Enter shortcut.
    ''' </summary>
    Private Sub txtBankPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankPaid.KeyPress
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If (Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = Microsoft.VisualBasic.ChrW(8))) Then
                e.Handled = True
                Beep()
            ElseIf (Asc(e.KeyChar) = 46) Then
                Dim b As Integer
                For b = 1 To Len(txtBankPaid.Text)
                    If Mid(txtBankPaid.Text, b, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
