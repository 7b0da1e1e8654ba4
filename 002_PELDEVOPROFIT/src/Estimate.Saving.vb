' Holds the saving side of the estimate and quotation form: a customer balance lookup, filling
' customer details from a contact number, and three menu actions that store the document, the last
' two then calling printer. The three menu handlers share one sequence: confirm an empty grid,
' require a name, normalise the discount and round-off boxes, call patsaver when chkCust is
' ticked, spread any overall discount over the rows with DiscIndividual, set the round-off, then
' call saver when updt is 0 or updater when it is 1. Each handler sets updt to 1 afterwards, so
' later saves of the same form go through updater. saver numbers the estimate by financial year
' and writes the header and item rows in one transaction.
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    '///For datagridview footer

    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        ' Balance is total credits minus total debits. Tax invoices add their total as credit and
        ' their paid amounts as debit, returns do the reverse, and receipts count by their CrDr
        ' value. Example: invoice total 1000 paid 400, plus a Debit receipt of 200, gives debits
        ' 600, credits 1000, balance 400.
        Dim db As New SqlClient.SqlConnection
        Dim balance As Double = 0
        db.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        db.Open()
        Dim qur As SqlClient.SqlCommand
        qur = db.CreateCommand
        Dim str1, str2, str3, str4 As String
        str1 = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        str2 = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 UNION ALL "
        str3 = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 UNION ALL "
        str4 = "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND CrDr LIKE 'Credit')X GROUP BY Name"
        qur.CommandText = str1 + str2 + str3 + str4
        ' No wildcards are added, so LIKE matches the typed name as a whole unless the name itself
        ' contains % or _.
        qur.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim MyReader As SqlClient.SqlDataReader
        MyReader = qur.ExecuteReader
        qur.Dispose()
        ' Only the first grouped row is read; when nothing matches, balance stays 0.
        If MyReader.Read Then
            balance = MyReader.Item("CreditTotal") - MyReader.Item("DebitTotal")
        End If
        MyReader.Close()
        db.Close()
        ' SRD is passed as FormatNumber's digits argument, so it sets the decimal places shown.
        MsgBox("Balance (" & cur & ") : " & FormatNumber(balance, SRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub

    Private Sub cmdLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        ' A blank contact box does nothing; otherwise the contact is searched in both CLIENTS and
        ' TAXINVOICE, and only the first returned row fills the form.
        If txtcontact.Text.Trim <> "" Then
            ' ContactGen stays True for the whole lookup and is reset to False once the fields are
            ' filled.
            ContactGen = True
            Dim db As New SqlClient.SqlConnection
            db.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            db.Open()
            Dim qur As SqlClient.SqlCommand
            qur = db.CreateCommand
            qur.CommandText = "SELECT Name, TIN, Address, Area FROM (" & _
                        "SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact " & _
                        "UNION ALL " & _
                        "SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact" & _
                         ")X"
            qur.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            Dim MyReader As SqlClient.SqlDataReader
            MyReader = qur.ExecuteReader
            qur.Dispose()
            ' Fields are cleared before reading so a contact with no match leaves them blank and
            ' grpExisting hidden.
            cmbname.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False
            If MyReader.Read Then
                cmbname.Text = MyReader.Item("Name").ToString
                txtTIN.Text = MyReader.Item("TIN").ToString
                txtadd.Text = MyReader.Item("Address").ToString
                cmbArea.Text = MyReader.Item("Area").ToString
                grpExisting.Visible = True
            End If
            MyReader.Close()
            db.Close()
            ContactGen = False
        End If
    End Sub

    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
        ' An empty grid needs the user's confirmation; a blank customer name always stops the
        ' save.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' Commas are stripped before Val, so "1,250.00" reads as 1250; a blank box becomes 0
        ' formatted to SRD places.
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        ' patsaver runs before the estimate itself is written.
        If chkCust.Checked = True Then
            patsaver()
        End If


        ' Any non-zero overall discount is pushed into the rows before saving, so stored row
        ' values already include it.
        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            DiscIndividual()
        End If
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = ""
            ' Round-off is the grand total rounded to a whole number minus the grand total.
            ' Example: 1234.50 rounds away from zero to 1235, giving 0.50; 1234.49 gives -0.49.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If

        ' updt 0 inserts a new estimate; 1 updates the one already saved.
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If

        ' After the first save the form stays in update mode, so saving again does not create a
        ' second number.
        updt = 1

        If cmbHeader.Text = "ESTIMATE" Then
            MsgBox("Estimate saved successfully.", MsgBoxStyle.Information, "Saved")
        Else
            MsgBox("Quotation saved successfully.", MsgBoxStyle.Information, "Saved")
        End If
    End Sub

    ''' <summary>
    ''' Spreads the overall discount in txtDiscAll across rows in proportion to each row's cell 12,
    ''' then recomputes each row's tax, cess and amount and the footer totals.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim discval As Double = 0
        Dim headQty, headQtyTot, headVal, headValTot, headDiscAll, readVal As Double
        Dim headDisc, headDiscTot As Double
        Dim headCess, headCessTot As Double
        headVal = 0
        headValTot = 0
        headQtyTot = 0
        headDiscTot = 0
        headCessTot = 0
        headDiscAll = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        ' headQty is the footer total of column 12, the base the discount is shared over.
        headQty = Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", ""))
        ' Scales the entered discount by the ratio of the column-12 total to the grand total plus
        ' the discount. Example: column-12 total 1000, discount 100 and grand total 1080 give 1000
        ' × 100 / 1180 ≈ 84.75.
        headDiscAll = (headQty * headDiscAll) / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + headDiscAll)
        For inc As Integer = 0 To dgbill.RowCount - 1
            ' Rows with an empty first cell are skipped and add nothing to the totals.
            If Not IsNothing(dgbill.Rows(inc).Cells(0).Value) Then
                With dgbill.Rows(inc)
                    ' Row share is the row's column 12 over the column-12 total; a 400 row of the
                    ' 1000 above takes 400 × 84.75 / 1000 ≈ 33.90.
                    discval = (Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * headDiscAll) / headQty
                    ' The share is added to the row's existing discount in column 11.
                    .Cells(11).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + discval, SRD)
                    ' Column 12 becomes rate (8) × quantity (6) minus discount (11); tax (14) and
                    ' cess (16) are then taken as the percentages in 13 and 15 of that value.
                    .Cells(12).Value = FormatNumber(((Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))) - Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                    .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    ' Column 17 is the row amount: column 12 plus tax plus cess.
                    .Cells(17).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)


                    ' Running totals of the new discount, base, tax, cess and amount feed the
                    ' footer row below.
                    headVal = headVal + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    headQtyTot = headQtyTot + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    headDiscTot = headDiscTot + Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                    headCessTot = headCessTot + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                    headValTot = headValTot + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))

                End With
            End If
        Next

        ' The discount boxes are cleared because the discount now lives in the rows; a later save
        ' sees 0 and skips this method, so it is not applied twice.
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""

        With footer.Rows(0)
            .Cells(11).Value = FormatNumber(headVal, SRD)
            .Cells(12).Value = FormatNumber(headQtyTot, SRD)
            .Cells(14).Value = FormatNumber(headDiscTot, SRD)
            .Cells(16).Value = FormatNumber(headCessTot, SRD)
            .Cells(17).Value = FormatNumber(headValTot, SRD)
            ' lblTotal gets the unformatted amount total, unlike the formatted footer cells.
            lblTotal.Text = headValTot
        End With
    End Sub

    ''' <summary>
    ''' Same sequence as menuSave, but it shows no success message and calls printer(1) after
    ''' saving.
    ''' </summary>
    Private Sub menuPSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        If chkCust.Checked = True Then
            patsaver()
        End If

        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            DiscIndividual()
        End If
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = ""
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If


        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        ' The document is saved before printer runs, so printing works on stored data.
        printer(1)
        updt = 1
    End Sub


    ''' <summary>
    ''' Same sequence as menuPSave, calling printer(2) instead of printer(1).
    ''' </summary>
    Private Sub menuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExport.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        If chkCust.Checked = True Then
            patsaver()
        End If

        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            DiscIndividual()
        End If
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = ""
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If

        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        printer(2)
        updt = 1
    End Sub


    ''' <summary>
    ''' Gives the estimate the next number for its financial year, then inserts the header and every
    ''' grid row inside one transaction.
    ''' </summary>
    Private Sub saver()
        Dim db As New SqlClient.SqlConnection
        Dim dc As Integer = 0
        Dim N As Long = 0
        Dim zz As String = ""
        Dim dd As Date = dtDate.Value
        db.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        ' Finally closes the connection even when a step throws; tr.Commit is then never reached,
        ' so no part of the estimate is committed.
        Try
        db.Open()
        Dim tr As SqlClient.SqlTransaction = db.BeginTransaction
        Dim qur As SqlClient.SqlCommand
        qur = db.CreateCommand
        qur.Transaction = tr
        Dim MyRead As SqlClient.SqlDataReader
        ' Financial years start in April, so January to March dates take the previous calendar
        ' year as their number prefix.
        If Month(dd) < 4 Then
            dd = dd.AddYears(-1)
        End If
        ' Finds the highest number that starts with the financial-year prefix.
        qur.CommandText = "SELECT MAX(EstNumber) AS EstNumber FROM ESTIMATE WHERE EstNumber LIKE '" & Year(dd).ToString & "%' ORDER BY EstNumber DESC"
        MyRead = qur.ExecuteReader
        qur.Dispose()
        ' Default sequence when the year has no estimates yet.
        EstNum = "000001"
        If MyRead.Read Then
            If Not IsDBNull(MyRead.Item("EstNumber")) Then
                ' The last six digits plus one, left-padded to six digits. Example: a stored
                ' number ending 000041 gives 42, length 2, and the loop from 2 to 5 adds four
                ' zeros to make 000042.
                EstNum = (Long.Parse(Strings.Right(MyRead.Item("EstNumber").ToString, 6)) + 1).ToString
                dc = (Len(EstNum))
                For i = dc To 5
                    EstNum = "0" & EstNum
                Next
            End If
        End If
        MyRead.Close()
        ' Full number is the four-digit year followed by the six-digit sequence.
        EstNum = Year(dd).ToString & EstNum
        ' The label shows strPrefix and the last eight characters, meaning the year's last two
        ' digits and the sequence.
        lblbillno.Text = strPrefix & Strings.Right(EstNum, 8)
        ' Values are positional, so their order must match the ESTIMATE columns; the footer's
        ' discount (11) and tax (14) totals, the overall discount, grand total and round-off are
        ' embedded as numbers.
        qur.CommandText = "INSERT INTO ESTIMATE VALUES(@EstNumber,@EstDate,@Name,@TIN,@Contact,@Address," & _
                            Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & _
                            Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) & "," & _
                            Val(txtDiscAll.Text.Trim.Replace(",", "")) & "," & _
                            Val(lblGrdTotal.Text.Replace(",", "")) & "," & _
                            1 & "," & _
                            Val(txtRoundOff.Text.Trim.Replace(",", "")) & ",@DC, 1,@Area, " & _
                            Val(chkInterState.Checked) & ", @Prefix,@POS)"
        qur.Parameters.AddWithValue("@EstNumber", EstNum)
        qur.Parameters.AddWithValue("@EstDate", dtDate.Value)
        qur.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        qur.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        qur.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        qur.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        qur.Parameters.AddWithValue("@DC", cmbdc.Text.Trim)
        qur.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        qur.Parameters.AddWithValue("@Prefix", strPrefix)
        qur.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        qur.ExecuteNonQuery()
        qur.Dispose()

        qur.Parameters.Clear()
        ' Any items already stored under this number are removed first, so the inserts below do
        ' not duplicate them.
        qur.CommandText = "DELETE FROM ESTIMATEITEMS WHERE EstNumber LIKE @EstNumber"
        qur.Parameters.AddWithValue("@EstNumber", EstNum)
        qur.ExecuteNonQuery()
        qur.Dispose()


        ' Each non-empty row becomes one item; column 12 is not stored, and the other columns map
        ' in order to the listed fields.
        For inc As Integer = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(inc).Cells(0).Value) Then
                With dgbill.Rows(inc)
                    ' The command is reused for every row, so parameters from the previous row are
                    ' cleared first.
                    qur.Parameters.Clear()
                    qur.CommandText = "INSERT INTO ESTIMATEITEMS(EstNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(@EstNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & _
                                Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & _
                                Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & _
                                Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) & "," & _
                                "@PStatus)"
                    qur.Parameters.AddWithValue("@EstNumber", EstNum)
                    qur.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    qur.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    qur.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    qur.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    qur.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    qur.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    qur.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                End With
                qur.ExecuteNonQuery()
                qur.Dispose()
            End If
        Next
        ' Commit happens only after the header and all items succeed.
        tr.Commit()

        Finally
            db.Close()
        End Try
        ' Once saved the estimate can be deleted, and the date picker is held inside the saved
        ' date's financial year.
        menuDelete.Enabled = True

        dtDate.Checked = False
        lblBillType.Visible = True ''Invoice and Estimate
        lblbillno.Visible = True   ''ESTNO
        ' MaxDate is the end of the saved day, so the date cannot move later.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        ' MinDate is 1 April of the financial year that the saved date falls in, using the same
        ' April rule as the numbering.
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If


    End Sub


End Class
