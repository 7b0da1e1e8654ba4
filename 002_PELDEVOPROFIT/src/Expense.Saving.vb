' Saves an expense entry from the form to SQL Server and then prints or exports it, after
' optionally spreading a bill-level discount across the line items. Both menu handlers validate
' the entry, normalise the discount and round-off boxes, call DiscIndividual when a discount is
' present, then choose saver or updater from the updt flag before calling printer. saver assigns a
' new number from the highest one stored for the current April-to-March session and writes the
' EXPENSE header plus one EXPENSEITEMS row per filled grid row; updater rewrites the header and
' items for the number already held in ExpNum. Every money value is read as formatted text and
' parsed with Val after its commas are removed.
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports DGVfooter_Basic.DGVfooter
Imports DGVfooter_Basic
Imports System.Windows.Forms
Imports System.ComponentModel
Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    'DiscIndividual is used to save the entered discount in footer discount to individual items
    'Code can pick from the board and allocate individual discount based upon the total value of the total bill amount can be edited as required
    'Can add own discounts to respective items in the list 
    'DISCOUNTED TAX VALUE
    ''' <summary>
    ''' Spreads the footer discount over the filled rows and recomputes each row's tax and amount.
    ''' It then rewrites footer cells 8, 9, 11 and 12 from the new row values.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim allot As Double = 0
        Dim disc, filltot, filldisc, bald As Double
        filldisc = 0
        bald = 0
        filltot = 0
        Dim qty, allocateDiscPercnt As Double
        ' Val stops at the first character it cannot parse, so a blank or non-numeric box yields
        ' 0, which is why callers only run this routine when the discount is non-zero.
        disc = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        allocateDiscPercnt = Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", ""))
        ' Rescales the entered discount against the footer amount. Example: footer 1180, grand
        ' total label 1062 and entered 118 give 1180*118/(1062+118) = 118.
        disc = allocateDiscPercnt * disc / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + disc)
        For ct As Integer = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(ct).Cells(0).Value) Then
                With dgbill
                    ' A row's share is proportional to its cell 9 over the footer amount.
                    ' Continuing the example, a row with cell 9 = 500 gets 500*118/1180 = 50.
                    allot = Val(.Rows(ct).Cells(9).Value.ToString.Trim.Replace(",", "")) * disc / allocateDiscPercnt
                    ' The share is added to the discount the row already carries, not written over
                    ' it, so earlier per-item discounts are kept.
                    .Rows(ct).Cells(8).Value = FormatNumber(Val(.Rows(ct).Cells(8).Value.ToString.Trim.Replace(",", "")) + allot, 2)
                    ' Recomputes the row's taxable value as rate times quantity minus the new
                    ' total discount. For rate 100, qty 5 and a discount that is now 50, this
                    ' gives 450.
                    .Rows(ct).Cells(9).Value = FormatNumber((Val(.Rows(ct).Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(.Rows(ct).Cells(4).Value.ToString.Trim.Replace(",", "")) - Val(.Rows(ct).Cells(8).Value.ToString.Trim.Replace(",", ""))), 2)

                    ' Tax is the taxable value times the percentage in cell 10. For 450 at 18 this
                    ' is 81.
                    .Rows(ct).Cells(11).Value = FormatNumber(Val(.Rows(ct).Cells(9).Value.ToString.Trim.Replace(",", "")) * Val(.Rows(ct).Cells(10).Value.ToString.Trim.Replace(",", "")) / 100, 2)
                    ' Row amount is the taxable value plus tax, so 450 + 81 = 531.
                    .Rows(ct).Cells(12).Value = FormatNumber(Val(.Rows(ct).Cells(9).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(ct).Cells(11).Value.ToString.Trim.Replace(",", "")), 2)

                    ' Running sums start from zero and cover only the rows that passed the cell 0
                    ' check. qty here sums amounts (cell 12), not quantities.
                    filltot += Val(.Rows(ct).Cells(8).Value.ToString.Trim.Replace(",", ""))
                    filldisc += Val(.Rows(ct).Cells(9).Value.ToString.Trim.Replace(",", ""))
                    bald += Val(.Rows(ct).Cells(11).Value.ToString.Trim.Replace(",", ""))
                    qty += Val(.Rows(ct).Cells(12).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        ' Clearing both discount boxes keeps a later save from applying the same discount a second
        ' time on top of the updated cell 8 values.
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""
        ' The footer is overwritten with the new sums so that saver and updater read the
        ' post-discount discount and tax totals from cells 8 and 11.
        With footer.Rows(0)
            .Cells(8).Value = FormatNumber(filltot, 2)
            .Cells(9).Value = FormatNumber(filldisc, 2)
            .Cells(11).Value = FormatNumber(bald, 2)
            .Cells(12).Value = FormatNumber(qty, 2)
        End With
        ' The label receives the summed row amounts.
        lblTotal.Text = qty
    End Sub
    'menuPSave_Click saves the entry and prints it
    Private Sub menuPSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuPSave.Click
        ' An empty grid is allowed only after the user confirms it.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        ' A name is the only field required here; the handler exits before anything is changed
        ' when it is blank.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' Rewriting both boxes at two decimals puts the values in the same form the save routines
        ' later parse.
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
        ' The discount is spread into the rows only when one was entered.
        If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = 0 Then DiscIndividual()
        If chkRoundOff.Checked Then
            txtRoundOff.Text = ""
            ' Round-off is the nearest whole grand total minus the grand total, with halves
            ' rounded away from zero. A total of 1062.50 gives 0.50, and 1062.49 gives -0.49.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
        End If
        ' updt 0 creates a new entry and updt 1 updates the current one; printer still runs for
        ' any other value.
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        printer(1)
        ' Setting updt to 1 after the first save makes every later save of this form an update of
        ' the same number.
        updt = 1
    End Sub

    'menuExport_Click saves the entry and exports it
    Private Sub menuExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuExport.Click

        ' Same validation and preparation as the print handler; only the printer argument differs.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
        If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = 0 Then DiscIndividual()
        If chkRoundOff.Checked Then
            txtRoundOff.Text = ""
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
        End If
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        ' The value 2 is what distinguishes this handler from the print handler.
        printer(2)
        updt = 1

    End Sub

    'saver method is used to save the newly created entries for the day
    'can insert multiple entry of multiple records

    Private Sub saver()

        Dim sqlconn As New SqlConnection
        Dim se As String
        Dim fetcher As SqlDataReader
        Dim auto As Integer = 0
        Dim num As Long = 0
        se = ""
        Dim dat As Date = dtDate.Value
        ' The connection is opened before the Try block, so the Finally close only covers work
        ' done after a successful open.
        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        sqlconn.Open()
        Try
        Dim dataentry_commander As SqlCommand = sqlconn.CreateCommand

        'Accounting session must be broken when month shifted to next session(Can only happen in Month of April) 
        'here month is tested for less than 4 and the year is reduced to 1 to capture the session
        If dat.Month < 4 Then dat = dat.AddYears(-1)

        ' Finds the highest number stored under the session's year prefix. The LIKE prefix relies
        ' on numbers being the four-digit year followed by a six-digit serial.
        dataentry_commander.CommandText = "SELECT MAX(ExpNumber) AS ExpNumber FROM EXPENSE WHERE ExpNumber LIKE '" & dat.Year.ToString & "%' ORDER BY ExpNumber DESC"

        fetcher = dataentry_commander.ExecuteReader
        dataentry_commander.Dispose()
        ' With no stored number for the session, or a NULL maximum, the serial starts at 000001.
        ExpNum = "000001"
        If fetcher.Read Then
            If Not IsDBNull(fetcher("ExpNumber")) Then
                ' Takes the last six characters as the serial and adds one. A stored maximum
                ' ending in 000041 becomes 42, which the loop below pads back to 000042. A serial
                ' past six digits is kept as is, because padding only adds zeros.
                ExpNum = (Long.Parse(Strings.Right(fetcher("ExpNumber").ToString, 6)) + 1).ToString
                auto = Len(ExpNum)

                'To gain serial flow of account numbers
                While auto < 6
                    ExpNum = "0" + ExpNum
                    auto += 1
                End While

            End If
        End If
        fetcher.Close()

        ' Prefixing the session year gives the full key stored in EXPENSE and EXPENSEITEMS. ExpNum
        ' is kept for later updater calls.
        ExpNum = dat.Year.ToString & ExpNum
        ' The label shows the last eight characters: with a four-digit year, that is the last two
        ' year digits and the serial.
        lblbillno.Text = Microsoft.VisualBasic.Right(ExpNum, 8)
        ' The two literal values 1 and 0 are fixed for every new entry, and updater never changes
        ' them.
        dataentry_commander.CommandText = "INSERT INTO EXPENSE VALUES(@ExpNumber,@BillTime,@Name,@ContactNumber,@TIN,@POS,@Address,@Area,@RefNumber,@DiscountTotal,@VAT,@RoundOff,@Total,1,0,@InterState,@AmountPaid,@BankPaid,@BankNote,@URD)"
        dataentry_commander.Parameters.Clear()
        dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
        ' The bill time is stored as the date converted to a string by CStr, so its text follows
        ' the current culture's format.
        dataentry_commander.Parameters.AddWithValue("@BillTime", CStr(dtDate.Value))
        dataentry_commander.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(11).Value.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        dataentry_commander.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@URD", Val(chkURD.Checked))
        ' Header first: the item rows below are keyed by the same ExpNum.
        dataentry_commander.ExecuteNonQuery()
        dataentry_commander.Dispose()

        ' Clears any item rows already stored under this number before inserting, so a repeated
        ' insert does not duplicate lines.
        dataentry_commander.CommandText = "DELETE FROM EXPENSEITEMS WHERE ExpNumber LIKE @ExpNumber"
        dataentry_commander.Parameters.Clear()
        dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
        dataentry_commander.ExecuteNonQuery()
        dataentry_commander.Dispose()

        'each rows of daygridview are checked is any rows are empty (since a blank row is always present for additional entry)
        'all non blank rows are saved for the respective billnumber in the EXPENSEITEMS table
        For auto = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is empty are skipped. A filled row must have every cell read
            ' below set, because ToString is called on each Value.
            If Not (IsNothing(dgbill.Rows.Item(auto).Cells(0).Value)) Then
                With dgbill
                    ' The taxable value in cell 9 is not stored. Only the discount, tax
                    ' percentage, tax and amount are saved.
                    dataentry_commander.CommandText = "INSERT INTO EXPENSEITEMS(ExpNumber,Category,ItemSpec,HSN,Qty,Unit,Rate,DiscountPercent,Discount,VATPercent,VAT,Amount) VALUES(@ExpNumber,@Category,@ItemSpec,@HSN,@Qty,@Unit,@Rate,@DiscountPercent,@Discount,@VATPercent,@VAT,@Amount)"
                    dataentry_commander.Parameters.Clear()
                    dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
                    dataentry_commander.Parameters.AddWithValue("@Category", .Rows(auto).Cells(1).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@ItemSpec", .Rows(auto).Cells(2).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@HSN", .Rows(auto).Cells(3).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@Qty", Val(.Rows(auto).Cells(4).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Unit", .Rows(auto).Cells(5).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@Rate", Val(.Rows(auto).Cells(6).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@DiscountPercent", Val(.Rows(auto).Cells(7).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Discount", Val(.Rows(auto).Cells(8).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@VATPercent", Val(.Rows(auto).Cells(10).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@VAT", Val(.Rows(auto).Cells(11).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Amount", Val(.Rows(auto).Cells(12).Value.ToString.Trim.Replace(",", "")))
                End With
                dataentry_commander.ExecuteNonQuery()
                dataentry_commander.Dispose()
            End If
        Next
        Finally
            ' The connection closes whether or not an insert fails; the UI changes below run only
            ' if no exception was thrown.
            sqlconn.Close()
        End Try
        ' Deleting is enabled only once the entry exists in the database.
        menuDelete.Enabled = True
        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' After saving, the date is limited to the end of the saved day and to the start of its
        ' April-to-March session. For a February date, the minimum is 1 April of the previous
        ' year.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        If dtDate.Value.Month < 4 Then dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year Else dtDate.MinDate = "01 April " & dtDate.Value.Year

    End Sub

    ''' <summary>
    ''' Rewrites an entry that saver already created, using the number in ExpNum. It must not run
    ''' before ExpNum holds a saved number.
    ''' </summary>
    Private Sub updater()

        Dim sqlconn As New SqlConnection
        Dim ab As Integer
        Dim dataentry_commander As SqlCommand
        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        sqlconn.Open()
        Try
        dataentry_commander = sqlconn.CreateCommand

        ' Matches on the stored number with LIKE. Since a digit-only key contains no wildcards,
        ' this picks the single entry. The number and the two fixed columns set at insert are left
        ' unchanged.
        dataentry_commander.CommandText = "UPDATE EXPENSE SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, TIN=@TIN, POS=@POS, RefNumber=@RefNumber, Address=@Address, Area=@Area, DiscountTotal=@DiscountTotal, VAT=@VAT, Total=@Total, RoundOff=@RoundOff, InterState=@InterState, AmountPaid=@AmountPaid, BankPaid=@BankPaid, BankNote=@BankNote, URD=@URD WHERE ExpNumber LIKE @ExpNumber"
        dataentry_commander.Parameters.Clear()
        dataentry_commander.Parameters.AddWithValue("@BillTime", CStr(dtDate.Value))
        dataentry_commander.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(11).Value.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        dataentry_commander.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        dataentry_commander.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        dataentry_commander.Parameters.AddWithValue("@URD", Val(chkURD.Checked))
        dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
        dataentry_commander.ExecuteNonQuery()
        dataentry_commander.Dispose()

        ' The old item rows are removed and rebuilt from the grid, so deleted or edited lines are
        ' replaced in full rather than merged.
        dataentry_commander.CommandText = "DELETE FROM EXPENSEITEMS WHERE ExpNumber LIKE @ExpNumber"
        dataentry_commander.Parameters.Clear()
        dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
        dataentry_commander.ExecuteNonQuery()
        dataentry_commander.Dispose()

        ' Uses the same filled-row rule and column mapping as saver, so both paths store identical
        ' item data.
        For ab = 0 To dgbill.RowCount - 1
            If Not (IsNothing(dgbill.Rows.Item(ab).Cells(0).Value)) Then
                With dgbill
                    dataentry_commander.CommandText = "INSERT INTO EXPENSEITEMS(ExpNumber,Category,ItemSpec,HSN,Qty,Unit,Rate,DiscountPercent,Discount,VATPercent,VAT,Amount) VALUES(@ExpNumber,@Category,@ItemSpec,@HSN,@Qty,@Unit,@Rate,@DiscountPercent,@Discount,@VATPercent,@VAT,@Amount)"
                    dataentry_commander.Parameters.Clear()
                    dataentry_commander.Parameters.AddWithValue("@ExpNumber", ExpNum)
                    dataentry_commander.Parameters.AddWithValue("@Category", .Rows(ab).Cells(1).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@ItemSpec", .Rows(ab).Cells(2).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@HSN", .Rows(ab).Cells(3).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@Qty", Val(.Rows(ab).Cells(4).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Unit", .Rows(ab).Cells(5).Value.ToString)
                    dataentry_commander.Parameters.AddWithValue("@Rate", Val(.Rows(ab).Cells(6).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@DiscountPercent", Val(.Rows(ab).Cells(7).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Discount", Val(.Rows(ab).Cells(8).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@VATPercent", Val(.Rows(ab).Cells(10).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@VAT", Val(.Rows(ab).Cells(11).Value.ToString.Trim.Replace(",", "")))
                    dataentry_commander.Parameters.AddWithValue("@Amount", Val(.Rows(ab).Cells(12).Value.ToString.Trim.Replace(",", "")))
                End With
                dataentry_commander.ExecuteNonQuery()
                dataentry_commander.Dispose()
            End If
        Next

        Finally
            ' Unlike saver, no form state changes after an update; only the connection is closed.
            sqlconn.Close()
        End Try

    End Sub

End Class
