' Part of the invoice form that spreads a lump-sum discount over the bill lines, writes an edited
' invoice back to SQL Server, and resets the form for a new bill. The item grid dgbill and the
' one-row footer grid hold amounts as formatted text, so every read strips commas and parses with
' Val, and every write goes through FormatNumber with SRD decimals. DiscIndividual rewrites row
' and footer totals that updater later reads, and updater applies the stock changes queued in
' dgAdd and dgDeduct. NewEntry clears all of these grids and totals.
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shares a discount over item rows in proportion to each row's amount in cell 12, then
    ''' recomputes each row's tax and totals and the footer sums.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim IndiDisc, SubTot, TotDisc, Purtot, Grdtot, Taxval, SGsTax, CsTax As Double
        IndiDisc = 0 : Grdtot = 0 : Purtot = 0 : SGsTax = 0 : CsTax = 0 : Taxval = 0
        TotDisc = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        SubTot = Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", ""))
        ' Turns the entered discount into the share of the footer subtotal. For example, subtotal
        ' 1000, discount 100 and grand total label 1100 give 1000*100/(1100+100) = 83.33.
        TotDisc = (SubTot * TotDisc) / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + TotDisc)
        For x As Integer = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is empty, such as the grid's blank new-entry row, are skipped
            ' for both the update and the sums.
            If Not IsNothing(dgbill.Rows(x).Cells(0).Value) Then
                With dgbill.Rows(x)
                    ' Continuing the example, a row with amount 400 gets 400*83.33/1000 = 33.33
                    ' added to its existing discount.
                    IndiDisc = Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * TotDisc / SubTot
                    .Cells(11).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + IndiDisc, SRD)
                    ' The amount is rebuilt from cell 8 times cell 6, less the updated discount,
                    ' rather than by reducing the old amount.
                    .Cells(12).Value = FormatNumber((Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))) - Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
                    ' Cells 14 and 16 are percentages of the new amount taken from cells 13 and
                    ' 15, and cell 17 is the amount plus both taxes.
                    .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Cells(17).Value = FormatNumber((Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))), SRD)

                    ' Totals are summed from the rounded, formatted cell values, so the footer
                    ' matches what the rows show.
                    Purtot = Purtot + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    Grdtot = Grdtot + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    SGsTax = SGsTax + Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                    CsTax = CsTax + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                    Taxval = Taxval + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        ' Clearing the discount boxes means a repeat call reads a discount of zero and adds
        ' nothing more to any row.
        txtDiscAllPercent.Text = "" : txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(11).Value = FormatNumber(Purtot, SRD) : .Cells(12).Value = FormatNumber(Grdtot, SRD)
            .Cells(14).Value = FormatNumber(SGsTax, SRD) : .Cells(16).Value = FormatNumber(CsTax, SRD)
            ' lblTotal gets the raw Double as text, without the SRD formatting used on the footer.
            .Cells(17).Value = FormatNumber(Taxval, SRD) : lblTotal.Text = Taxval
        End With
        BoolDontAmountPaid = False
    End Sub
    ''' <summary>
    ''' Writes the edited invoice back under billnum. The header is updated, and the shipping and
    ''' item rows are deleted and reinserted. Stock changes only when the stored invoice has Present
    ''' set. All of it is one transaction, so a failure leaves the stored invoice as it was.
    ''' </summary>
    Private Sub updater()

        Dim sqlcon As New SqlClient.SqlConnection
        Dim sqlcmd As SqlClient.SqlCommand
        Dim present As Boolean = False
        With sqlcon
            ' Connects to the SQLEXPRESS named instance on ServerName and opens database DBName.
            .ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            .Open()
            ' Every statement below joins this transaction, so the header update, the deletes, the
            ' reinserts and the stock changes commit together or not at all.
            Dim tr As SqlClient.SqlTransaction = .BeginTransaction()
            Try
            sqlcmd = .CreateCommand
            sqlcmd.Transaction = tr
            ' Text fields go in as parameters, while numeric totals are parsed with Val and
            ' written straight into the SQL text.
            sqlcmd.CommandText = "UPDATE TAXINVOICE SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, TIN=@TIN, Address=@Address, Area=@Area, Reference=@Reference, DiscountTotal=" & Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", "")) & ", VAT=" & Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) & ", Discount=" & Val(txtDiscAll.Text.Trim.Replace(",", "")) & _
        ", Total=" & Val(lblGrdTotal.Text.Replace(",", "")) & ", RoundOff=" & Val(txtRoundOff.Text.Trim.Replace(",", "")) & ", AmountPaid=" & Val(txtAmountPaid.Text.Replace(",", "")) & ", BankPaid=" & Val(txtBankPaid.Text.Trim.Replace(",", "")) & ", BankNote=@BankNote, Note=@Note, RefNumber=@RefNumber" & _
        ", Topic=@Topic, CardNumber=@CardNumber, Redeem=" & Val(lblRedeem.Text.Trim.Replace(",", "")) & ", InterState=" & Val(chkInterState.Checked) & ", POS=@POS, OrderNumber=@OrderNumber WHERE BillNumber LIKE @BillNumber"
            sqlcmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
            sqlcmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Reference", cmbdc.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@RefNumber", txtRefNumber.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
            sqlcmd.Parameters.AddWithValue("@OrderNumber", txtOrderNumber.Text.Trim)
            ' A Nothing billnum is sent as an empty string.
            sqlcmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
            sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
            ' Only @BillNumber is put back, because the following DELETE needs no other parameter.
            sqlcmd.Parameters.Clear() : sqlcmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))

            sqlcmd.CommandText = "DELETE FROM TAXINVOICESHIP WHERE BillNumber LIKE @BillNumber"
            sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
            Dim x, ShipMode As Integer
            If cmbShipName.Text.Trim <> "" Then
                ShipMode = 0
                ' Shipping mode is 1 for air, 2 for sea and 0 when neither option is checked.
                If btnShipAir.Checked Then ShipMode = 1 Else If btnShipSea.Checked Then ShipMode = 2
                sqlcmd.CommandText = "INSERT INTO TAXINVOICESHIP VALUES(@BillNumber,@ShipName,@ShipContact,@ShipTIN,@ShipVehicle," & ShipMode & ",@ShipAddress,@ShipArea)"
                sqlcmd.Parameters.AddWithValue("@ShipName", cmbShipName.Text.Trim)
                sqlcmd.Parameters.AddWithValue("@ShipContact", txtShipContact.Text.Trim)
                sqlcmd.Parameters.AddWithValue("@ShipTIN", txtShipTIN.Text.Trim)
                sqlcmd.Parameters.AddWithValue("@ShipVehicle", txtShipVehicle.Text.Trim)
                sqlcmd.Parameters.AddWithValue("@ShipAddress", txtShipAddress.Text.Trim)
                sqlcmd.Parameters.AddWithValue("@ShipArea", cmbShipArea.Text.Trim)
                sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
                ' Drops the shipping parameters so the item DELETE runs with @BillNumber alone.
                sqlcmd.Parameters.Clear() : sqlcmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
            End If

            ' Item rows are replaced wholesale, so lines removed in the grid disappear from the
            ' stored invoice.
            sqlcmd.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber"
            sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()

            For x = 0 To dgbill.RowCount - 1
                If Not IsNothing(dgbill.Rows(x).Cells(0).Value) Then
                    With dgbill.Rows(x)
                        ' Each row starts from a fresh parameter set because the same parameter
                        ' names are added again for every row.
                        sqlcmd.Parameters.Clear() : sqlcmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
                        ' Cell 12, the line amount, is not stored; cells 6 to 19 otherwise map in
                        ' order onto the numeric columns.
                        sqlcmd.CommandText = "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(@BillNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                        sqlcmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                    End With
                    sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
                End If
            Next

            sqlcmd.Parameters.Clear() : sqlcmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
            ' Present is read from the header after it was updated, which this UPDATE leaves
            ' unchanged.
            sqlcmd.CommandText = "SELECT Present FROM TAXINVOICE WHERE BillNumber LIKE @BillNumber"
            Dim sqlRdr As SqlClient.SqlDataReader = sqlcmd.ExecuteReader : sqlcmd.Dispose()
            ' With no matching header row, present stays False and stock is left alone.
            If sqlRdr.Read Then present = sqlRdr.Item("Present")
            ' The reader is closed before the stock updates because an open reader on this
            ' connection would block further commands.
            sqlRdr.Close()

            If present Then
                ' dgAdd rows lower stock for their item code and batch by the quantity in cell 2.
                For x = 0 To dgAdd.Rows.Count - 1
                    If dgAdd.Rows(x).Cells(0).Value.ToString.Trim <> "" Then
                        sqlcmd.Parameters.Clear()
                        sqlcmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgAdd.Rows(x).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                        sqlcmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(x).Cells(0).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(x).Cells(1).Value.ToString)
                        sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
                    End If
                Next

                ' dgDeduct rows raise stock by their cell 2 quantity, reversing the direction of
                ' dgAdd.
                For x = 0 To dgDeduct.Rows.Count - 1
                    If dgDeduct.Rows(x).Cells(0).Value.ToString.Trim <> "" Then
                        sqlcmd.Parameters.Clear()
                        sqlcmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(x).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                        sqlcmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(x).Cells(0).Value.ToString)
                        sqlcmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(x).Cells(1).Value.ToString)
                        sqlcmd.ExecuteNonQuery() : sqlcmd.Dispose()
                    End If
                Next
            End If
            tr.Commit()
            Catch
            ' Rollback undoes every statement run so far, and the exception is rethrown so the
            ' caller still sees the failure.
            tr.Rollback()
            Throw
            Finally
            ' The connection is closed on success and on failure alike.
            .Close()
            End Try
        End With
    End Sub
    Private Sub menuRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRe.Click
        ' Nothing is cleared unless the user answers Yes.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then NewEntry()
    End Sub
    ''' <summary>
    ''' Puts the form back to an empty bill: date limits, footer totals, grids, stock queues and
    ''' default texts.
    ''' </summary>
    Private Sub NewEntry()
        CloseFlag()
        ' The latest selectable time is the last second of today.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        ' The earliest date is 1 April of the current financial year: January to March use the
        ' previous year's April, any other month uses this year's.
        dtDate.Value = Now : If dtDate.Value.Month < 4 Then dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year Else dtDate.MinDate = "01 April " & dtDate.Value.Year
        menuDelete.Enabled = False : menuPSave.Enabled = True : menuExport.Enabled = True
        lblBillType.Visible = False : lblbillno.Visible = False : dtDate.Checked = False : chkAutoAmount.Checked = boolAutoAmount
        chkRedeem.Checked = False : txtRedeem.Text = "" : txtMembership.Text = ""
        ' The quantity total uses QtyDecimal, while the money totals reset to "0.00".
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal) : footer.Rows(0).Cells(8).Value = "0.00" : footer.Rows(0).Cells(9).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00" : footer.Rows(0).Cells(12).Value = "0.00" : footer.Rows(0).Cells(14).Value = "0.00" : footer.Rows(0).Cells(16).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00" : footer.Rows(0).Cells(19).Value = "0.00" : lblTotal.Text = "0.00"
        lblGrdTotal.Text = "0.00" : txtAmountPaid.Text = "0.00" : txtBankPaid.Text = "0.00"
        ' Clearing dgAdd and dgDeduct drops any stock changes queued for an earlier bill, so
        ' updater cannot apply them to this one.
        updt = 0 : dgbill.Rows.Clear() : dgAdd.Rows.Clear() : dgDeduct.Rows.Clear()
        rwCnt = 0 : txtRefNumber.Text = "" : txtNote.Text = FootNote : cmbTopic.Text = "" : txtOrderNumber.Text = ""
        cmbname.Text = DefCust : cmbdc.Text = "" : txtDiscAll.Text = "" : txtRoundOff.Text = "" : txtNr.Text = ""
        ' Focus goes to the search box in Fast mode, the description box in Fast2 mode, and the
        ' customer name otherwise.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub
End Class
