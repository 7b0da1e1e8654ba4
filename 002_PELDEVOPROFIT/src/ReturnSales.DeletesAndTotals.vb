' Manages the return-sales form's line deletion, running totals, cancellation and keystroke
' filtering. Deleting a grid line subtracts its values from the footer row and lblTotal. That
' change cascades through TextChanged handlers: lblTotal, then lblGrdTotal, then the automatic
' cash or bank amount. Cancelling calls StockDeleter, MoveToRestoreBin and NewEntry in that order.
' The two database steps each open their own SQL Server connection and select rows by SRNum.
Imports DGVfooter_Basic
Imports System
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click removes a line only when it lands in column 0 and the user answers Yes. Any
    ''' exception is swallowed, so a null cell can leave the footer partly reduced with no message.
    ''' </summary>
    Private Sub dgbill_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With Me.dgbill
                Dim currentRowIndex As Integer = .CurrentCell.RowIndex
                If (.CurrentCell.ColumnIndex = 0 AndAlso (MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record")) = MsgBoxResult.Yes) Then
                    With .CurrentRow
                        ' Totals are held as formatted text, so commas are stripped before Val,
                        ' which would otherwise stop at the first comma ("1,200" gives 1).
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString().Replace(",", "")), QtyDecimal)
                        ' Footer column 8 drops by quantity times rate rather than by a stored
                        ' line amount. For example, quantity 2 and rate 50.00 take 100.00 off it.
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(.Cells(6).Value.ToString().Replace(",", "")) * Val(.Cells(8).Value.ToString().Replace(",", ""))), SRD)
                        footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString().Replace(",", "")), SRD)
                        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString().Replace(",", "")), SRD)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString().Replace(",", "")), SRD)
                        footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString().Replace(",", "")), SRD)
                        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(.Cells(17).Value.ToString().Replace(",", "")), SRD)
                        ' Lowering lblTotal fires lbltotal_TextChanged, which recomputes the grand
                        ' total and, through it, the automatic payment amount.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(17).Value.ToString().Replace(",", "")), SRD)

                        ' A non-blank column 18 is copied to dgDeduct with the line's columns 1
                        ' and 4 before the row disappears, so that data survives the deletion.
                        If .Cells(18).Value IsNot Nothing AndAlso .Cells(18).Value.ToString().Trim() <> "" Then
                            Me.dgDeduct.Rows.Add(.Cells(1).Value.ToString(), .Cells(4).Value.ToString(), .Cells(18).Value.ToString().Trim().Replace(",", ""))
                        End If
                    End With
                    ' Removal happens after the With block ends, because CurrentRow would refer to
                    ' the row being removed.
                    .Rows.RemoveAt(currentRowIndex)
                    rwCnt = rwCnt - 1
                    ' Rows after the deleted one are renumbered from their index. Deleting index 1
                    ' of four rows makes rwCnt 3 and rewrites serials 2 and 3 at indexes 1 and 2.
                    For index = currentRowIndex To rwCnt - 1 Step 1
                        Me.dgbill.Rows(index).Cells(0).Value = index + 1
                    Next
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Square brackets are refused with a beep, and an apostrophe is swapped for a backtick, so
    ''' this box never receives a single quote.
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
    ''' There is no transaction across the steps. If MoveToRestoreBin throws, the stock reduction
    ''' from StockDeleter has already been committed.
    ''' </summary>
    Private Sub menuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDelete.Click
        If Me.menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this entry?", vbYesNo, "Cancel Confirmation") = vbYes Then
                StockDeleter()
                MoveToRestoreBin()
                NewEntry()
                MsgBox("Credit Note cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lowers ITEMS.Stock by the summed UnitValue of this return's lines for each ItemCode and
    ''' Batch pair. For example, stock 30 with lines of 4 and 6 becomes 20.
    ''' </summary>
    Private Sub StockDeleter()
        Dim CN As New SqlClient.SqlConnection
        CN.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\" & "SQLEXPRESS;Database=" & DBName & ";" & "User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        CN.Open()
        Try
        Dim CMD As SqlClient.SqlCommand = CN.CreateCommand

        ' The inner query groups every return's lines by item, batch and return number. The outer
        ' WHERE then keeps only the groups for @SRNum, so other returns never touch the update.
        CMD.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(" _
                        & "SELECT ITEMS.ItemCode, ITEMS.Batch, RETURNSALESITEMS.ReturnSalesNumber, ITEMS.Stock, SUM(RETURNSALESITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(RETURNSALESITEMS.UnitValue) NewSum " _
                        & "FROM ITEMS JOIN RETURNSALESITEMS ON RETURNSALESITEMS.ItemCode=ITEMS.ItemCode AND RETURNSALESITEMS.Batch=ITEMS.Batch " _
                        & "GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, RETURNSALESITEMS.ReturnSalesNumber" _
                        & ") T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.ReturnSalesNumber LIKE @SRNum"
        ' A Nothing SRNum is sent as an empty string. Because the match uses LIKE, any % or _
        ' inside SRNum acts as a wildcard.
        CMD.Parameters.AddWithValue("@SRNum", If(SRNum, ""))
        CMD.ExecuteNonQuery()

        CMD.Dispose()
        Finally
        CN.Close()
        End Try
    End Sub
    ''' <summary>
    ''' This is a soft delete: the row stays, but cmdDue_Click sums only rows with Present=1, so a
    ''' cancelled return stops counting toward the balance.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim CN As New SqlClient.SqlConnection
        CN.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\" & "SQLEXPRESS;Database=" & DBName & ";" & "User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        CN.Open()
        Try
        Dim CMD As SqlClient.SqlCommand = CN.CreateCommand
        CMD.CommandText = "UPDATE RETURNSALES SET Present=0 WHERE ReturnSalesNumber LIKE @SRNum"
        CMD.Parameters.AddWithValue("@SRNum", If(SRNum, ""))
        CMD.ExecuteNonQuery()
        CMD.Dispose()
        Finally
        CN.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Grand total = total − discount − redeem + round-off. For example, 2,000.00 − 100 − 50 +
    ''' (−0.25) gives 1,849.75. The same formula appears in three handlers and must stay identical
    ''' in each.
    ''' </summary>
    Private Sub txtDiscAll_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscAll.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim().Replace(",", "")) - Val(lblRedeem.Text.Trim().Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString()), SRD)
    End Sub

    ''' <summary>
    ''' Enter moves focus to cmbSearch. Otherwise only digits, backspace, one dot and a leading
    ''' minus are allowed.
    ''' </summary>
    Private Sub txtRoundOff_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If (e.KeyChar = Chr(13)) Then 'if enter key is pressed
            Me.cmbSearch.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then 'integers from 0 to 9
                If Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = 46 Then
                    Dim i As Integer
                    For i = 1 To Len(Me.txtRoundOff.Text)
                        If Mid(Me.txtRoundOff.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                ElseIf Asc(e.KeyChar) = 45 Then
                    Dim i As Integer
                    For i = 1 To Len(Me.txtRoundOff.Text)
                        If Mid(Me.txtRoundOff.Text, i, 1) = "-" Then
                            e.Handled = True
                            Beep()
                            Exit Sub
                        End If
                    Next
                    e.Handled = True
                    Me.txtRoundOff.Text = "-" & Me.txtRoundOff.Text
                    Exit Sub
                End If
            End If
            ' The caret is forced to the end before the key is applied, so a digit is always
            ' appended rather than inserted mid-text.
            Me.txtRoundOff.Select(Me.txtRoundOff.Text.Length, Me.txtRoundOff.Text.Length)
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim().Replace(",", "")) - Val(lblRedeem.Text.Trim().Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString()), SRD)
    End Sub

    ''' <summary>
    ''' Only ASCII letters, digits and backspace are accepted, and Enter moves focus to
    ''' txtBillNumber.
    ''' </summary>
    Private Sub txtTIN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If (e.KeyChar = Chr(13)) Then 'if enter key is pressed
            Me.txtBillNumber.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) _
                And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    
    ''' <summary>
    ''' A percent above zero has DiscPercentCalc work the discount amount out again, so 2,000.00
    ''' at 5 becomes 100.00. At zero, a typed amount is kept.
    ''' </summary>
    Private Sub lbltotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        If Val(txtDiscAllPercent.Text.Trim().Replace(",", "")) > 0 Then
            DiscPercentCalc()
        End If

        ' The grand total is recomputed even when no percent is set, so a change to the total
        ' alone still reaches lblGrdTotal.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim().Replace(",", "")) - Val(lblRedeem.Text.Trim().Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString()), SRD)

    End Sub


    ''' <summary>
    ''' Fills the complementary payment box unless BoolDontAmountPaid is set. In cash mode, cash =
    ''' grand − bank; for example, 1,849.75 with 1,000.00 by bank gives 849.75. When the other
    ''' amount exceeds the grand total, the filled box becomes 0.00.
    ''' </summary>
    Private Sub lblGrdTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGrdTotal.TextChanged
        If BoolDontAmountPaid = False Then
            If chkAutoAmount.Checked = True Then
                If AutoAmountCash = True Then
                    If Val(lblGrdTotal.Text.Trim().Replace(",", "")) >= Val(txtBankPaid.Text.Trim().Replace(",", "")) Then
                        txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim().Replace(",", "")) - Val(txtBankPaid.Text.Trim().Replace(",", "")), SRD)
                    Else
                        txtAmountPaid.Text = "0.00"
                    End If

                Else
                    If Val(lblGrdTotal.Text.Trim().Replace(",", "")) >= Val(txtAmountPaid.Text.Trim().Replace(",", "")) Then
                        ' Writing txtBankPaid fires its TextChanged handler, which shows or hides
                        ' the txtNr field.
                        txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim().Replace(",", "")) - Val(txtAmountPaid.Text.Trim().Replace(",", "")), SRD)
                    Else
                        txtBankPaid.Text = "0.00"
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, backspace and at most one dot, with no minus. The dot check scans the whole
    ''' text, so a dot is refused even when the existing dot is selected for overwrite.
    ''' </summary>
    Private Sub txtAmountPaid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim i As Integer
                For i = 1 To Len(Me.txtAmountPaid.Text)
                    If Mid(Me.txtAmountPaid.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same digit-and-single-dot rule as txtAmountPaid.
    ''' </summary>
    Private Sub txtBankPaid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankPaid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim i As Integer
                For i = 1 To Len(Me.txtBankPaid.Text)
                    If Mid(Me.txtBankPaid.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the party's balance as credit minus debit. An invoice credits its total and debits the
    ''' amount paid; a return does the reverse; receipts follow CrDr. For example, an invoice of
    ''' 5,000 with 3,000 paid, plus an unpaid return of 500, gives 5,000 − 3,500 = 1,500.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim CN As New SqlClient.SqlConnection
        Dim Bal As Double = 0.0
        
        CN.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\" & "SQLEXPRESS;Database=" & DBName & ";" & "User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        CN.Open()
        Dim CMD As SqlClient.SqlCommand = CN.CreateCommand
        Dim DReader As SqlClient.SqlDataReader = Nothing
        Try
        Dim SQl As String = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM(" _
                                    & "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 UNION ALL " _
                                    & "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 UNION ALL " _
                                    & "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Debit' UNION ALL " _
                                    & "SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Credit'" _
                                    & ")X GROUP BY Name"

        CMD.CommandText = SQl
        ' The name goes through LIKE and the query groups by Name, so a pattern can match several
        ' names. Only the first group read is used.
        CMD.Parameters.AddWithValue("@Name", cmbname.Text.Trim())
        DReader = CMD.ExecuteReader()
        CMD.Dispose()
        If DReader.Read() Then
           
            ' If no row matches, Bal keeps its 0.0 starting value and the message shows zero.
            Bal = DReader("CreditTotal") - DReader("DebitTotal")
        End If
        Finally
        If DReader IsNot Nothing Then DReader.Close()
        CN.Close()
        End Try
        MsgBox("Balance (" & cur & ") : " & FormatNumber(Bal, SRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim() & "]")
    End Sub
    Private Sub txtDesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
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
    ''' Any positive bank amount shows the reference-number field. Val stops at a comma, but "1,000"
    ''' still yields 1, which is enough for this test.
    ''' </summary>
    Private Sub txtBankPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankPaid.TextChanged
        If Val(txtBankPaid.Text.Trim()) > 0 Then
            lblNr.Visible = True
            txtNr.Visible = True
        Else
            lblNr.Visible = False
            txtNr.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to cmbSearch, and the same bracket and apostrophe rules as txtadd then
    ''' apply.
    ''' </summary>
    Private Sub txtNr_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress
        If (e.KeyChar = Chr(13)) Then
            Me.cmbSearch.Focus()
            e.Handled = True
        End If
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
End Class
