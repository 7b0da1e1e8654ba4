' Loads the return-sales form's settings from the database and runs its save path. The settings
' loader reads the prefix, format and print tables, calls the footer builder before it writes into
' the footer, and sets currency headers, decimal places and flags. The save handler checks the
' entry, rescales the amount fields, can spread a bill-wide discount across rows and set the
' round-off, then saves or updates and prints. Grid cells are read as text with commas stripped
' and passed to Val, and are written back through FormatNumber with SRD decimals. The stock
' routine applies the quantities queued in dgAdd and dgDeduct, then empties both grids.
Imports System.Data.SqlClient
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "FOOTER"
    ''' <summary>
    ''' Builds a one-row totals strip bound to dgbill with automatic summing off, so every total
    ''' shown here must be written by code such as DiscIndividual. Numeric total cells start at
    ''' "0.00", label cells start blank, and cell 17 copies whatever lblTotal holds now.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = ""
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = ""
            .Rows(0).Cells(14).Value = "0.00"
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(15).Value = ""
            .Rows(0).Cells(16).Value = "0.00"
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(17).Value = lblTotal.Text.Trim
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(18).Value = ""
            ' Cell 18 is hidden so the strip's visible layout differs from the bill grid by that
            ' column.
            .Columns(18).Visible = False
            .Rows(0).Cells(19).Value = "0.00"
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(20).Value = ""
            .Height = 25
        End With
    End Sub
