' Saves, prints or exports a sales order built from the form's bill grid and customer fields, and
' offers a customer-balance lookup and a fill-in-by-contact-number lookup. The three menu handlers
' run the same sequence: validate, normalise the discount and round-off boxes, optionally call
' patsaver, spread any whole-bill discount over the rows with DiscIndividual, recompute the
' round-off, then call saver when updt is 0 or updater when it is 1. updt is set to 1 afterwards,
' so any later save of the same entry goes through updater. saver gives the order the next number
' in its April-to-March year, writes the header and item rows in one transaction, and then limits
' the date picker to that year. Grid columns are addressed by index, and row 0 of the footer grid
' holds the column totals that DiscIndividual and saver read.
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the balance for the name in cmbname as total credits minus total debits. For example,
    ''' an invoice with Total 1000 and 600 paid gives debit 600 and credit 1000, and a 'Debit'
    ''' receipt of 400 adds debit 400, so the balance is 1000 - 1000 = 0.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim cn As New SqlClient.SqlConnection
        Dim bal As Double = 0
        With cn
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
            .Open()
        End With
        Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
        Dim cmdtext, cmdtext2, cmdtext3, cmdtext4 As String
        ' The inner UNION ALL maps invoices, sales returns and the two kinds of receipt onto a
        ' common Name/Debit/Credit shape, and the outer query sums them per name. ISNULL turns an
        ' empty sum into 0.
        cmdtext = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        cmdtext2 = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit " & _
                  "FROM TAXINVOICE WHERE Name LIKE @name AND Present=1 UNION ALL "
        cmdtext3 = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit " & _
                "FROM RETURNSALES WHERE Name LIKE @name AND Present=1 UNION ALL "
        cmdtext4 = "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT " & _
                "WHERE ClientName LIKE @name AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT " & _
                "WHERE ClientName LIKE @name AND CrDr LIKE 'Credit')X GROUP BY Name"
        cmd.CommandText = cmdtext & cmdtext2 & cmdtext3 & cmdtext4
        ' No wildcards are added around @name, so LIKE matches the typed name exactly unless the
        ' user types % or _ themselves.
        cmd.Parameters.AddWithValue("@name", cmbname.Text.Trim)
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first grouped row is used, and a name with no transactions leaves bal at 0.
        If rd.Read Then
            bal = rd.Item("CreditTotal") - rd.Item("DebitTotal")
        End If
        rd.Close()
        cn.Close()
        ' FormatNumber shows the balance with SRD digits after the decimal point.
        MsgBox("Balance (" & cur & ") : " & FormatNumber(bal, SRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub
    ''' <summary>
    ''' Fills the customer fields from the first CLIENTS or TAXINVOICE row whose ContactNumber
    ''' matches the typed number. ContactGen is True only while this lookup runs.
    ''' </summary>
    Private Sub cmdLoadContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        If txtcontact.Text.Trim <> "" Then
            ContactGen = True
            Dim cn As New SqlClient.SqlConnection
            With cn
                .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
                .Open()
            End With
            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            With cmd
                ' The query has no ORDER BY, so when several rows match, which one is read first
                ' is left to the server.
                .CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @contact " & _
                "UNION ALL SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @contact)X"
                .Parameters.AddWithValue("@contact", txtcontact.Text.Trim)
            End With
            Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            ' The fields are cleared before the read, so a number that matches nothing leaves them
            ' blank and keeps grpExisting hidden.
            cmbname.Text = "" : txtTIN.Text = "" : txtadd.Text = "" : cmbArea.Text = ""
            grpExisting.Visible = False
            If rd.Read Then
                cmbname.Text = rd.Item("Name").ToString
                txtTIN.Text = rd.Item("TIN").ToString
                txtadd.Text = rd.Item("Address").ToString
                cmbArea.Text = rd.Item("Area").ToString
                grpExisting.Visible = True
            End If
            rd.Close()
            cn.Close()
            ContactGen = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the entry and confirms it. An empty grid needs the user's consent, and a blank
    ''' customer name stops the save.
    ''' </summary>
    Private Sub menuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSave.Click
        'validation
        If dgbill.Rows.Count = 0 Then
            Select Case MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List")
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        'before saving
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        'saving
        If chkCust.Checked = True Then
            patsaver()
        End If
        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            ' DiscIndividual empties txtDiscAll, so saver then records 0 as the bill-level
            ' discount, and the discount is carried in the row values instead.
            DiscIndividual()
        End If
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = ""
            ' The round-off is the grand total rounded to a whole number minus the grand total
            ' itself. A total of 1234.50 gives 1235 - 1234.50 = 0.50 (AwayFromZero rounds halves
            ' up), and 1234.49 gives -0.49.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        updt = 1
        MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
    ''' <summary>
    ''' Spreads the whole-bill discount in txtDiscAll across the grid rows in proportion to each
    ''' row's column 12. It then recomputes each row's discount, taxable amount, two percentage
    ''' charges and line amount, and rewrites the footer totals from the new row values.
    ''' </summary>
    Private Sub DiscIndividual()
        'dim
        Dim disc, accdisc, totprodamt As Double
        Dim tattwo As Double = 0 : Dim toqty As Double = 0 : Dim tonewprodamt As Double = 0
        Dim totaxamt As Double = 0 : Dim totaxval As Double = 0

        'operation
        totprodamt = Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", ""))
        accdisc = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        ' The grand total is taken together with the discount added back, and disc is column 12's
        ' share of the discount. For example, a footer column 12 of 1000, a discount of 100 and a
        ' grand total of 1080 give disc = 1000 * 100 / 1180 ≈ 84.75.
        disc = totprodamt * accdisc / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + accdisc)

        For i = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is empty are skipped here and in saver.
            If IsNothing(dgbill.Rows(i).Cells(0).Value) Then
            Else
                With dgbill.Rows(i)
                    ' Each row's share is its column 12 over the footer's column 12, times disc.
                    ' Continuing the example, a row with 400 gets 400 * 84.75 / 1000 ≈ 33.90 added
                    ' to its column 11.
                    Dim tot As Double = Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * disc / totprodamt
                    .Cells(11).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + tot, SRD)
                    ' Column 12 becomes column 8 × column 6 minus the new column 11, and columns
                    ' 14 and 16 are then taken as the percentages in columns 13 and 15 of it. They
                    ' must be computed after column 12 and before column 17, which adds all three.
                    .Cells(12).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) - Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                    .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(17).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                    ' The running sums are taken from the reformatted cells, so the footer totals
                    ' match the rounded row values.
                    tattwo = tattwo + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    toqty = toqty + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    totaxamt = totaxamt + Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                    totaxval = totaxval + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                    tonewprodamt = tonewprodamt + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next

        'printing
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(11).Value = FormatNumber(tattwo, SRD)
            .Cells(12).Value = FormatNumber(toqty, SRD)
            .Cells(14).Value = FormatNumber(totaxamt, SRD)
            .Cells(16).Value = FormatNumber(totaxval, SRD)
            .Cells(17).Value = FormatNumber(tonewprodamt, SRD)
            ' lblTotal receives the raw sum, not the SRD-formatted text.
            lblTotal.Text = tonewprodamt
        End With
    End Sub
    ''' <summary>
    ''' Runs the same validation and save sequence as menuSave, then calls printer(1). No success
    ''' message is shown.
    ''' </summary>
    Private Sub menuPSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuPSave.Click
        'validation
        If dgbill.Rows.Count = 0 Then
            Select Case MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List")
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        'before save
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        'saving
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

        'printing
        printer(1)

        ' updt is set only after printing, so an exception in saver, updater or printer leaves
        ' updt as it was.
        updt = 1
    End Sub
    ''' <summary>
    ''' Runs the same save sequence, then calls printer(2) instead of printer(1).
    ''' </summary>
    Private Sub menuExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuExport.Click
        'validation
        If dgbill.Rows.Count = 0 Then
            Select Case MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List")
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        'before save
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        'saving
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

        'printing
        printer(2)

        updt = 1
    End Sub
    ''' <summary>
    ''' Numbers and inserts a new sales order with its item rows in one transaction, then updates
    ''' the form to show the saved bill.
    ''' </summary>
    Private Sub saver()
        Dim cn As New SqlClient.SqlConnection
        Dim count As Integer = 0
        Dim lastNum As Long = 0
        Dim vals As String = ""
        Dim billdt As Date = dtDate.Value
        With cn
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
            .Open()
        End With
        Try
        Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction
        Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
        cmd.Transaction = tr
        ' Orders dated January to March belong to the year that began the previous April, so their
        ' number uses the earlier calendar year.
        If Month(billdt) < 4 Then
            billdt = billdt.AddYears(-1)
        End If
        With cmd
            .CommandText = "SELECT MAX(SONumber) AS SONumber FROM SALESORDER WHERE SONumber LIKE '" & Year(billdt).ToString & "%' ORDER BY SONumber DESC"
        End With
        Dim rd As SqlClient.SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' SONum keeps "000001" when MAX returns NULL, which happens when no order exists yet for
        ' that year.
        SONum = "000001"
        If rd.Read Then
            If IsDBNull(rd.Item("SONumber")) = False Then
                ' The last six digits are incremented and left-padded back to six. For example, a
                ' last order ending in 000041 gives 42, and the loop runs for count 2 to 5, adding
                ' four zeros to make "000042".
                lastNum = Long.Parse(Microsoft.VisualBasic.Right(rd.Item("SONumber").ToString, 6)) + 1
                SONum = lastNum.ToString
                count = Len(SONum)
                For i = count To 5
                    SONum = "0" + SONum
                Next
            End If
        End If
        rd.Close()
        ' The stored number is the four-digit year followed by six digits. The label shows
        ' strPrefix plus its rightmost eight characters, which are the last two year digits and
        ' the sequence.
        SONum = Year(billdt).ToString & SONum
        lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(SONum, 8)

        With cmd
            ' The INSERT has no column list, so the order of values here must match the SALESORDER
            ' column order exactly. The footer supplies columns 11 and 14, and the literal 1s are
            ' fixed values.
            .CommandText = "INSERT INTO SALESORDER VALUES('" & SONum & "',@date,@name,@tin,@contact,@address," & _
                Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", "")) & "," & _
                Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) & "," & _
                Val(txtDiscAll.Text.Trim.Replace(",", "")) & "," & Val(lblGrdTotal.Text.Replace(",", "")) & "," & _
                "1," & Val(txtRoundOff.Text.Trim.Replace(",", "")) & ",@dc," & _
            " 1,@area, " & Val(chkInterState.Checked) & ", @prefix,@pos)"
            ' The stored date is dtDate.Value, not billdt, which was shifted only to choose the
            ' year in the number.
            .Parameters.AddWithValue("@date", dtDate.Value)
            .Parameters.AddWithValue("@name", cmbname.Text.Trim)
            .Parameters.AddWithValue("@tin", txtTIN.Text.Trim)
            .Parameters.AddWithValue("@contact", txtcontact.Text.Trim)
            .Parameters.AddWithValue("@address", txtadd.Text.Trim)
            .Parameters.AddWithValue("@dc", cmbdc.Text.Trim)
            .Parameters.AddWithValue("@area", cmbArea.Text.Trim)
            .Parameters.AddWithValue("@prefix", If(strPrefix, ""))
            .Parameters.AddWithValue("@pos", cmbPOS.Text.Trim)
            .ExecuteNonQuery()
            .Dispose()
            .Parameters.Clear()
            ' Any item rows already stored under this number are removed before the new ones are
            ' inserted, all inside the same transaction.
            .CommandText = "DELETE FROM SALESORDERITEMS WHERE SONumber LIKE '" & SONum & "'"
            .ExecuteNonQuery()
            .Dispose()
        End With
        For i = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(i).Cells(0).Value) Then
            Else
                With dgbill.Rows(i)
                    With cmd
                        ' The same command is reused for every row, so its parameters are cleared
                        ' each time; otherwise AddWithValue would add the same names again. Text
                        ' fields go through parameters, and the numeric cells are inserted as
                        ' Val-parsed literals.
                        .Parameters.Clear()
                        .CommandText = "INSERT INTO SALESORDERITEMS(SONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('" & SONum & "',@itemcode,@category,@itemspec,@batch,@hsn," & Val(dgbill.Rows(i).Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@unit," & Val(dgbill.Rows(i).Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & Val(dgbill.Rows(i).Cells(19).Value.ToString.Trim.Replace(",", "")) & ",@pstatus)"
                        .Parameters.AddWithValue("@itemcode", dgbill.Rows(i).Cells(1).Value.ToString)
                        .Parameters.AddWithValue("@category", dgbill.Rows(i).Cells(2).Value.ToString)
                        .Parameters.AddWithValue("@itemspec", dgbill.Rows(i).Cells(3).Value.ToString)
                        .Parameters.AddWithValue("@batch", dgbill.Rows(i).Cells(4).Value.ToString)
                        .Parameters.AddWithValue("@hsn", dgbill.Rows(i).Cells(5).Value.ToString)
                        .Parameters.AddWithValue("@unit", dgbill.Rows(i).Cells(7).Value.ToString)
                        .Parameters.AddWithValue("@pstatus", dgbill.Rows(i).Cells(20).Value.ToString.Trim)
                    End With
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End With
            End If
        Next
        ' Nothing is committed until the header and all item rows are written. If an exception
        ' occurs first, Finally closes the connection, which rolls back the open transaction, and
        ' the exception reaches the calling menu handler before it sets updt or shows its message.
        tr.Commit()
        Finally
        cn.Close()
        End Try
        menuDelete.Enabled = True
        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' After a save, the date can be moved only between 1 April of the order's April-to-March
        ' year and the end of the bill's own day.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
    End Sub
End Class
