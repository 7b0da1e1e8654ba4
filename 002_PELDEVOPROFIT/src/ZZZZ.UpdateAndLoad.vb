' Loads, edits and saves one tax invoice on this form. The `updt` flag chooses the save path:
' `NewEntry` sets it to 0 so `cmdsave_Click` inserts through `saver`, while `FrAcNumDisplayer` and
' every finished save set it to 1 so the next save rewrites through `updater`. `FrAcNumDisplayer`
' also sets `billnum`, which `updater` uses as the key for every statement. The `dgAdd` and
' `dgDeduct` grids hold pending stock changes. `updater` applies them, and they are cleared after
' each save and on each load so the same change is not applied twice.
Imports System.Drawing.Printing
Partial Public Class ZZZZ
    Inherits Form
#Region "save"
    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles cmdsave.Click
        ' Only the customer name is required. Text that is blank or only spaces stops the save and
        ' puts the cursor back in the name box.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        ' The amounts are shown with thousands separators, so commas are removed before `Val`,
        ' which reads only the leading number. For example, cash "1,000.00" plus bank "500" gives
        ' 1500, which is more than a total of "1,200.00", so the prompt appears. Answering Yes
        ' lets an overpayment through.
        If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", vbYesNo, "Alert") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The four amount boxes are rewritten to two decimals, so the text that is saved matches
        ' what is displayed. For example, "1234.5" becomes "1,234.50" under a comma-grouping
        ' locale, and empty text becomes "0.00".
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), 2)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), 2)
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)

        ' `patsaver` runs before the due check, so it has already run even when the save then
        ' stops at the next line.
        If chkCust.Checked = True Then patsaver()
        ' A result of zero ends the save before `saver` or `updater` runs, so the grids and `updt`
        ' are left as they were.
        If DuePendingCalculation() = 0 Then Exit Sub
        ' 0 means a fresh entry from `NewEntry`, and 1 means an invoice that was loaded or already
        ' saved on this form.
        If updt = 0 Then
            saver()
            If ChkSendSMS.Checked = True Or chkSendOwner.Checked = True Then
                ' Messages go out only for new invoices, never on an update. The worker receives
                ' the values captured at this moment rather than reading the controls later.
                Dim w As New WorkArgs()
                w.PrmName = cmbname.Text.Trim
                w.PrmPH = txtcontact.Text.Trim
                w.PrmCompany = CompName
                w.PrmOwnerNumber = OwnerNumber
                w.PrmSendSMS = ChkSendSMS.Checked
                w.PrmSendToOwner = chkSendOwner.Checked
                w.PrmFooter = SMSSign
                w.PrmCr = cr
                w.PrmInNum = lblbillno.Text
                w.PrmGrdTotal = lblGrdTotal.Text.Trim
                w.PrmDuePending = DuePending
                w.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), 2)
                w.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
                Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
                ' The three workers are tried in order and the first idle one takes the job. If
                ' all three are busy, no message is sent and the user is not told.
                If BWSMSSender1.IsBusy <> True Then
                    BWSMSSender1.RunWorkerAsync(w)
                ElseIf BWSMSSender2.IsBusy <> True Then
                    BWSMSSender2.RunWorkerAsync(w)
                ElseIf BWSMSSender3.IsBusy <> True Then
                    BWSMSSender3.RunWorkerAsync(w)
                End If
            End If
        ElseIf updt = 1 Then
            updater()
        End If
        ' From here on, a second click on the same form goes through `updater` instead of
        ' inserting again.
        updt = 1
        ' Once these adjustments have been saved, clearing them stops a later save of this invoice
        ' from applying the same stock changes again.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Invoice saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