#End Region
    ''' <summary>
    ''' Reads settings row by row over one connection, taking only the first row of each table. The
    ''' footer is built only when a FORMAT row exists, and it must be built before the footer cell
    ''' and column lines below.
    ''' </summary>
    Private Sub currncy()
        Dim sqlconn As New SqlConnection
        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        sqlconn.Open()
        Dim command As SqlCommand
        Dim curreader As SqlDataReader
        command = sqlconn.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPREFIX"
        curreader = command.ExecuteReader
        command.Dispose()
        If curreader.Read Then
            ' strPrefix is only assigned when FORMATPREFIX has a row, so otherwise it keeps its
            ' earlier value.
            strPrefix = curreader.Item("SRPreFix")
        End If
        curreader.Close()
        command.CommandText = "SELECT * FROM FORMAT"
        curreader = command.ExecuteReader
        command.Dispose()
        If curreader.Read Then
            cur = curreader.Item("Currency")
            ' SRD sets the decimal places used by every FormatNumber call in the save path and in
            ' DiscIndividual.
            SRD = curreader.Item("SRateDecimal")
            ' Called here so the footer exists before its label cell and cess columns are changed
            ' below.
            InitializeFooter()
            cmbPOS.Text = curreader.Item("SalesPOS")

            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemMRP.HeaderText = "MRP(" & cur & ")"
            colItemDiscount.HeaderText = "Disc.(" & cur & ")"
            colItemGross.HeaderText = "Gross(" & cur & ")"
            colItemTaxAmount.HeaderText = "GST(" & cur & ")"
            colItemCessAmount.HeaderText = "Cess(" & cur & ")"
            ColItemAmount.HeaderText = "Amount(" & cur & ")"

            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillMRP.HeaderText = "MRP(" & cur & ")"
            colBillDiscount.HeaderText = "Disc.(" & cur & ")"
            colBillGross.HeaderText = "Gross(" & cur & ")"
            colBillTaxAmount.HeaderText = "GST(" & cur & ")"
            colBillCessAmount.HeaderText = "Cess(" & cur & ")"
            colBillAmount.HeaderText = "Amount(" & cur & ")"

            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"

            boolAutoAmount = curreader.Item("AutoAmount")
            chkAutoAmount.Checked = boolAutoAmount
            TypeAndSearch = curreader.Item("TypeAndSearch")
            ' Any PaymentMode other than exactly "Cash" turns AutoAmountCash off.
            If curreader.Item("PaymentMode") = "Cash" Then
                AutoAmountCash = True
            Else
                AutoAmountCash = False
            End If
            QtyDecimal = curreader.Item("QtyDecimal")
            chkCust.Checked = curreader.Item("AutoSaveCustomer")
            cmbVATMethod.Text = curreader.Item("OutputVATMethod")

            ' Maps the input method to a code: "Exclusive" gives 0, "Inclusive" gives 1, and any
            ' other value, including an unexpected one, gives 2.
            If curreader.Item("InputVATMethod") = "Exclusive" Then
                optInputVat = 0
            ElseIf curreader.Item("InputVATMethod") = "Inclusive" Then
                optInputVat = 1
            Else
                optInputVat = 2
            End If
            cmbPriceMode.Text = curreader.Item("PricingMode")
            ' Keeps the loaded pricing mode in DefPriceMode, apart from later edits to the combo
            ' box.
            DefPriceMode = cmbPriceMode.Text
            chkShowZeroStock.Checked = curreader.Item("ShowZeroStock")
            cmbBillMode.Text = curreader.Item("BillMode")

            ' With cess off, the cess rate and amount columns are hidden in both grids and footer
            ' columns 15 and 16 are hidden too. The columns stay in the grids, so the cess cells
            ' still enter the row totals in DiscIndividual.
            If curreader.Item("CessOption") = False Then
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns(15).Visible = False
                footer.Columns(16).Visible = False

                colItemCess.Visible = False
                colItemCessAmount.Visible = False
            End If
            chkRoundOff.Checked = curreader.Item("AutoRoundOff")
            VATBifur = curreader.Item("VATBifur")
            BoolQtyOnRate = curreader.Item("QtyOnRate")
            ' Quantity-on-rate mode fixes the output VAT method at Inclusive, locks the combo box
            ' and makes the item amount cell editable, so it overrides the value set from
            ' OutputVATMethod above.
            If BoolQtyOnRate = True Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If
        End If
        curreader.Close()

        command.CommandText = "SELECT * FROM FORMATPRINT"
        curreader = command.ExecuteReader
        command.Dispose()
        If curreader.Read Then
            itemDesc = curreader("ItemDescription").ToString
            txtDesc.Text = itemDesc
        End If
        curreader.Close()
        sqlconn.Close()

        ' NullValue only changes what an empty cell displays; it does not store a value in the
        ' cell. The quantity placeholder uses QtyDecimal places, so with QtyDecimal 3 it shows
        ' "0.000".
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemMRP.DefaultCellStyle.NullValue = "0.00"
        colItemDiscount.DefaultCellStyle.NullValue = "0.00"
        colItemGross.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemTaxAmount.DefaultCellStyle.NullValue = "0.00"
        colItemCess.DefaultCellStyle.NullValue = "0.00"
        colItemCessAmount.DefaultCellStyle.NullValue = "0.00"
        ColItemAmount.DefaultCellStyle.NullValue = "0.00"
        colItemPAmount.DefaultCellStyle.NullValue = "0.00"
    End Sub
    ''' <summary>
    ''' Saves the current entry. An empty bill needs confirmation, a blank customer name stops the
    ''' save, and an overpayment needs confirmation. Then the amounts are normalised, the discount
    ''' is spread, the round-off is set, and the entry is saved or updated and printed.
    ''' </summary>
    Private Sub menuPSave_Click(sender As Object, e As EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Cash plus bank payment is compared with the grand total. For example, 600 + 500
            ' against 1,000 asks first, while 600 + 400 passes with no prompt.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' Rewrites each amount with SRD decimals, so "1,250.5" becomes "1,250.50" when SRD is
            ' 2. Empty or non-numeric text becomes zero.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)
            If chkCust.Checked = True Then
                PatSaver()
            End If
            ' A non-zero bill-wide discount is first spread over the rows, and DiscIndividual then
            ' clears the discount boxes.
            If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = 0 Then
                DiscIndividual()
            End If
            If chkRoundOff.Checked = True Then
                ' BoolDontAmountPaid is True only while the round-off box is rewritten, and only
                ' when the grand total equals neither the cash nor the bank amount. It is reset to
                ' False right after.
                If Not Val(lblGrdTotal.Text.Trim.Replace(",", "")) = Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Not Val(lblGrdTotal.Text.Trim.Replace(",", "")) = Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                ' Clearing first means the next assignment always changes the text, even when the
                ' new round-off equals the old one.
                txtRoundOff.Text = ""
                ' Round-off is the grand total rounded to a whole number, with halves away from
                ' zero, minus the grand total. For example, 1234.56 gives 0.44, 1234.49 gives
                ' -0.49 and 1234.50 gives 0.50.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
                BoolDontAmountPaid = False
            End If
            ' updt 0 inserts a new record and 1 updates one. Setting it to 1 afterwards makes any
            ' later save of this entry an update.
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            printer()
            ' The queued stock adjustments are discarded after the save and print.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Spreads the bill-wide discount in proportion to each row's cell-12 value, recomputes each
    ''' row's dependent cells, and rewrites the footer totals and lblTotal from the new row sums.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim tat As Double = 0
        Dim discAll As Double
        Dim disctotal As Double
        Dim tatty As Double = 0
        Dim tat6 As Double = 0
        Dim tat7 As Double = 0
        Dim tat8 As Double = 0
        Dim tat9 As Double = 0
        discAll = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        disctotal = Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", ""))
        ' Rescales the entered discount by footer cell 12 over (grand total + discount). For
        ' example, a cell-12 total of 1000, a grand total of 1080 and a discount of 120 give
        ' 1000×120/1200 = 100.
        discAll = (disctotal * discAll) / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + discAll)
        For cntDgBill As Integer = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is Nothing are skipped and left out of the new totals.
            If Not IsNothing(dgbill.Rows(cntDgBill).Cells(0).Value) Then
                With dgbill
                    ' Each row's share follows its cell 12 value. A row with 400 out of a 1000
                    ' total takes 400×100/1000 = 40 of a scaled discount of 100.
                    tat = (Val(.Rows(cntDgBill).Cells(12).Value.ToString.Trim.Replace(",", "")) * discAll) / disctotal
                    .Rows(cntDgBill).Cells(11).Value = FormatNumber(Val(.Rows(cntDgBill).Cells(11).Value.ToString.Trim.Replace(",", "")) + tat, SRD)
                    ' Cell 12 is recomputed as cell 8 × cell 6 minus the new cell 11, not as old
                    ' cell 12 minus the share. Cells 14 and 16 are then that value times the
                    ' percentages in cells 13 and 15, and cell 17 sums cells 12, 14 and 16.
                    .Rows(cntDgBill).Cells(12).Value = FormatNumber((Val(.Rows(cntDgBill).Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Rows(cntDgBill).Cells(6).Value.ToString.Trim.Replace(",", "")) - Val(.Rows(cntDgBill).Cells(11).Value.ToString.Trim.Replace(",", ""))), SRD)
                    .Rows(cntDgBill).Cells(14).Value = FormatNumber(Val(.Rows(cntDgBill).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Rows(cntDgBill).Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Rows(cntDgBill).Cells(16).Value = FormatNumber(Val(.Rows(cntDgBill).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Rows(cntDgBill).Cells(15).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                    .Rows(cntDgBill).Cells(17).Value = FormatNumber(Val(.Rows(cntDgBill).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(cntDgBill).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Rows(cntDgBill).Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)

                    ' The sums read back the formatted cells, so the footer totals add up the
                    ' per-row rounded values.
                    tatty += Val(.Rows(cntDgBill).Cells(11).Value.ToString.Trim.Replace(",", ""))
                    tat6 += Val(.Rows(cntDgBill).Cells(12).Value.ToString.Trim.Replace(",", ""))
                    tat7 += Val(.Rows(cntDgBill).Cells(14).Value.ToString.Trim.Replace(",", ""))
                    tat8 += Val(.Rows(cntDgBill).Cells(16).Value.ToString.Trim.Replace(",", ""))
                    tat9 += Val(.Rows(cntDgBill).Cells(17).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        ' Clearing both discount boxes stops the same discount from being spread again on a later
        ' save.
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""
        With footer
            .Rows(0).Cells(11).Value = FormatNumber(tatty, SRD)
            .Rows(0).Cells(12).Value = FormatNumber(tat6, SRD)
            .Rows(0).Cells(14).Value = FormatNumber(tat7, SRD)
            .Rows(0).Cells(16).Value = FormatNumber(tat8, SRD)
            .Rows(0).Cells(17).Value = FormatNumber(tat9, SRD)
        End With
        ' lblTotal gets the unformatted sum, while footer cell 17 gets the SRD-formatted one.
        lblTotal.Text = tat9
        BoolDontAmountPaid = False
    End Sub
    ''' <summary>
    ''' Applies the queued stock changes per item code and batch. Each dgAdd row adds, and each
    ''' dgDeduct row subtracts, the quantity in cell 2. Both grids are then emptied so the same
    ''' changes are not applied twice.
    ''' </summary>
    Private Sub StockCalculator()
        Dim TempCon As New SqlConnection
        TempCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Dim command As SqlCommand
        TempCon.Open()
        command = TempCon.CreateCommand
        For cntadd As Integer = 0 To dgAdd.Rows.Count - 1
            ' Rows with a blank item code are skipped. Cells 0 and 1 become the @ItemCode and
            ' @Batch parameters, while the quantity goes into the SQL text as the number Val
            ' returns.
            If Not dgAdd.Rows(cntadd).Cells(0).Value.ToString.Trim = "" Then
                ' Parameters are cleared on each pass because the same command object is reused
                ' for every row.
                command.Parameters.Clear()
                command.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(cntadd).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                command.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(cntadd).Cells(0).Value.ToString)
                command.Parameters.AddWithValue("@Batch", dgAdd.Rows(cntadd).Cells(1).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            End If
        Next
        ' Deductions run after all additions on the same connection, one UPDATE per row.
        For cntded As Integer = 0 To dgDeduct.Rows.Count - 1
            If Not dgDeduct.Rows(cntded).Cells(0).Value.ToString.Trim = "" Then
                command.Parameters.Clear()
                command.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(cntded).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                command.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(cntded).Cells(0).Value.ToString)
                command.Parameters.AddWithValue("@Batch", dgDeduct.Rows(cntded).Cells(1).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            End If
        Next
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        TempCon.Close()
    End Sub
End Class
