' Handles the totals and payment side of the purchase entry form. Removing a bill row backs its
' figures out of the footer grid and lblTotal. A chain of TextChanged handlers then carries
' lblTotal, through the discount and round-off boxes, into lblGrdTotal, and from there into the
' cash or bank paid box. Key filters keep the amount boxes to digits and a single point.
' Cancelling an entry first lowers stock, then hides the purchase, then resets the form, because
' both database steps read purchasenum. A separate button totals a supplier's purchases, returns
' and payments into a balance.
Imports System.Data.SqlClient
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click in column 0 asks for confirmation, subtracts the row's figures from the single
    ''' footer row, queues any cell 19 value into dgDeduct, removes the row and renumbers the
    ''' serials after it. Any exception ends the handler without a message.
    ''' </summary>
    Private Sub dgbill_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                ' The index is read before the row goes, because it is needed for RemoveAt and as
                ' the first row to renumber.
                Dim currentRowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        Dim row As DataGridViewRow = .CurrentRow
                        ' Commas are stripped before Val because Val stops at the first character
                        ' it cannot read, so Val("1,250.00") gives 1. Footer cell 6 is formatted
                        ' with QtyDecimal, and the other footer cells with PRD.
                        CType(footer, DataGridView).Rows(0).Cells(6).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(6).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(6).Value).Replace(",", "")), QtyDecimal)
                        ' Footer cell 8 is not reduced by a stored row value but by the product of
                        ' row cells 6 and 8, so a row with 3 in cell 6 and 12.50 in cell 8 takes
                        ' 37.50 off.
                        CType(footer, DataGridView).Rows(0).Cells(8).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(8).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(6).Value).Replace(",", "")) * Val(Convert.ToString(row.Cells(8).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(12).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(12).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(12).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(13).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(13).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(13).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(15).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(15).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(15).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(17).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(17).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(17).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(18).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(18).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(18).Value).Replace(",", "")), PRD)
                        CType(footer, DataGridView).Rows(0).Cells(20).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(20).Value.Replace(",", "")) - Val(Convert.ToString(row.Cells(20).Value).Replace(",", "")), PRD)
                        ' lblTotal drops by the same cell 18 amount taken from footer cell 18. The
                        ' change fires lbltotal_TextChanged, which re-derives the discount and the
                        ' grand total.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(Convert.ToString(row.Cells(18).Value).Replace(",", "")), PRD)
                        ' A nonblank cell 19 is copied to dgDeduct together with row cells 1 and
                        ' 4, with its commas removed.
                        If Convert.ToString(row.Cells(19).Value).Trim <> "" Then dgDeduct.Rows.Add(Convert.ToString(row.Cells(1).Value), Convert.ToString(row.Cells(4).Value), Convert.ToString(row.Cells(19).Value).Trim.Replace(",", ""))
                        row = Nothing
                        .Rows.RemoveAt(currentRowIndex)
                        ' rwCnt counts the bill rows. After the decrement, rows from the removed
                        ' index up to rwCnt-1 get serial index+1. Removing the third of five rows
                        ' (index 2) leaves rwCnt at 4 and renumbers indexes 2 and 3 as 3 and 4.
                        rwCnt -= 1
                        For m As Integer = currentRowIndex To rwCnt - 1
                            .Rows(m).Cells(0).Value = m + 1
                        Next
                    End If

                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Square brackets are refused with a beep, and an apostrophe is replaced by a backtick before
    ''' it reaches the box.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub menuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this entry?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
                ' The order matters: stock is lowered and the purchase hidden while purchasenum
                ' still names this entry, and only then does NewEntry reset the form.
                StockDeleter()
                MoveToRestoreBin()
                NewEntry()
                MsgBox("Purchase Entry cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The subquery groups PURCHASEITEMS by item code, batch and purchase number and computes Stock
    ''' minus the summed UnitValue. The update writes that result to the ITEMS rows whose group
    ''' matches the purchase number. For example, stock 50 with 20 units on this purchase becomes
    ''' 30. Running it a second time subtracts again.
    ''' </summary>
    Private Sub StockDeleter()
        Dim connection As New SqlConnection
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd As SqlCommand
        connection.Open()
        cmd = connection.CreateCommand
        cmd.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, PURCHASEITEMS.PurchaseNumber, ITEMS.Stock, SUM(PURCHASEITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(PURCHASEITEMS.UnitValue) NewSum FROM ITEMS JOIN PURCHASEITEMS ON PURCHASEITEMS.ItemCode=ITEMS.ItemCode AND PURCHASEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, PURCHASEITEMS.PurchaseNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.PurchaseNumber LIKE @PurchaseNumber"
        ' If() turns a Nothing purchasenum into an empty string, so the parameter always carries a
        ' value.
        cmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        connection.Close()
    End Sub
    ''' <summary>
    ''' Setting Present to 0 keeps the purchase row but drops it from queries that filter on
    ''' Present=1, such as the balance in cmdDue_Click.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim connection As New SqlConnection
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd As SqlCommand
        connection.Open()
        cmd = connection.CreateCommand
        cmd.CommandText = "UPDATE PURCHASE SET Present=0 WHERE PurchaseNumber LIKE @PurchaseNumber"
        cmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        connection.Close()
    End Sub

    ''' <summary>
    ''' Enter moves focus to cmbSearch. Digits and backspace pass. A point passes only while the
    ''' text has none, and any other key is refused with a beep.
    ''' </summary>
    Private Sub txtDiscAll_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtDiscAll.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAll_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDiscAll.TextChanged
        ' The grand total is lblTotal minus the discount plus the round-off: 1,000.00 minus 25
        ' plus -0.50 gives 974.50.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, PRD)
    End Sub

    ''' <summary>
    ''' The TIN box accepts only ASCII letters, digits and backspace, and Enter jumps to
    ''' txtBillNumber.
    ''' </summary>
    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtTIN.KeyPress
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
    ''' <summary>
    ''' Digits, one point and a minus are accepted. A minus is not inserted at the caret; it is
    ''' prefixed to the text, and a second minus is refused.
    ''' </summary>
    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
            Exit Sub
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            ElseIf Asc(e.KeyChar) = 45 Then
                For i As Integer = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, i, 1) = "-" Then
                        e.Handled = True
                        Beep()
                        Exit Sub
                    End If
                Next
                ' The typed minus is suppressed because the one prepended on the next line
                ' replaces it, and Exit Sub skips the caret move.
                e.Handled = True

                txtRoundOff.Text = "-" & txtRoundOff.Text
                Exit Sub
            End If
        End If
        ' KeyPress runs before the character is inserted, so moving the caret to the end makes
        ' every accepted key append. This also undoes the caret returning to the start after the
        ' minus was prepended.
        txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, PRD)
    End Sub

    Private Sub lbltotal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblTotal.TextChanged
        ' With a percent above 0, the discount is recomputed through DiscPercentCalc. A blank or
        ' zero percent leaves a typed discount alone.
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then DiscPercentCalc()
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, PRD)
    End Sub

    ''' <summary>
    ''' With BoolDontAmountPaid False and chkAutoAmount checked, the grand total is split. When
    ''' AutoAmountCash is True, cash is the grand total minus the bank amount; otherwise, bank is
    ''' the grand total minus cash. If the other box already exceeds the total, the result is 0.00.
    ''' With a total of 974.50 and 500 in bank, cash becomes 474.50; with 1,000 in bank, cash
    ''' becomes 0.00.
    ''' </summary>
    Private Sub lblGrdTotal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblGrdTotal.TextChanged
        If BoolDontAmountPaid = False Then
            If chkAutoAmount.Checked Then
                If AutoAmountCash = True Then
                    If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                        txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD)
                    Else
                        txtAmountPaid.Text = "0.00"
                    End If
                Else
                    If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                        txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD)
                    Else
                        txtBankPaid.Text = "0.00"
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This is the same filter as txtDiscAll but without Enter handling, so Enter is refused with a
    ''' beep like any other non-numeric key.
    ''' </summary>
    Private Sub txtAmountPaid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtAmountPaid.Text)
                    If Mid(txtAmountPaid.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtBankPaid_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBankPaid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtBankPaid.Text)
                    If Mid(txtBankPaid.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The balance is the supplier's summed debits minus summed credits, shown in a message box; a
    ''' positive figure means the debits are larger.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim connection As New SqlConnection
        Dim Balance As Double = 0
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim cmd As SqlCommand
        Dim DR As SqlDataReader
        connection.Open()
        cmd = connection.CreateCommand
        ' Purchases count their total as a debit and the amount paid as a credit. Returns are the
        ' reverse. PAYMENT rows add their Amount to one side according to CrDr. Only purchases and
        ' returns with Present=1 are included.
        cmd.CommandText = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM(" & _
                            "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM PURCHASE WHERE Name = @Name AND Present=1 UNION ALL " & _
                            "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM RETURNPURCHASE WHERE Name = @Name AND Present=1 UNION ALL " & _
                            "SELECT DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Credit' UNION ALL " & _
                            "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Debit')X GROUP BY Name"
        ' The name is matched with =, so characters in the combo text match only themselves.
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        DR = cmd.ExecuteReader : cmd.Dispose()
        ' When the name has no matching rows, the query returns nothing and the balance stays 0.
        If DR.Read Then
            Balance = DR("DebitTotal") - DR("CreditTotal")
        End If
        DR.Close()
        connection.Close()
        MsgBox("Balance (" & cur & ") : " & FormatNumber(Balance, PRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub
End Class
