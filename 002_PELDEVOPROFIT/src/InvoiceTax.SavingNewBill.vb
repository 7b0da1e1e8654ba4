' Saves a tax invoice from this form to SQL Server. menuSave_Click checks the entry, normalises
' the amount boxes and may register the customer through patsaver and recompute discount and
' round-off. It then calls saver for a new bill or updater for one already saved, and flags the
' form so later saves update. saver picks the next bill number for the financial year and writes
' the header, return link, shipping row, line items and stock changes in one transaction, so a
' failure rolls them all back. The stock-movement grids dgAdd and dgDeduct are cleared only after
' the save call returns without an exception.
Imports System.Data.SqlClient
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts the customer into CLIENTS only when no row has the same trimmed name, so details
    ''' typed for a name that already exists are not written here; CustomerGroup and Note are stored
    ''' as empty strings.
    ''' </summary>
    Private Sub patsaver()
        Dim cn As New SqlConnection()
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"

        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()
        cmd.CommandText = "SELECT * FROM CLIENTS WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim drd As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        ' The lookup reader is closed before the insert because a connection without multiple
        ' active result sets cannot run a second command while a reader is open.
        If drd.Read = False Then
            drd.Close()
            cmd = cn.CreateCommand()
            cmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,TIN,Address,Area,PriceMode,CustomerGroup,Note) VALUES(@Name,@ContactNumber,@TIN,@Address,@Area,@PriceMode,'','')"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            cmd.Parameters.AddWithValue("@PriceMode", cmbPriceMode.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        cn.Close()
    End Sub

    ''' <summary>
    ''' Allocates the bill number and writes every table for a new bill inside one transaction on
    ''' one connection; the date picker is only locked after the commit succeeds.
    ''' </summary>
    Private Sub saver()
        Dim cn As New SqlConnection()
        Dim z As Integer = 0
        Dim newDate As DateTime = dtDate.Value
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"

        cn.Open()
        Dim tr As SqlTransaction = cn.BeginTransaction()
        Try
        Dim cmd As SqlCommand = cn.CreateCommand()
        cmd.Transaction = tr
        ' Financial years start in April, so a bill dated January to March is numbered under the
        ' previous calendar year, the one in which its April start fell.
        If Month(newDate) < 4 Then
            newDate = newDate.AddYears(-1)
        End If
        ' MAX always returns one row, holding NULL when no bill of this year exists yet, which is
        ' why the DBNull test below falls back to the first number.
        cmd.CommandText = "SELECT MAX(BillNumber) AS BillNumber FROM TAXINVOICE WHERE BillNumber LIKE '" & Year(newDate).ToString & "%' ORDER BY BillNumber DESC"

        Dim drd As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        billnum = "000001"
        If drd.Read = True Then
            If IsDBNull(drd.Item("BillNumber")) = False Then
                ' Takes the last six digits of the highest number, adds one and left-pads to six
                ' characters: a stored sequence of 000123 gives 124, the loop runs for lengths 3,
                ' 4 and 5 and yields "000124"; a result of seven digits gets no padding.
                billnum = (Long.Parse(Microsoft.VisualBasic.Right(drd.Item("BillNumber").ToString, 6)) + 1).ToString
                For z = Len(billnum) To 5
                    billnum = "0" & billnum
                Next
            End If
        End If
        drd.Close()
        ' The stored key is four year digits followed by the six-digit sequence; the label shows
        ' the prefix plus the last eight characters, that is two year digits and the sequence.
        billnum = Year(newDate).ToString & billnum
        lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(billnum, 8)
        ' No column list is given, so the values must follow the TAXINVOICE column order exactly,
        ' including the two literal 1 values; changing the table's columns breaks this insert.
        cmd.CommandText = "INSERT INTO TAXINVOICE VALUES(@BillNumber,@BillDate,@Name,@ContactNumber,@Address,@DC,@TotalDiscount,@TotalVAT,@DiscountAll,@GrandTotal,1,@RoundOff,@TIN,@CashPaid,@BankPaid,@Note,@RefNumber,@Nr,@Topic,@Membership,@Redeem, 1,@Area, @InterState, @Prefix,@POS,@OrderNumber)"
        cmd.Parameters.AddWithValue("@BillNumber", billnum)
        cmd.Parameters.AddWithValue("@BillDate", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@DC", cmbdc.Text.Trim)
        ' Commas are stripped because Val stops at the first character it cannot read, so
        ' "1,250.00" would become 1 instead of 1250.
        cmd.Parameters.AddWithValue("@TotalDiscount", Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@TotalVAT", Val(footer.Rows(0).Cells(14).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@DiscountAll", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@GrandTotal", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@CashPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        cmd.Parameters.AddWithValue("@RefNumber", txtRefNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@Nr", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        cmd.Parameters.AddWithValue("@Membership", txtMembership.Text.Trim)
        cmd.Parameters.AddWithValue("@Redeem", Val(lblRedeem.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        cmd.Parameters.AddWithValue("@Prefix", strPrefix)
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@OrderNumber", txtOrderNumber.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Only when a return number is shown is that return record tagged with this bill number;
        ' the LIKE match acts as equality unless the text holds % or _.
        If lblReturnBillNumber.Text.Trim <> "" Then
            cmd.Parameters.Clear()
            cmd.CommandText = "UPDATE RETURNSALES SET BillNumber=@BillNumber WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
            cmd.Parameters.AddWithValue("@BillNumber", billnum)
            cmd.Parameters.AddWithValue("@ReturnSalesNumber", lblReturnBillNumber.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        ' Shipping and item rows for this bill number are deleted before being inserted again, so
        ' rerunning the writes for the same number leaves one set of rows rather than duplicates.
        cmd.CommandText = "DELETE FROM TAXINVOICESHIP WHERE BillNumber LIKE '" & billnum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        If cmbShipName.Text.Trim <> "" Then
            ' ShipMode is 1 for air, 2 for sea and 0 when neither option is checked.
            Dim Shp As Integer = 0
            If btnShipAir.Checked Then
                Shp = 1
            ElseIf btnShipSea.Checked Then
                Shp = 2
            End If
            cmd.Parameters.Clear()
            cmd.CommandText = "INSERT INTO TAXINVOICESHIP VALUES(@BillNumber,@ShipName,@ShipContact,@ShipTIN,@ShipVehicle,@ShipMode,@ShipAddress,@ShipArea)"
            cmd.Parameters.AddWithValue("@BillNumber", billnum)
            cmd.Parameters.AddWithValue("@ShipName", cmbShipName.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipContact", txtShipContact.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipTIN", txtShipTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipVehicle", txtShipVehicle.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipMode", Shp)
            cmd.Parameters.AddWithValue("@ShipAddress", txtShipAddress.Text.Trim)
            cmd.Parameters.AddWithValue("@ShipArea", cmbShipArea.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        End If
        cmd.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber LIKE '" & billnum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        For z = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is empty are skipped; any other cell read below that is
            ' Nothing throws, and the Catch rolls back the whole bill.
            If IsNothing(dgbill.Rows(z).Cells(0).Value) = False Then
                With dgbill.Rows(z)
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(@BillNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@Rate,@MRP,@DiscountPercent,@Discount,@VATPercent,@VAT,@CessPercent,@Cess,@Amount,@UnitValue,@ProductAmount,@PStatus)"
                    cmd.Parameters.AddWithValue("@BillNumber", billnum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@MRP", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@DiscountPercent", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Discount", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(13).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VAT", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Cess", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Amount", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ProductAmount", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' Each dgAdd row lowers Stock for its item code and batch by the quantity in column 2,
        ' while each dgDeduct row below raises it; rows with a blank code are ignored.
        For z = 0 To dgAdd.Rows.Count - 1
            If dgAdd.Rows(z).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(z).Cells(2).Value.ToString.Trim.Replace(",", "")))
                cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(z).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(z).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        For z = 0 To dgDeduct.Rows.Count - 1
            If dgDeduct.Rows(z).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(z).Cells(2).Value.ToString.Replace(",", "")))
                cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(z).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(z).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' Commit runs only after every statement succeeded; the Catch rolls back and rethrows so
        ' menuSave_Click stops before marking the bill saved, and Finally closes the connection in
        ' both cases.
        tr.Commit()
        Catch
            tr.Rollback()
            Throw
        Finally
            cn.Close()
        End Try
        ' After a save the date can only move within its financial year and no later than the
        ' chosen day: the maximum becomes the last second of that day.
        menuDelete.Enabled = True
        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        ' The minimum is 1 April of the financial year holding the date, the same year rule used
        ' for numbering above.
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
    End Sub

    ''' <summary>
    ''' Runs the full save sequence; the order matters because discount, round-off and due amounts
    ''' must be settled in the form before saver or updater read them.
    ''' </summary>
    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
        ' An empty item grid is allowed, but only after the user confirms.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' If cash plus bank payment exceeds the grand total, the user must confirm before
            ' anything is saved.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' Reformats the amount boxes to SRD decimal places, so the text that saver parses and
            ' stores matches what is displayed.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)
            ' patsaver runs on its own connection outside saver's transaction, so a customer added
            ' here stays even if the bill is later not saved.
            If chkCust.Checked Then
                patsaver()
            End If
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
                DiscIndividual()
            End If
            If chkRoundOff.Checked Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                txtRoundOff.Text = ""
                ' Round-off is the grand total rounded to whole units, midpoints away from zero,
                ' minus the grand total: 1234.50 gives 0.50 and 1234.40 gives -0.40.
                ' BoolDontAmountPaid is true only while the text is reassigned, and only when
                ' neither paid amount equals the total.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
                BoolDontAmountPaid = False
            End If
            ' A zero result from DuePendingCalculation stops the save before any invoice data is
            ' written.
            If DuePendingCalculation() = 0 Then
                Exit Sub
            End If
            ' updt 0 means a bill not yet stored, so a new number is allocated; after either path
            ' updt becomes 1, so saving again goes through updater instead of creating a second
            ' bill.
            If updt = 0 Then
                saver()
                If ChkSendSMS.Checked Or chkSendOwner.Checked Then
                    ' The message arguments are collected after saver returns, so they carry the
                    ' newly shown bill number and the formatted paid amounts.
                    Dim WA As New WorkArgs
                    WA.PrmName = cmbname.Text.Trim
                    WA.PrmPH = txtcontact.Text.Trim
                    WA.PrmCompany = CompName
                    WA.PrmOwnerNumber = OwnerNumber
                    WA.PrmSendSMS = ChkSendSMS.Checked
                    WA.PrmSendToOwner = chkSendOwner.Checked
                    WA.PrmFooter = SMSSign
                    WA.PrmCr = "Rs"
                    WA.PrmInNum = lblbillno.Text
                    WA.PrmGrdTotal = lblGrdTotal.Text.Trim
                    WA.PrmDuePending = DuePending
                    WA.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)
                    WA.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)

                    System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
                    ' The job goes to the first worker checked that is idle; if none is idle, no
                    ' message is sent for this bill.
                    If Not BWSMSSender1.IsBusy Then
                        BWSMSSender1.RunWorkerAsync(WA)
                    ElseIf Not BWSMSSender3.IsBusy Then
                        BWSMSSender3.RunWorkerAsync(WA)
                    ElseIf Not BWSMSSender3.IsBusy Then
                        BWSMSSender3.RunWorkerAsync(WA)
                    End If
                End If
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            ' The stock-movement grids are cleared so the same stock changes are not applied again
            ' on the next save.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            MsgBox("Invoice saved successfully.", MsgBoxStyle.Information, "Saved")
            ' With AutoNewInvoice set, the form is reset through NewEntry once the user has seen
            ' the confirmation.
            If AutoNewInvoice Then
                NewEntry()
            End If
        End If
    End Sub
End Class
