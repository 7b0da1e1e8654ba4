' Saves a purchase bill from the entry form into SQL Server. The save click validates the form,
' makes sure the distributor exists, spreads any bill-level discount over the item rows and
' recomputes the round-off. It then either inserts a new bill or calls updater, depending on updt.
' The insert path numbers the bill within its April-to-March year, writes the header and item
' rows, and applies the pending stock changes held in dgAdd and dgDeduct. The click handler clears
' those grids afterwards so each change is applied once.
Imports System.Data.SqlClient

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    'SAVE DISTRIBUTOR DATA
    Private Sub distSaver()
        'SQL CONNECTION(server connect)
        Dim sqlcon As New SqlConnection
        sqlcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        sqlcon.Open()
        'SQL COMMAND
        Dim sqlcmd As SqlCommand

        'READER
        Dim sqlread As SqlDataReader

        'CHECK IF NEW DISTRIBUTOR OR SAME DATA
        sqlcmd = sqlcon.CreateCommand
        ' Looks up the distributor by trimmed name, and a new DISTRIBUTOR row is inserted only
        ' when none matches, so an existing distributor keeps its stored TIN, contact, address and
        ' area even if the form now shows different ones.
        sqlcmd.CommandText = "SELECT * FROM DISTRIBUTOR WHERE Name = @Name"
        sqlcmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        sqlread = sqlcmd.ExecuteReader
        sqlcmd.Dispose()
        If Not (sqlread.Read) Then
            'CREATE NEW DISTRIBUTOR/CUSTOMER
            sqlread.Close()
            sqlcmd = sqlcon.CreateCommand
            ' Values are positional, so the parameter order must follow the DISTRIBUTOR table's
            ' column order.
            sqlcmd.CommandText = "INSERT INTO DISTRIBUTOR VALUES(@Name,@TIN,@Contact,@Address,@Area)"
            sqlcmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            sqlcmd.ExecuteNonQuery()
            sqlcmd.Dispose()
        End If

        sqlcon.Close()
    End Sub
    ''' <summary>
    ''' Inserts a new purchase: generates the purchase number, writes the PURCHASE header, replaces
    ''' any PURCHASEITEMS rows under that number with the grid rows, applies stock changes, then
    ''' puts the form into its saved state.
    ''' </summary>
    Private Sub saver()
        'SQL CONNECTION(server connect)
        Dim sqlcon As New SqlConnection

        ' d first counts padding zeros and is then reused as the row index in each loop.
        Dim d As Integer = 0
        Dim e As Long = "0"
        Dim T As String = ""
        Dim dataEntryDate As Date
        dataEntryDate = dtDate.Value
        'SQL COMMAND
        Dim sqlcmd As SqlCommand

        'READER
        Dim sqlread As SqlDataReader

        'SERVER CONNECTION
        sqlcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        sqlcon.Open()

        ' Moves January to March dates back one year so the number prefix is the year in which the
        ' April-to-March year began; e.g. 15 Feb 2024 gives prefix 2023, and 10 May 2024 gives
        ' 2024.
        If Month(dataEntryDate) < 4 Then
            dataEntryDate = dataEntryDate.AddYears(-1)
        End If

        '''''''''''''''''PURCHASE ENTRY'
        'COMMAND INITILIZE
        sqlcmd = sqlcon.CreateCommand

        '"UNIQUE" code generation
        sqlcmd.CommandText = "SELECT MAX(PurchaseNumber) AS PurchaseNumber FROM PURCHASE WHERE PurchaseNumber LIKE '" & Year(dataEntryDate).ToString & "%' ORDER BY PurchaseNumber DESC"
        ' MAX picks the highest existing number carrying this year prefix; with no match it
        ' returns one row holding NULL, which leaves the default below in place.
        sqlread = sqlcmd.ExecuteReader
        sqlcmd.Dispose()

        purchasenum = "000001"

        If sqlread.Read Then
            If Not (IsDBNull(sqlread("PurchaseNumber"))) Then
                ' Only the last six digits form the running counter, which is incremented and then
                ' left-padded back to six digits.
                purchasenum = (Long.Parse(Microsoft.VisualBasic.Right(sqlread("PurchaseNumber").ToString, 6)) + 1).ToString

                d = Len(purchasenum)

                ' Runs once for each value from the current length up to 5, adding 6 minus length
                ' zeros; e.g. 2023000041 gives 41 + 1 = 42, length 2, four zeros, 000042. A
                ' six-digit counter gets no zeros.
                For d = d To 5
                    purchasenum = "0" & purchasenum
                Next
            End If
        End If

        sqlread.Close()
        ' The final number is the four-digit year followed by the six-digit counter, e.g.
        ' 2023000042; the label drops the first two year digits and shows 23000042.
        purchasenum = Year(dataEntryDate).ToString & purchasenum
        lblbillno.Text = Microsoft.VisualBasic.Right(purchasenum, 8)

        'PURCHASE ENTRY
        sqlcmd.CommandText = "INSERT INTO PURCHASE VALUES(@PurchaseNumber,@BillNumber,@BillDate,@Name,@TIN,@Contact,@Address," & Val((footer.Rows(0).Cells(12).Value).Trim.Replace(",", "")) & "," & Val((footer.Rows(0).Cells(15).Value).Replace(",", "")) & "," & Val(txtDiscAll.Text.Trim.Replace(",", "")) & "," & Val(lblGrdTotal.Text.Replace(",", "")) & ",1," & Val(txtRoundOff.Text.Trim.Replace(",", "")) & "," & Val(txtAmountPaid.Text.Trim.Replace(",", "")) & "," & Val(txtBankPaid.Text.Trim.Replace(",", "")) & ",@Nr,@Topic, 1,@Area, " & Val(chkInterState.Checked) & ", " & Val(chkURD.Checked) & ",@POS," & Val((footer.Rows(0).Cells(20).Value).Trim.Replace(",", "")) & ",@Ref)"
        ' Header values are positional; the totals come from footer cells 12, 15 and 20 and from
        ' the payment boxes. When reached from menuSave_Click, txtDiscAll is already empty
        ' (DiscIndividual clears it), so the discount column gets 0 and the spread discount lives
        ' in the item rows.
        sqlcmd.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
        sqlcmd.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text)
        sqlcmd.Parameters.AddWithValue("@BillDate", dtDate.Value)
        sqlcmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Nr", txtNr.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        sqlcmd.Parameters.AddWithValue("@Ref", txtRef.Text.Trim)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()

        'DELETE EXISTING UNSAVED ITEMS
        sqlcmd.Parameters.Clear()
        ' Removes any item rows already filed under this number before the grid is inserted, so
        ' the number ends up with exactly the current grid's items; the number holds only digits,
        ' so LIKE matches just that value.
        sqlcmd.CommandText = "DELETE FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber"
        sqlcmd.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()

        For d = 0 To dgbill.RowCount - 1
            ' Rows whose first cell holds nothing are skipped.
            If Not (IsNothing(dgbill.Rows(d).Cells(0).Value)) Then
                With dgbill.Rows(d)
                    'GENERAL PURCHASE ITEM
                    sqlcmd.Parameters.Clear()
                    ' Grid columns map by index: 6 Qty, 8 Rate, 9 SRate, 10 MRP, 11 discount
                    ' percent, 12 discount, 14 VAT percent, 15 VAT, 16 cess percent, 17 cess, 18
                    ' amount, 19 unit value. Column 13, the taxable value that DiscIndividual
                    ' recalculates, is not stored.
                    sqlcmd.CommandText = "INSERT INTO PURCHASEITEMS(PurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus,ItemGroup) VALUES(@PurchaseNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) & ",@PStatus,@ItemGroup)"
                    sqlcmd.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
                    sqlcmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    sqlcmd.Parameters.AddWithValue("@PStatus", .Cells(21).Value.ToString.Trim)
                    sqlcmd.Parameters.AddWithValue("@ItemGroup", .Cells(22).Value.ToString.Trim)
                    sqlcmd.ExecuteNonQuery()
                    sqlcmd.Dispose()

                End With
            End If
        Next

        ' dgAdd holds pending stock increases as item code, batch and quantity in columns 0 to 2;
        ' each adds its quantity to the matching ITEMS row, and a code and batch with no row
        ' change nothing.
        For d = 0 To dgAdd.Rows.Count - 1
            'UPDATE STOCK ITEMS
            If Not (dgAdd.Rows(d).Cells(0).Value.ToString.Trim = "") Then
                sqlcmd.Parameters.Clear()
                sqlcmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(d).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                sqlcmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(d).Cells(0).Value.ToString)
                sqlcmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(d).Cells(1).Value.ToString)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
            End If
        Next

        ' dgDeduct works like dgAdd but subtracts the quantity.
        For d = 0 To dgDeduct.Rows.Count - 1
            'UPDATE STOCK ITEMS
            If Not (dgDeduct.Rows(d).Cells(0).Value.ToString.Trim = "") Then
                sqlcmd.Parameters.Clear()
                sqlcmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(d).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                sqlcmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(d).Cells(0).Value.ToString)
                sqlcmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(d).Cells(1).Value.ToString)
                sqlcmd.ExecuteNonQuery()
                sqlcmd.Dispose()
            End If
        Next
        sqlcon.Close()


        ' Switches the form into its saved state, with deletion available and the bill number
        ' shown.
        menuDelete.Enabled = True
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' Narrows the date range so later edits stay in the same April-to-March year and no later
        ' than the saved date; e.g. 10 Jan 2024 gives 1 April 2023 to 10 Jan 2024. The current
        ' value already lies inside the new range.
        dtDate.MaxDate = dtDate.Value
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & (dtDate.Value.AddYears(-1)).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
    End Sub

    ''' <summary>
    ''' The order matters: payment fields are normalised first, then the distributor is stored, the
    ''' discount is spread into the rows and the round-off is recomputed. Only after that do saver
    ''' or updater read the form.
    ''' </summary>
    Private Sub menuSave_Click(sender As Object, e As EventArgs) Handles menuSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Cash plus bank payment above the grand total needs confirmation; e.g. 600 + 500
            ' against 1,000 asks.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' Rewrites each amount box with PRD decimal places, so an empty box becomes a
            ' formatted zero.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), PRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), PRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)

            'saving DEstributors detail
            Call distSaver()

            'DISCOUNT ITEMWISE
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then Call DiscIndividual()

            If chkRoundOff.Checked Then
                ' BoolDontAmountPaid is raised only when the grand total matches neither payment,
                ' and it is lowered again straight after the two writes to txtRoundOff.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                txtRoundOff.Text = ""
                ' Round-off is the grand total rounded to whole units, with halves away from zero,
                ' minus the total; e.g. 1,234.56 gives 0.44 and 1,234.40 gives -0.40. Clearing the
                ' box first makes this write always change the text.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
                BoolDontAmountPaid = False
            End If

            ' updt 0 means the bill is not stored yet. After every pass it becomes 1, so later
            ' saves go through updater rather than generating another number, and the barcode menu
            ' opens only after the first insert.
            If updt = 0 Then
                'DATA SAVING FUNCTION 
                Call saver()
                menuBarCode.Enabled = True
            ElseIf updt = 1 Then
                'DATA ALTERING(UPDATE) FUNCTION
                Call updater()
            End If

            updt = 1
            ' Clearing the adjustment grids keeps a later save from applying the same stock
            ' changes again.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")

        End If

    End Sub

    ''' <summary>
    ''' Spreads the bill-level discount across the item rows in proportion to their taxable values,
    ''' recalculates each row's tax, cess and amount, then rewrites the footer totals.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim DiscAmount As Double = 0
        Dim i As Integer
        Dim TotalDisc As Double
        Dim GrandTaxableTotal As Double = 0
        Dim TotalDiscTotal As Double = 0
        Dim TotalVAT As Double = 0
        Dim TotalCess As Double = 0
        Dim GrdTotal As Double = 0
        Dim FooterTotal As Double
        TotalDisc = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        ' Footer cell 13 is the total taxable value. The entered discount is scaled by taxable
        ' total over (grand total + discount); e.g. discount 100, taxable 1,000 and grand total
        ' 1,080 give 1,000 × 100 / 1,180 ≈ 84.75.
        FooterTotal = Val(footer.Rows(0).Cells(13).Value.ToString.Replace(",", ""))
        'Tax Included
        TotalDisc = FooterTotal * TotalDisc / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + TotalDisc)
        For i = 0 To dgbill.RowCount - 1
            If Not (IsNothing(dgbill.Rows(i).Cells(0).Value)) Then
                With dgbill.Rows(i)
                    ' Each row gets the share its own taxable value holds of the footer total; a
                    ' row of 400 in the example gets 400 × 84.75 / 1,000 ≈ 33.90, which is added
                    ' to any discount already in cell 12.
                    DiscAmount = Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * TotalDisc / FooterTotal
                    .Cells(12).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + DiscAmount, PRD)
                    ' Taxable value is rebuilt as rate times quantity less the whole row discount,
                    ' and VAT and cess are then taken on that new base, so the order of these
                    ' assignments matters.
                    .Cells(13).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) - Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
                    .Cells(15).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(17).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(18).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
                    TotalDiscTotal = TotalDiscTotal + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    GrandTaxableTotal = GrandTaxableTotal + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                    TotalVAT = TotalVAT + Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                    TotalCess = TotalCess + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                    GrdTotal = GrdTotal + Val(.Cells(18).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        ' Emptying both discount boxes stops a second save from spreading the same discount again,
        ' since menuSave_Click calls this only for a non-zero discount.
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(12).Value = FormatNumber(TotalDiscTotal, PRD)
            .Cells(13).Value = FormatNumber(GrandTaxableTotal, PRD)
            .Cells(15).Value = FormatNumber(TotalVAT, PRD)
            .Cells(17).Value = FormatNumber(TotalCess, PRD)
            .Cells(18).Value = FormatNumber(GrdTotal, PRD)
            ' lblTotal receives the raw total, not the PRD-formatted text used in the footer
            ' cells.
            lblTotal.Text = GrdTotal
        End With
        BoolDontAmountPaid = False
    End Sub

End Class