#End Region
#Region "updater"
    ''' <summary>
    ''' Rewrites a stored invoice's header and item lines from the form and applies pending stock
    ''' changes. The item tables are replaced in full, so a grid row that was removed is no longer
    ''' stored once this runs.
    ''' </summary>
    Private Sub updater()
        Dim cn As New SqlClient.SqlConnection
        Dim tran As SqlClient.SqlTransaction = Nothing
        Try
        Dim lck As New Boolean
        lck = False
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        ' The header update, the line replacement and the stock changes all run in this one
        ' transaction. Any exception rolls all of them back and is rethrown, so `cmdsave_Click`
        ' never reaches its success message, its `updt` change or its grid clearing.
        tran = cn.BeginTransaction()
        Dim command As SqlClient.SqlCommand
        command = cn.CreateCommand
        command.Transaction = tran
        command.CommandText = "UPDATE TAXINVOICE SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, TIN=@TIN, Address=@Address, Reference=@Reference, DiscountTotal=@DiscountTotal, VAT=@VAT, Discount=@Discount, " & _
                              "Total=@Total, RoundOff=@RoundOff, AmountPaid=@AmountPaid, BankPaid=@BankPaid, BankNote=@BankNote, Note=@Note, RefNumber=@RefNumber WHERE BillNumber LIKE @BillNumber"
        command.Parameters.AddWithValue("@BillTime", dtDate.Value)
        command.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        command.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        command.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        command.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        command.Parameters.AddWithValue("@Reference", cmbdc.Text.Trim)
        ' Footer cells 7 and 9 hold the summed line discounts and VAT as formatted text, as
        ' `FrAcNumDisplayer` fills them, so commas are stripped before they are stored.
        command.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(7).Value.Replace(",", "")))
        command.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(9).Value.Replace(",", "")))
        command.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        command.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        command.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        command.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        command.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        command.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        command.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        command.Parameters.AddWithValue("@RefNumber", txtRefNumber.Text.Trim)
        ' Concatenating with "" always passes a String, even when `billnum` holds Nothing.
        ' `billnum` is set by `FrAcNumDisplayer` from `FrAcNum`.
        command.Parameters.AddWithValue("@BillNumber", billnum & "")
        command.ExecuteNonQuery()
        command.Dispose()
        Dim i As Integer
        ' The delete runs inside the transaction, so if a later insert fails the old lines come
        ' back on rollback.
        command.CommandText = "DELETE FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@BillNumber", billnum & "")
        command.ExecuteNonQuery()
        command.Dispose()
        ' Grid columns 1 to 13 map to ItemCode through PStatus, in the same order
        ' `FrAcNumDisplayer` adds them. Column 0 holds the literal "Dlt" and is not stored, so a
        ' change of column order must be made in both methods.
        For i = 0 To dgbill.RowCount - 1
            With dgbill.Rows(i)
                command.CommandText = "INSERT INTO TAXINVOICEITEMS(BillNumber,ItemCode,Category,ItemSpec,Qty,Unit,Rate,Discount,VATPercent,VAT,Amount,UnitValue,ProductAmount,PStatus) VALUES(@BillNumber,@ItemCode,@Category,@ItemSpec,@Qty,@Unit,@Rate,@Discount,@VATPercent,@VAT,@Amount,@UnitValue,@ProductAmount,@PStatus)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@BillNumber", billnum & "")
                ' A cell with no value makes `.Value.ToString` throw, which rolls back the whole
                ' update.
                command.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                command.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                command.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                ' Numeric cells hold display text, so "1,234.50" is stripped to "1234.50" and
                ' `Val` returns 1234.5.
                command.Parameters.AddWithValue("@Qty", Val(.Cells(4).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@Unit", .Cells(5).Value.ToString)
                command.Parameters.AddWithValue("@Rate", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@Discount", Val(.Cells(7).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@VATPercent", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@VAT", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@Amount", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@UnitValue", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@ProductAmount", Val(.Cells(12).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@PStatus", .Cells(13).Value.ToString.Trim)
            End With
            command.ExecuteNonQuery()
            command.Dispose()
        Next

        command.CommandText = "DELETE FROM TAXINVOICEOTHERITEMS WHERE BillNumber LIKE @BillNumber"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@BillNumber", billnum & "")
        command.ExecuteNonQuery()
        command.Dispose()
        ' Other-item columns 1 to 6 map to Category, ItemSpec, Qty, Unit, UnitValue and ItemCode,
        ' matching the order used when they are loaded. These rows never change stock here.
        For i = 0 To dgOtherItem.RowCount - 1
            With dgOtherItem.Rows(i)
                command.CommandText = "INSERT INTO TAXINVOICEOTHERITEMS(BillNumber,Category,ItemSpec,Qty,Unit,UnitValue,ItemCode) VALUES(@BillNumber,@Category,@ItemSpec,@Qty,@Unit,@UnitValue,@ItemCode)"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@BillNumber", billnum & "")
                command.Parameters.AddWithValue("@Category", .Cells(1).Value.ToString)
                command.Parameters.AddWithValue("@ItemSpec", .Cells(2).Value.ToString)
                command.Parameters.AddWithValue("@Qty", Val(.Cells(3).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@Unit", .Cells(4).Value.ToString.Trim)
                command.Parameters.AddWithValue("@UnitValue", Val(.Cells(5).Value.ToString.Replace(",", "")))
                command.Parameters.AddWithValue("@ItemCode", .Cells(6).Value.ToString)
            End With
            command.ExecuteNonQuery()
            command.Dispose()
        Next
        ' If no header row matches, `lck` stays False and no stock is changed.
        command.CommandText = "SELECT Present FROM TAXINVOICE WHERE BillNumber LIKE @BillNumber"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@BillNumber", billnum & "")
        Dim reader As SqlClient.SqlDataReader
        reader = command.ExecuteReader
        command.Dispose()
        If reader.Read Then
            ' A null Present value cannot convert to Boolean, so it throws and the update rolls
            ' back.
            lck = reader.Item("Present")
        End If
        ' The reader must be closed before the shared command runs again on this connection.
        reader.Close()
        ' Stock moves only for invoices whose Present flag is True. Otherwise the pending rows are
        ' ignored here but are still cleared by `cmdsave_Click`.
        If lck = True Then
            ' In each row of the add grid, cell 0 is the item name, cell 1 an optional item code
            ' and cell 2 the quantity. Each row lowers ITEMS stock by name and also lowers one
            ' SUBITEMS match. For example, a row with name "Cement", a blank code and quantity 5
            ' takes 5 from the ITEMS row for Cement and 5 from the matching SUBITEMS row chosen by
            ' the name-based branch below.
            For i = 0 To dgAdd.Rows.Count - 1
                command.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE Name LIKE @Name"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")))
                command.Parameters.AddWithValue("@Name", dgAdd.Rows(i).Cells(0).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
                ' When a code is present, SUBITEMS is matched by code. When it is blank, the match
                ' combines the fixed code prefix with the item name.
                If dgAdd.Rows(i).Cells(1).Value.ToString.Trim <> "" Then
                    command.CommandText = "UPDATE SUBITEMS SET Stock=Stock-@Qty WHERE ItemCode LIKE @ItemCode"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    command.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(1).Value.ToString)
                    command.ExecuteNonQuery()
                    command.Dispose()
                Else
                    command.CommandText = "UPDATE SUBITEMS SET Stock=Stock-@Qty WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @ItemName"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    command.Parameters.AddWithValue("@ItemName", dgAdd.Rows(i).Cells(0).Value.ToString)
                    command.ExecuteNonQuery()
                    command.Dispose()
                End If
            Next
            ' The deduct grid mirrors the add grid with the same cell layout, but each row adds
            ' its quantity back to stock.
            For i = 0 To dgDeduct.Rows.Count - 1
                command.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE Name LIKE @Name"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")))
                command.Parameters.AddWithValue("@Name", dgDeduct.Rows(i).Cells(0).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
                If dgDeduct.Rows(i).Cells(1).Value.ToString.Trim <> "" Then
                    command.CommandText = "UPDATE SUBITEMS SET Stock=Stock+@Qty WHERE ItemCode LIKE @ItemCode"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")))
                    command.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(1).Value.ToString)
                    command.ExecuteNonQuery()
                    command.Dispose()
                Else
                    command.CommandText = "UPDATE SUBITEMS SET Stock=Stock+@Qty WHERE ItemCode LIKE 'ZZZZZZ%' AND ItemName LIKE @ItemName"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")))
                    command.Parameters.AddWithValue("@ItemName", dgDeduct.Rows(i).Cells(0).Value.ToString)
                    command.ExecuteNonQuery()
                    command.Dispose()
                End If
            Next
        End If
            ' None of the statements above are kept unless this commit is reached.
            tran.Commit()
        Catch
            ' `tran` is still Nothing if opening the connection or beginning the transaction
            ' failed. `Throw` rethrows the original exception with its stack trace.
            If tran IsNot Nothing Then tran.Rollback()
            Throw
        Finally
            ' The connection is closed on both success and failure.
            cn.Close()
        End Try
    End Sub
#End Region
#Region "Clear"
    Private Sub cmdre_Click(sender As Object, e As EventArgs) Handles cmdre.Click
        ' Only a Yes answer resets the form; answering No keeps the current entry untouched.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", vbYesNo, "Alert") = MsgBoxResult.Yes Then
            Call NewEntry()
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to a blank invoice. Setting `updt` to 0 makes the next save insert a new
    ''' invoice instead of updating one.
    ''' </summary>
    Private Sub NewEntry()
        ' Tomorrow minus one second is 23:59:59 today, so any time today can be picked but no
        ' future day can.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        ' The earliest date is the 1 April that starts the current financial year. A February date
        ' gives 1 April of the previous year, and a May date gives 1 April of the same year.
        If dtDate.Value.Month < 4 Then dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year Else dtDate.MinDate = "01 April " & dtDate.Value.Year
        ' A new entry hides Delete and turns printing and export back on, which a loaded invoice
        ' may have disabled.
        cmdDelete.Visible = False
        cmdpsave.Enabled = True
        cmdExport.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        chkEditDate.Checked = False
        lblGrdTotal.Text = "0.00"
        txtAmountPaid.Text = "0.00"
        txtBankPaid.Text = "0.00"
        updt = 0
        dgbill.Rows.Clear()
        ' The footer sums start again with the emptied list.
        footer.Rows(0).Cells(4).Value = "0.00" : footer.Rows(0).Cells(6).Value = "0.00" : footer.Rows(0).Cells(7).Value = "0.00"
        footer.Rows(0).Cells(9).Value = "0.00" : footer.Rows(0).Cells(10).Value = "0.00" : footer.Rows(0).Cells(12).Value = "0.00"
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        dgOtherItem.Rows.Clear()
        txtRefNumber.Text = ""
        ' The note and customer name start from the defaults in `FootNote` and `DefCust`.
        txtNote.Text = FootNote
        cmbname.Text = DefCust
        cmbdc.Text = ""
        txtAmountPaid.Text = ""
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        txtBarCode.Text = ""
        cmbcat.Text = ""
        txtrate.Text = ""
        txtqty.Text = ""
        cmbUnit.Items.Clear()
        txtDiscPercent.Text = ""
        txtDiscAmount.Text = ""
        txtvat.Text = ""
        txtamt.Text = ""
        txtValue.Text = ""
        txtNr.Text = ""
        ' Index -1 only deselects the entry; the list of other items stays loaded.
        cmbOtherItems.SelectedIndex = -1
        txtOtherQty.Text = ""
        txtOtherValue.Text = ""
        cmbOtherUnit.Items.Clear()
        cmbname.Focus()
    End Sub
#End Region
#Region "Displayer"

    ''' <summary>
    ''' Loads the invoice keyed by `FrAcNum` into the form: the header, then the item lines with
    ''' their footer totals, then the other items. `billnum` is set before the lookup, so even when
    ''' no row matches it changes while the form stays as it was.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim cn As New SqlClient.SqlConnection
        ' The reader is declared outside Try so that Finally can close whichever reader is open if
        ' an exception occurs.
        Dim reader As SqlClient.SqlDataReader = Nothing
        Try
        billnum = FrAcNum
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Dim command As SqlClient.SqlCommand
        command = cn.CreateCommand
        command.CommandText = "SELECT * FROM TAXINVOICE WHERE BillNumber LIKE @BillNumber"
        command.Parameters.AddWithValue("@BillNumber", billnum & "")
        reader = command.ExecuteReader
        command.Dispose()
        If reader.Read Then
            ' Pending stock changes left from the previous invoice are dropped so they cannot be
            ' applied to this one.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()

            ' With `updt` at 1, the next save goes through `updater` against this `billnum`.
            updt = 1
            cmdDelete.Visible = True
            ' Only the last eight characters of the bill number are displayed.
            lblbillno.Text = Microsoft.VisualBasic.Right(billnum, 8)
            ' The date range is held to the bill's financial year. A June bill gets 1 April of the
            ' same year as its start and 31 March of the next year as its end.
            If Date.Parse(reader("BillTime")).Month < 4 Then dtDate.MinDate = "01 April " & Date.Parse(reader("BillTime")).AddYears(-1).Year Else dtDate.MinDate = "01 April " & Date.Parse(reader("BillTime")).Year
            If Date.Parse(reader("BillTime")).Month >= 4 Then dtDate.MaxDate = "31 March " & Date.Parse(reader("BillTime")).AddYears(1).Year Else dtDate.MaxDate = "31 March " & Date.Parse(reader("BillTime")).Year
            ' An end date later than today is capped at today.
            If dtDate.MaxDate > Date.Today Then dtDate.MaxDate = Today
            ' Converting through this format moves the end to 23:59:59, so the whole last day can
            ' still be chosen.
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")
            ' The value is set after the range so that it falls inside it.
            dtDate.Value = Date.Parse(reader("BillTime"))
            chkEditDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True
            cmbname.Text = reader("Name").ToString
            txtcontact.Text = reader("ContactNumber").ToString
            txtTIN.Text = reader("TIN").ToString
            txtadd.Text = reader("Address").ToString
            cmbdc.Text = reader("Reference").ToString
            txtNote.Text = reader("Note").ToString
            txtRefNumber.Text = reader("RefNumber")
            ' The Present flag decides whether printing, export and Delete are available, so it
            ' can hide the Delete button that was shown above.
            Dim chk As Boolean = reader("Present")
            cmdpsave.Enabled = chk
            cmdExport.Enabled = chk
            cmdDelete.Visible = chk
            Dim qty As Double = 0
            Dim val As Double = 0
            Dim dsc As Double = 0
            Dim vat As Double = 0
            Dim amt As Double = 0
            Dim rawamount As Double = 0
            txtDiscAll.Text = FormatNumber(reader("Discount"), 2)
            txtRoundOff.Text = FormatNumber(reader("RoundOff"), 2)
            Dim CashPaid, BankPaid As Double
            ' The header values are copied into locals because the reader is closed before the
            ' next query runs on the same connection.
            CashPaid = reader("AmountPaid")
            BankPaid = reader("BankPaid")
            txtNr.Text = reader("BankNote")
            reader.Close()
            command = cn.CreateCommand
            command.CommandText = "SELECT * FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber"
            command.Parameters.AddWithValue("@BillNumber", billnum & "")
            reader = command.ExecuteReader
            command.Dispose()
            dgbill.Rows.Clear()
            Do While reader.Read
                ' Column 0 gets the "Dlt" text, and columns 1 to 13 follow the order `updater`
                ' writes back. Quantities use `QtyDecimal` places, while UnitValue and PStatus are
                ' added unformatted.
                dgbill.Rows.Add("Dlt", reader("ItemCode").ToString, reader("Category").ToString, reader("ItemSpec").ToString, FormatNumber(reader("Qty"), QtyDecimal), reader("Unit").ToString, FormatNumber(reader("Rate"), 2), FormatNumber(reader("Discount"), 2), FormatNumber(reader("VATPercent"), 2), FormatNumber(reader("VAT"), 2), FormatNumber(reader("Amount"), 2), reader("UnitValue"), FormatNumber(reader("ProductAmount"), 2), reader("PStatus"))
                qty = qty + reader("Qty")
                ' The value total is Rate times Qty summed per line, not the stored Amount. For
                ' example, lines of rate 10 with quantity 3 and rate 5 with quantity 2 give 40.
                val = val + (reader("Rate") * reader("Qty"))
                dsc = dsc + reader("Discount")
                vat = vat + reader("VAT")
                amt = amt + reader("Amount")
                rawamount = rawamount + reader("ProductAmount")

            Loop
            ' The footer shows the loaded lines' sums in the cells that cmdadd_Click adds to.
            footer.Rows(0).Cells(4).Value = FormatNumber(qty, QtyDecimal)
            footer.Rows(0).Cells(6).Value = FormatNumber(val, 2)
            footer.Rows(0).Cells(7).Value = FormatNumber(dsc, 2)
            footer.Rows(0).Cells(9).Value = FormatNumber(vat, 2)
            footer.Rows(0).Cells(10).Value = FormatNumber(amt, 2)
            footer.Rows(0).Cells(12).Value = FormatNumber(rawamount, 2)
            ' The paid amounts are filled in only after the lines and footer have been loaded.
            txtAmountPaid.Text = FormatNumber(CashPaid, 2)
            txtBankPaid.Text = FormatNumber(BankPaid, 2)
            reader.Close()

            command.CommandText = "SELECT * FROM TAXINVOICEOTHERITEMS WHERE BillNumber LIKE @BillNumber"
            ' The command still carries @BillNumber from the last query, so its parameters are
            ' cleared before the value is added again.
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@BillNumber", billnum & "")
            reader = command.ExecuteReader
            command.Dispose()
            dgOtherItem.Rows.Clear()
            Do While reader.Read
                dgOtherItem.Rows.Add("Dlt", reader("Category").ToString, reader("ItemSpec").ToString, FormatNumber(reader("Qty"), QtyDecimal), reader("Unit").ToString, reader("UnitValue").ToString, reader("ItemCode").ToString)
            Loop
            reader.Close()
        End If
        Finally
            ' If an exception occurs partway through, whatever reader is still open is closed,
            ' then the connection; closing a reader that is already closed does nothing.
            If reader IsNot Nothing Then reader.Close()
            cn.Close()
        End Try
    End Sub
#End Region
End Class
