' Handles the customer fields, line deletion, totals and payment split of the ReturnPurchase
' debit-note form, and cancels a saved debit note. Typing a name looks up matching DISTRIBUTOR and
' PURCHASE records to prefill contact details. KeyPress handlers limit what each box accepts and
' move focus on Enter. Totals flow as a chain: deleting a grid line lowers the footer sums and
' lblTotal; a change to lblTotal, the discount or the round-off recomputes lblGrdTotal; and that
' change refills the cash or bank amount. Cancelling adds returned quantities back to ITEMS stock,
' flags the RETURNPURCHASE row as not present, then calls NewEntry.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.ControlChars
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter leaves the name box only when a non-blank name is typed. Brackets and the ampersand
    ''' are refused, and an apostrophe is swapped for a backtick before it reaches the text.
    ''' </summary>
    Private Sub cmbname_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not cmbname.Text.Trim = "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change, so the title and the lookup in DistNameGen follow each keystroke.
    ''' </summary>
    Private Sub cmbname_TextChanged(sender As Object, e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text + " - DEBIT NOTE"
        DistNameGen()
    End Sub
    ''' <summary>
    ''' Skipped entirely while ContactGen is True. The name text is passed as the LIKE pattern with
    ''' no added wildcards, so it matches whole names unless the user types % or _ themselves. Rows
    ''' from DISTRIBUTOR and PURCHASE are combined, and only the first row read is used.
    ''' </summary>
    Private Sub DistNameGen()
        If ContactGen = False Then
            Dim cmdSQL As SqlCommand
            Dim myReader As SqlDataReader
            Dim MyConnection1 As SqlConnection
            MyConnection1 = New SqlConnection
            MyConnection1.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
            MyConnection1.Open()
            cmdSQL = MyConnection1.CreateCommand
            cmdSQL.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area FROM (SELECT Name, TIN, ContactNumber, Address, Area FROM DISTRIBUTOR WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area FROM PURCHASE WHERE Name LIKE @Name)X"
            cmdSQL.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            myReader = cmdSQL.ExecuteReader()
            cmdSQL.Dispose()
            ' The fields are cleared and grpExisting hidden before reading, so a name with no
            ' match leaves blank details rather than those of the previous match.
            txtTIN.Text = ""
            txtcontact.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False
            If myReader.Read Then
                txtTIN.Text = myReader("TIN").ToString
                txtcontact.Text = myReader("ContactNumber").ToString
                txtadd.Text = myReader("Address").ToString
                cmbArea.Text = myReader("Area").ToString
                grpExisting.Visible = True
            End If
            myReader.Close()
            MyConnection1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits, '+' (code 43) and backspace; Enter moves on to the TIN box.
    ''' </summary>
    Private Sub txtcontact_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Column 0 holds the line serial number and also acts as the delete trigger. On confirmation
    ''' the line's values are subtracted from the matching footer cells before the row is removed,
    ''' so the footer keeps matching the remaining lines.
    ''' </summary>
    Private Sub dgbill_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim I1 As Integer
                Dim x1 As Integer
                I1 = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = vbYes Then
                        Dim dgroww As System.Windows.Forms.DataGridViewRow
                        dgroww = .CurrentRow
                        ' Commas are stripped before Val because Val stops at the first comma, so
                        ' "1,234.50" would otherwise read as 1. Footer cell 6 sums cell 6 and is
                        ' formatted with QtyDecimal places; the money cells use PRD places.
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(6).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(6).Value).Replace(",", "")), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        ' Footer cell 8 holds a sum of cell 6 times cell 8, so that product is
                        ' subtracted: a quantity of 3 at 12.50 removes 37.50.
                        footer.Rows(0).Cells(8).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(8).Value).Replace(",", "")) - (Val(Convert.ToString(dgroww.Cells(6).Value).Replace(",", "")) * Val(Convert.ToString(dgroww.Cells(8).Value).Replace(",", ""))), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        footer.Rows(0).Cells(10).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(10).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(10).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        footer.Rows(0).Cells(11).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(11).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(11).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        footer.Rows(0).Cells(13).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(13).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(13).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        footer.Rows(0).Cells(15).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(15).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(15).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                        footer.Rows(0).Cells(16).Value = FormatNumber(Val(Convert.ToString(footer.Rows(0).Cells(16).Value).Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(16).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                        ' Cell 16 is also taken off lblTotal. That change fires
                        ' lbltotal_TextChanged and, through it, the grand total and the payment
                        ' split.
                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(Convert.ToString(dgroww.Cells(16).Value).Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        ' A non-blank cell 17 is carried into dgDeduct together with the values of
                        ' cells 1 and 4, with commas removed.
                        If Not Convert.ToString(dgroww.Cells(17).Value).Trim = "" Then
                            dgDeduct.Rows.Add(Convert.ToString(dgroww.Cells(1).Value), Convert.ToString(dgroww.Cells(4).Value), Convert.ToString(dgroww.Cells(17).Value).Trim.Replace(",", ""))
                        End If
                        dgroww = Nothing
                        .Rows.RemoveAt(I1)
                        ' After removal the rows below shift up one index and are renumbered:
                        ' deleting index 1 of four lines sets rwCnt to 3 and relabels indexes 1
                        ' and 2 as 2 and 3.
                        rwCnt -= 1
                        For x1 = I1 To (rwCnt - 1)
                            .Rows.Item(x1).Cells(0).Value = x1 + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the name box, the address accepts '&amp;'. Only brackets are refused, and apostrophes
    ''' become backticks.
    ''' </summary>
    Private Sub txtadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' StockDeleter and MoveToRestoreBin both select by PRNum and run in that order before NewEntry
    ''' is called.
    ''' </summary>
    Private Sub menuDelete_Click(sender As System.Object, e As System.EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this entry?", vbYesNo, "Cancel Confirmation") = vbYes Then
                StockDeleter()
                MoveToRestoreBin()
                NewEntry()
                MsgBox("Debit Note cancelled successfully.", vbInformation, "Cancelled")
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each ITEMS row matched by ItemCode and Batch to lines of the return numbers matching
    ''' PRNum, the grouped subquery adds the summed UnitValue of those lines to Stock. With Stock 10
    ''' and two lines of 2 and 3, Stock becomes 15. A Nothing PRNum is passed as an empty pattern.
    ''' </summary>
    Private Sub StockDeleter()
        Dim MyConnection1 As SqlConnection
        Dim cmdSQL As SqlCommand
        MyConnection1 = New SqlConnection
        MyConnection1.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        MyConnection1.Open()
        cmdSQL = MyConnection1.CreateCommand
        cmdSQL.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, RETURNPURCHASEITEMS.ReturnPurchaseNumber, ITEMS.Stock, SUM(RETURNPURCHASEITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(RETURNPURCHASEITEMS.UnitValue) NewSum FROM ITEMS JOIN RETURNPURCHASEITEMS ON RETURNPURCHASEITEMS.ItemCode=ITEMS.ItemCode AND RETURNPURCHASEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, RETURNPURCHASEITEMS.ReturnPurchaseNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.ReturnPurchaseNumber LIKE @PRNum"
        cmdSQL.Parameters.AddWithValue("@PRNum", If(PRNum, ""))
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        MyConnection1.Close()
    End Sub
    ''' <summary>
    ''' Sets Present to 0 rather than deleting, so the debit note and its lines stay in the tables.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim MyConnection1 As SqlConnection
        Dim cmdSQL As SqlCommand
        MyConnection1 = New SqlConnection
        MyConnection1.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        MyConnection1.Open()
        cmdSQL = MyConnection1.CreateCommand
        cmdSQL.CommandText = "UPDATE RETURNPURCHASE SET Present=0 WHERE ReturnPurchaseNumber LIKE @PRNum"
        cmdSQL.Parameters.AddWithValue("@PRNum", If(PRNum, ""))
        cmdSQL.ExecuteNonQuery()
        cmdSQL.Dispose()
        MyConnection1.Close()
    End Sub
    ''' <summary>
    ''' Allows digits, backspace and a single decimal point; a second '.' is refused by scanning the
    ''' existing text. Enter jumps to cmbSearch.
    ''' </summary>
    Private Sub txtDiscAll_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress
        Dim n As Integer
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For n = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, n, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The grand total is the total minus the flat discount plus the round-off: 1,000.00 minus 50
    ''' plus -0.40 gives 949.60, formatted with PRD decimals. The same formula appears in the
    ''' round-off and total handlers.
    ''' </summary>
    Private Sub txtDiscAll_TextChanged(sender As Object, e As System.EventArgs) Handles txtDiscAll.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub
    ''' <summary>
    ''' Only ASCII letters (codes 65-90 and 97-122), digits and backspace pass; Enter moves to
    ''' txtBillNumber.
    ''' </summary>
    Private Sub txtTIN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBillNumber.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Digits, backspace, one decimal point and one minus sign are allowed. A minus is never typed
    ''' where the caret is; it is prefixed to the text, so "12" becomes "-12", and that change fires
    ''' txtRoundOff_TextChanged.
    ''' </summary>
    Private Sub txtRoundOff_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        Dim n As Integer
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not Asc(e.KeyChar) = 45 And Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = 46 Then
                    For n = 1 To Len(txtRoundOff.Text)
                        If Mid(txtRoundOff.Text, n, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                ElseIf Asc(e.KeyChar) = 45 Then
                    For n = 1 To Len(txtRoundOff.Text)
                        If Mid(txtRoundOff.Text, n, 1) = "-" Then
                            e.Handled = True
                            Beep()
                            Exit Sub
                        End If
                    Next
                    e.Handled = True
                    txtRoundOff.Text = "-" & txtRoundOff.Text
                    Exit Sub
                End If
            End If
            ' Moves the caret to the end before the accepted key is inserted, so each digit or
            ' point is appended after the existing text.
            txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
        End If
    End Sub
    Private Sub txtRoundOff_TextChanged(sender As Object, e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub
    Private Sub lbltotal_TextChanged(sender As Object, e As System.EventArgs) Handles lblTotal.TextChanged
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then
            ' The percentage discount is recomputed through DiscPercentCalc, from the same footer
            ' cell as when the percentage is typed.
            DiscPercentCalc()
        End If
        ' The grand total is computed after DiscPercentCalc, so it reads whatever discount that
        ' call leaves in txtDiscAll.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub
    ''' <summary>
    ''' When BoolDontAmountPaid is False and chkAutoAmount is checked, the side picked by
    ''' AutoAmountCash takes the balance. With AutoAmountCash True, the cash box gets the grand
    ''' total minus the bank amount; otherwise the bank box gets the grand total minus the cash
    ''' amount.
    ''' </summary>
    Private Sub lblGrdTotal_TextChanged(sender As Object, e As System.EventArgs) Handles lblGrdTotal.TextChanged
        If BoolDontAmountPaid = False Then
            If chkAutoAmount.Checked = True Then
                If AutoAmountCash = True Then
                    ' The balance never goes negative. A grand total of 500 with a bank amount of
                    ' 200 gives cash 300.00; with a bank amount of 600, cash becomes the literal
                    ' "0.00", which is not formatted with PRD.
                    If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                        txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Else
                        txtAmountPaid.Text = "0.00"
                    End If
                Else
                    If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                        txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Else
                        txtBankPaid.Text = "0.00"
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Digits, backspace and one decimal point only. Enter (code 13) is below 48 and is refused
    ''' with a beep, so this box has no Enter navigation.
    ''' </summary>
    Private Sub txtAmountPaid_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        Dim n As Integer
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For n = 1 To Len(txtAmountPaid.Text)
                    If Mid(txtAmountPaid.Text, n, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rules as the cash box: digits, backspace and a single decimal point, with Enter
    ''' refused.
    ''' </summary>
    Private Sub txtBankPaid_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankPaid.KeyPress
        Dim n As Integer
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For n = 1 To Len(txtBankPaid.Text)
                    If Mid(txtBankPaid.Text, n, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
