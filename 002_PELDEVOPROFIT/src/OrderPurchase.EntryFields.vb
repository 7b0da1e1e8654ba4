' Handles the entry-side events of the purchase order form: keystroke filters on the input boxes,
' removing item rows, and keeping the totals current. The item grid dgbill feeds a single-row
' footer grid and lblTotal. Deleting a row subtracts its cells from those totals. Any change to
' lblTotal, the discount amount, the discount percentage or the round-off recomputes lblGrdTotal
' as total minus discount plus round-off. Other handlers each open their own SQL Server connection
' from ServerName and DBName to mark the order cancelled, show a distributor's balance, fill the
' barcode list or load contact details.
Imports System.Data.SqlClient
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clicking column 0, which also holds the row's serial number, deletes the row after
    ''' confirmation. Commas are stripped before Val because the cells hold formatted numbers, and
    ''' Val stops at the first comma, so "1,250.00" would read as 1. Any exception ends the handler
    ''' without a message.
    ''' </summary>
    Private Sub dgbill_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim row As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    Select Case MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record")
                        Case MsgBoxResult.Yes
                            With .CurrentRow
                                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(6).Value).Replace(",", "")), QtyDecimal)
                                ' Footer cell 8 holds the sum of quantity times rate, so the row's
                                ' product is removed: quantity 3 at 40.00 lowers it by 120.00.
                                footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(6).Value).Replace(",", "")) * Val(Convert.ToString(.Cells(8).Value).Replace(",", "")), PRD)
                                footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(12).Value).Replace(",", "")), PRD)
                                footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(13).Value).Replace(",", "")), PRD)
                                footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(15).Value).Replace(",", "")), PRD)
                                footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(17).Value).Replace(",", "")), PRD)
                                footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(18).Value).Replace(",", "")), PRD)
                                ' Lowering lblTotal raises its TextChanged handler, which
                                ' refreshes the grand total.
                                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(Convert.ToString(.Cells(18).Value).Replace(",", "")), PRD)
                            End With
                            .Rows.RemoveAt(row)
                            ' rwCnt counts the filled rows and is reduced before renumbering, so
                            ' the loop stops at the last filled row and serials stay 1-based and
                            ' gapless, e.g. deleting row index 1 of 4 relabels the old rows 3 and
                            ' 4 as 2 and 3.
                            rwCnt = rwCnt - 1
                            For ctr = row To rwCnt - 1
                                .Rows(ctr).Cells(0).Value = ctr + 1
                            Next
                    End Select
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        ' Square brackets are refused, and an apostrophe is replaced by a backtick rather than
        ' refused, so typing continues.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub menuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuDelete.Click
        ' The prompt appears only while the menu item is enabled; after a Yes the order is
        ' flagged, the form is reset through NewEntry, and a message confirms it.
        If menuDelete.Enabled = True Then
            Select Case MsgBox("Are you sure want to cancel this Purchase Order?", MsgBoxStyle.YesNo, "Cancel Confirmation")
                Case MsgBoxResult.Yes
                    MoveToRestoreBin()
                    NewEntry()
                    MsgBox("Purchase Order cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Cancels by setting Present to 0, so the order rows stay in the table. LIKE without wildcards
    ''' compares like equality, but a PONum containing % or _ would match further rows. Nothing in
    ''' PONum is sent as an empty string.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Using conSales As New SqlConnection
        conSales.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conSales.Open()
        Dim cmdSales As SqlCommand = conSales.CreateCommand
        cmdSales.CommandText = "UPDATE PURCHASEORDER SET Present=0 WHERE PONumber LIKE @PONumber"
        cmdSales.Parameters.AddWithValue("@PONumber", If(PONum, ""))
        cmdSales.ExecuteNonQuery()
        cmdSales.Dispose()
        conSales.Close()
        End Using
    End Sub

    Private Sub txtDiscAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress
        ' Allows digits, backspace and one decimal point; Enter moves focus to cmbSearch. The
        ' point test scans the whole text, so a point is refused even when the existing one is
        ' selected for overwrite.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True : Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For ctr = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, ctr, 1) = "." Then
                        e.Handled = True : Beep() : Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAll_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAll.TextChanged
        ' Example: total 1,000.00, discount 50 and round-off -0.50 give 949.50.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString(), PRD)
    End Sub


    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        ' Allows only ASCII letters, digits and backspace; Enter moves focus to the address box.
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True : Beep()
            End If
        End If
    End Sub


    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Enter leaves at once, so the caret move at the end does not run for it.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
            Exit Sub
        End If
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            ' Allows digits, backspace, one decimal point and one minus sign.
            If Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True : Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For ctr = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, ctr, 1) = "." Then
                        e.Handled = True : Beep() : Exit For
                    End If
                Next
            ElseIf Asc(e.KeyChar) = 45 Then
                For ctr = 1 To Len(txtRoundOff.Text)
                    If Mid(txtRoundOff.Text, ctr, 1) = "-" Then
                        e.Handled = True : Beep() : Exit Sub
                    End If
                Next
                ' The typed minus is suppressed and prepended instead, so the sign always leads
                ' wherever the caret is: "2.5" becomes "-2.5". A second minus is refused.
                e.Handled = True
                txtRoundOff.Text = "-" & txtRoundOff.Text
                Exit Sub
            End If
        End If
        ' Puts the caret at the end so an accepted character is appended.
        txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString(), PRD)
    End Sub

    Private Sub lbltotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        ' A percentage above 0 recomputes the discount through DiscPercentCalc whenever the total
        ' changes. With 0 or an empty box, a typed discount amount is kept.
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then
            DiscPercentCalc()
        End If
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim().Replace(",", "")).ToString(), PRD)
    End Sub

    ''' <summary>
    ''' Shows debit minus credit for the name in cmbname across four sources. Purchases add Total as
    ''' debit and amounts paid as credit. Returns swap those roles. Payments count by their CrDr
    ''' label. Example: a 10,000 purchase with 6,000 paid plus a 1,000 return with nothing paid
    ''' gives debit 10,000 and credit 7,000, so 3,000. With no rows, 0 is shown.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim conBalance As New SqlClient.SqlConnection
        Dim Debit As Double = 0
        Dim cmdGetInfo As SqlClient.SqlCommand
        Dim drRead As SqlClient.SqlDataReader = Nothing
        conBalance.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        ' The connection opens before the Try, so the Finally only closes what was opened; the
        ' reader is closed before the connection.
        conBalance.Open()
        Try
        cmdGetInfo = conBalance.CreateCommand

        Dim SQL1 = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        Dim SQL2 = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM PURCHASE WHERE Name = @Name AND Present=1 UNION ALL "
        Dim SQL3 = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM RETURNPURCHASE WHERE Name = @Name AND Present=1 UNION ALL "
        Dim SQL7 = "SELECT DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Credit' UNION ALL "
        Dim SQL8 = "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Debit')X GROUP BY Name"

        cmdGetInfo.CommandText = SQL1 & SQL2 & SQL3 & SQL7 & SQL8
        cmdGetInfo.Parameters.AddWithValue("@Name", cmbname.Text.Trim())
        drRead = cmdGetInfo.ExecuteReader : cmdGetInfo.Dispose()
        If drRead.Read Then
            Debit = drRead("DebitTotal") - drRead("CreditTotal")
        End If
        Finally
            If drRead IsNot Nothing Then drRead.Close()
            conBalance.Close()
        End Try

        MsgBox("Balance (" & cr & ") : " & FormatNumber(Debit, PRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim() & "]")
    End Sub

    ''' <summary>
    ''' Closing and reshowing BarCodeGen starts its list empty; an error from Close is ignored so
    ''' Show still runs.
    ''' </summary>
    Private Sub menuBarCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuBarCode.Click
        Dim conBarCode As New SqlClient.SqlConnection
        Dim cmdBarCode As SqlClient.SqlCommand
        Dim drRead As SqlClient.SqlDataReader = Nothing
        Try
            BarCodeGen.Close()
        Catch ex As Exception
        End Try
        BarCodeGen.Show()

        conBarCode.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conBarCode.Open()
        Try
        cmdBarCode = conBarCode.CreateCommand

        With dgbill
            For ctr = 0 To .Rows.Count - 1
                ' Each grid row with an item code in cell 1 is looked up; rows with no match in
                ' ITEMS add nothing.
                If Not IsNothing(.Rows(ctr).Cells(1).Value) Then
                    cmdBarCode.CommandText = "SELECT * FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                    ' The same command is reused per row, so parameters are cleared first or a
                    ' second @ItemCode would be added.
                    cmdBarCode.Parameters.Clear()
                    cmdBarCode.Parameters.AddWithValue("@ItemCode", .Rows(ctr).Cells(1).Value.ToString)
                    drRead = cmdBarCode.ExecuteReader : cmdBarCode.Dispose()
                    If drRead.Read = True Then
                        BarCodeGen.dgPrint.Rows.Add("Delete", drRead("Name") & " - " & drRead("ItemSpec").ToString, drRead("ItemCode"), _
                        FormatNumber(drRead("MRP"), PRD), FormatNumber(drRead("SalesPrice"), PRD), Val(.Rows(ctr).Cells(6).Value.ToString.Replace(",", "")) \ 1)
                        BarCodeGen.lblTotCount.Text = Val(BarCodeGen.lblTotCount.Text) + Val(.Rows(ctr).Cells(6).Value.ToString.Replace(",", "")) \ 1
                    End If
                    ' Closing the reader each pass lets the next ExecuteReader run on the same
                    ' connection.
                    drRead.Close()
                End If
            Next
        End With
        Finally
            If drRead IsNot Nothing Then drRead.Close()
            conBarCode.Close()
        End Try
    End Sub

    Private Sub cmdLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        ' Runs only for a non-blank contact number. ContactGen stays True while the boxes are
        ' rewritten and is reset at the end.
        If txtcontact.Text.Trim <> "" Then
            ContactGen = True
            Dim conLoadContact As New SqlClient.SqlConnection
            Dim cmdLoadContact As SqlClient.SqlCommand
            Dim drRead As SqlClient.SqlDataReader

            conLoadContact.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            conLoadContact.Open()
            cmdLoadContact = conLoadContact.CreateCommand

            ' Distributors and past purchases are both searched, and only the first row read is
            ' used; with UNION ALL and no ORDER BY, which of several matches comes first is not
            ' fixed.
            cmdLoadContact.CommandText = "SELECT Name, TIN, Address, Area, ContactNumber FROM " & _
            "(SELECT Name, TIN, Address, Area, ContactNumber FROM DISTRIBUTOR WHERE ContactNumber LIKE @Contact UNION ALL " & _
            "SELECT Name, TIN,  Address, Area, ContactNumber FROM PURCHASE WHERE ContactNumber LIKE @Contact)X"
            cmdLoadContact.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)

            drRead = cmdLoadContact.ExecuteReader : cmdLoadContact.Dispose()
            ' The boxes are cleared before reading, so with no match they stay blank, including
            ' the typed contact number, and grpExisting stays hidden.
            txtTIN.Text = "" : txtcontact.Text = "" : txtadd.Text = "" : cmbArea.Text = "" : grpExisting.Visible = False
            If drRead.Read = True Then
                txtTIN.Text = drRead("TIN").ToString
                txtcontact.Text = drRead("ContactNumber").ToString
                txtadd.Text = drRead("Address").ToString
                cmbArea.Text = drRead("Area").ToString
                grpExisting.Visible = True
            End If
            drRead.Close() : conLoadContact.Close()
            ContactGen = False
        End If
    End Sub

    Private Sub txtDiscAllPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        ' Uses the same digit, single-point and Enter rules as the discount amount box.
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True : Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For ctr = 1 To Len(txtDiscAllPercent.Text)
                    If Mid(txtDiscAllPercent.Text, ctr, 1) = "." Then
                        e.Handled = True : Beep() : Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAllPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        ' Each edit recalculates the discount amount, whose TextChanged then refreshes the grand
        ' total.
        DiscPercentCalc()
    End Sub
    ''' <summary>
    ''' The discount is a percentage of footer cell 18 when the VAT method is "Inclusive", otherwise
    ''' of cell 13. Example: 10 percent of 2,000.00 sets txtDiscAll to 200.00. A blank percentage
    ''' gives 0.00.
    ''' </summary>
    Private Sub DiscPercentCalc()
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        Else
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        End If
    End Sub
End Class
