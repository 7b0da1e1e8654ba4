' Handles keyboard entry and a few button actions on the settings form. Most KeyPress handlers use
' Enter to move focus to the next field in a fixed chain, so a user can fill the print, billing,
' VAT and prefix settings without a mouse. The free-text handlers reject square brackets and turn
' a typed apostrophe into a backquote. The server-name and tax-number boxes accept only letters
' and digits. The remaining handlers write to SQL Server through the ServerName and DBName values:
' one saves the document prefixes and one resets OpenFlag across the transaction tables.
Imports System.Data.SqlClient
Imports PELDEVO_PROFIT.PublicModule
Imports System.Data.OleDb
Imports System.ServiceProcess


Partial Public Class setbill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves focus to txtl5 and is marked handled, so the box never receives the Enter
    ''' character. Square brackets are dropped with a beep. An apostrophe is swapped in place for a
    ''' backquote (Chr(96)), so the text never holds a single quote, which delimits SQL string
    ''' literals.
    ''' </summary>
    Private Sub txtl4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl4.KeyPress
        If e.KeyChar = Chr(13) Then
            txtl5.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    ''' <summary>
    ''' Same filter as txtl4, but Enter passes focus on to cmbBillSize, which continues the
    ''' print-settings chain.
    ''' </summary>
    Private Sub txtl5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl5.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbBillSize.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' The terms box is multiline, so Enter is not used for navigation. Enter is accepted only
    ''' while the box has fewer than six lines. With five lines, Enter adds a sixth; once
    ''' Lines.Length reaches 6, Enter is swallowed with a beep. This caps typed terms at six lines.
    ''' </summary>
    Private Sub txtterm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtterm.KeyPress

        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        ElseIf Asc(e.KeyChar) = 13 Then
            If Not txtterm.Lines.Length < 6 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Print-settings chain: the bill size leads to the print-preview choice.
    ''' </summary>
    Private Sub cmbsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBillSize.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPrintPreview.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the currency combo jumps to the default-customer text box, linking the VAT pair to
    ''' the billing-options chain.
    ''' </summary>
    Private Sub cmbcur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcur.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDefaultCustomer.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' cmbTaxAtt and txtl5 both lead to cmbBillSize, so either path enters the print chain at the
    ''' same point.
    ''' </summary>
    Private Sub cmbTaxAtt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTaxAtt.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbBillSize.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbBarCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            cmbAutoItemCode.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Start of the long options chain: input VAT, output VAT, currency, default customer, then the
    ''' billing combos down to cmbBillHeader.
    ''' </summary>
    Private Sub cmbVAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbInputVAT.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbOutputVat.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Preview leads to the report size, which in turn leads to cmbAmountDue.
    ''' </summary>
    Private Sub cmbPrintPreview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPrintPreview.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbReportSize.Focus()
            e.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' Enter moves to cmbPurchasePOS. Any other key outside A–Z, 0–9 and a–z is rejected with a
    ''' beep, except backspace (Chr(8)), which is kept so the user can still delete. Worked example:
    ''' "-" (45) and " " (32) are blocked, while "7" (55) and "g" (103) pass through.
    ''' </summary>
    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPurchasePOS.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handles cmbAutoItemCode and sends focus to the tax-number box.
    ''' </summary>
    Private Sub cmbACPeriod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoItemCode.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
            e.Handled = True
        End If
    End Sub
    
    ''' <summary>
    ''' FolderBackup is a folder-browser dialog. Cancelling leaves lblBackupLoc unchanged.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With FolderBackup
            .Description = "Browse the Target location and press OK to save Backup Location"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' SelectedPath ends in a backslash only at a drive root. TrimEnd drops that trailing
                ' separator, so "D:\" becomes "D:\Backup of …" and not "D:\\Backup of …".
                ' Only the label is set here; no folder is created.
                lblBackupLoc.Text = .SelectedPath.TrimEnd("\"c) & "\Backup of PELDEVO PROFIT"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Report size is followed by cmbAmountDue, which ends this part of the print-settings chain.
    ''' </summary>
    Private Sub cmbReport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReportSize.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAmountDue.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The confirmation appears only if SavePrint returns without throwing. An exception there
    ''' propagates out of this handler before the message box.
    ''' </summary>
    Private Sub cmdSavePS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSavePS.Click
        SavePrint()
        MsgBox("Print Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
    ''' <summary>
    ''' The server-name box can be edited only when the local-host option is not selected, and this
    ''' is re-evaluated each time the radio button's state changes.
    ''' </summary>
    Private Sub RadLocalHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadLocalHost.CheckedChanged
        txtServerName.Enabled = Not RadLocalHost.Checked
    End Sub
    ''' <summary>
    ''' Same letter-and-digit filter as txtTIN, with one extra: the hyphen (45) is allowed besides
    ''' backspace. There is no Enter branch, so Enter (13) falls into the rejection test and is
    ''' swallowed with a beep. Worked example: "db-01" can be typed, but "db_01" stops at "_" (95).
    ''' </summary>
    Private Sub txtServerName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServerName.KeyPress
        If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) And Asc(e.KeyChar) <> 45 Then
                e.Handled = True
                Beep()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Output VAT leads to the currency combo, continuing the options chain.
    ''' </summary>
    Private Sub cmbOutputVat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOutputVat.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbcur.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Description box: bracket and apostrophe filtering only, with no Enter navigation and no line
    ''' limit.
    ''' </summary>
    Private Sub txtDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtSignature_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSignature.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Like txtterm, but the limit is three lines. Enter is refused once Lines.Length is 3 or more.
    ''' For example, two lines plus Enter gives three, and a further Enter beeps.
    ''' </summary>
    Private Sub txtNote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNote.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        ElseIf Asc(e.KeyChar) = 13 Then
            If Not txtNote.Lines.Length < 3 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Default customer: Enter moves to cmbMinimize. Other keys get the same bracket and apostrophe
    ''' filtering as the other free-text boxes.
    ''' </summary>
    Private Sub txtDefaultCustomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDefaultCustomer.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbMinimize.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    Private Sub cmbMinimize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMinimize.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbQtyDecimal.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Quantity decimals lead to the auto-amount option, then the profit column, cess, pricing mode
    ''' and payment mode.
    ''' </summary>
    Private Sub cmbQtyDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbQtyDecimal.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoAmount.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbEstHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEstHead.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoQty.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Estimate footer follows the same six-line rule as txtterm: Enter is blocked once
    ''' Lines.Length reaches 6.
    ''' </summary>
    Private Sub txtEstFooter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstFooter.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        ElseIf Asc(e.KeyChar) = 13 Then
            If Not txtEstFooter.Lines.Length < 6 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub cmbAutoAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoAmount.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbProfitColumn.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbProfitColumn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbProfitColumn.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbCess.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The name says PStatus, but the Handles clause binds this handler to cmbCess. Enter goes to
    ''' the pricing mode.
    ''' </summary>
    Private Sub cmbPStatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCess.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPricingMode.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbPricingMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPricingMode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPaymentMode.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbPaymentMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPaymentMode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoSaveCustomer.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' After auto-save customer, the chain returns to the estimate heading, then auto-quantity and
    ''' show-zero-stock.
    ''' </summary>
    Private Sub cmbAutoSaveCustomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoSaveCustomer.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbEstHead.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbAutoQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoQty.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbShowZeroStock.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swaps the size list to match the chosen format, comparing the combo's text exactly. "Roll
    ''' Max" or "Roll COT" gives S, M, L and XL, defaulting to M. Any other choice gives A6, A5 and
    ''' A4, defaulting to A5. Clearing the items first stops the two lists from mixing when the
    ''' format changes more than once.
    ''' </summary>
    Private Sub cmbTaxAtt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaxAtt.SelectedIndexChanged
        If cmbTaxAtt.Text = "Roll Max" Or cmbTaxAtt.Text = "Roll COT" Then
            cmbBillSize.Items.Clear()
            cmbBillSize.Items.Add("S")
            cmbBillSize.Items.Add("M")
            cmbBillSize.Items.Add("L")
            cmbBillSize.Items.Add("XL")
            cmbBillSize.Text = "M"
        Else
            cmbBillSize.Items.Clear()
            cmbBillSize.Items.Add("A6")
            cmbBillSize.Items.Add("A5")
            cmbBillSize.Items.Add("A4")
            cmbBillSize.Text = "A5"
        End If
    End Sub
    ''' <summary>
    ''' Resets OpenFlag to 0 in every row of twelve document tables, one statement at a time on a
    ''' single connection. The prompt asks the user to confirm that related forms on this and
    ''' connected systems are closed first; answering No does nothing. There is no transaction, so
    ''' if one UPDATE fails, the tables before it stay reset, the rest are skipped, and the
    ''' exception leaves the handler without the success message.
    ''' </summary>
    Private Sub cmdCache_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCache.Click
        If MsgBox("Please close all the forms and other modules associated with PeldeVo Profit in this system and connected systems before clearing cache. Are you sure they are closed?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
            Dim Connection As SqlConnection = New SqlConnection
            ' Builds a connection to the SQLEXPRESS named instance on ServerName, using database
            ' DBName and a fixed SQL login.
            Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            ' Open is called before the Try, so a failed open throws straight out and the Finally
            ' block is never reached.
            Connection.Open()
            Try
            Dim command As SqlCommand = Connection.CreateCommand
            command.CommandText = "UPDATE TAXINVOICE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE EXPENSE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE ESTIMATE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE PURCHASE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE RETURNPURCHASE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE RETURNSALES SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE SALESORDER SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE PURCHASEORDER SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE TRANSFERIN SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE TRANSFEROUT SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE SERVICE SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            command.CommandText = "UPDATE PRODUCTION SET OpenFlag=0"
            command.ExecuteNonQuery()
            command.Dispose()
            Finally
                Connection.Close()
            End Try
            MsgBox("Cache memory cleared successfully.", MsgBoxStyle.Information, "Successful")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Bill mode leads to purchase mode, then the sales-order heading, auto new invoice, auto
    ''' round-off and stock alert.
    ''' </summary>
    Private Sub cmbBillMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBillMode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPurchaseMode.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbShowZeroStock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbShowZeroStock.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbBillMode.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbSOHead_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSOHead.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoNewInvoice.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbAutoNewInvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoNewInvoice.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoRoundOff.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbPurchaseMode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPurchaseMode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSOHead.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbAutoRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoRoundOff.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbStockAlert.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbStockAlert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbStockAlert.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbVATBifur.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' VAT bifurcation leads to quantity-on-rate, auto URD, discount percent and purchase-rate
    ''' decimals, ending at cmbBillHeader.
    ''' </summary>
    Private Sub cmbVATBifur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVATBifur.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbQtyOnRate.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbQtyOnRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbQtyOnRate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbAutoURD.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbAutoURD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAutoURD.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbDiscountPercent.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' As with print settings, the message appears only after SavePreFix returns normally.
    ''' </summary>
    Private Sub cmdSavePreFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSavePreFix.Click
        SavePreFix()
        MsgBox("Prefix Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
    ''' <summary>
    ''' Writes all nine prefix text boxes into FORMATPREFIX in one parameterised UPDATE. Apostrophes
    ''' and brackets are already filtered out at typing time.
    ''' </summary>
    Private Sub SavePreFix()
        Dim Connection As SqlConnection = New SqlConnection
        Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Connection.Open()
        Try
        Dim command As SqlCommand = Connection.CreateCommand
        ' There is no WHERE clause, so every row in FORMATPREFIX gets the same values. If the
        ' table has no rows, nothing is stored and no error is raised.
        command.CommandText = "UPDATE FORMATPREFIX SET InvPrefix=@InvPrefix, EstPrefix=@EstPrefix, SRPrefix=@SRPrefix, POPrefix=@POPrefix, SOPrefix=@SOPrefix, ReceiptPrefix=@ReceiptPrefix, PaymentPrefix=@PaymentPrefix, TfrOutPrefix=@TfrOutPrefix, ServicePrefix=@ServicePrefix"
        command.Parameters.AddWithValue("@InvPrefix", txtInvoicePrefix.Text)
        command.Parameters.AddWithValue("@EstPrefix", txtEstPrefix.Text)
        command.Parameters.AddWithValue("@SRPrefix", txtSRPrefix.Text)
        command.Parameters.AddWithValue("@POPrefix", txtPOPrefix.Text)
        command.Parameters.AddWithValue("@SOPrefix", txtSOPrefix.Text)
        command.Parameters.AddWithValue("@ReceiptPrefix", txtReceiptPrefix.Text)
        command.Parameters.AddWithValue("@PaymentPrefix", txtPaymentPrefix.Text)
        command.Parameters.AddWithValue("@TfrOutPrefix", txtTfrOutPrefix.Text)
        ' Only the service prefix is trimmed. The other eight prefixes are stored exactly as
        ' typed, including any leading or trailing spaces.
        command.Parameters.AddWithValue("@ServicePrefix", txtSrvPrefix.Text.Trim)
        command.ExecuteNonQuery()
        command.Dispose()
        Finally
            ' Releases the connection even when ExecuteNonQuery throws. The exception still
            ' reaches cmdSavePreFix_Click, which then skips its success message.
            Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Prefix chain: Enter moves invoice to estimate, then SR, PO, SO, receipt, payment and
    ''' transfer-out. Each box also applies the bracket and apostrophe filter.
    ''' </summary>
    Private Sub txtInvoicePrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvoicePrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtEstPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtEstPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEstPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtSRPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtPOPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPOPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtSOPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub

    Private Sub txtSRPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            txtPOPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtSOPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSOPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtReceiptPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Bound to txtSRPrefix through its Handles clause: Enter moves on to the PO prefix.
    ''' </summary>
    Private Sub txtSRPrefix_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSRPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPOPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtReceiptPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReceiptPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPaymentPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Payment prefix is followed by the transfer-out prefix. The service prefix is not part of
    ''' this Enter chain.
    ''' </summary>
    Private Sub txtPaymentPrefix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPaymentPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTfrOutPrefix.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub cmbDiscountPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDiscountPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPRateDecimal.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Purchase-rate decimals is the last combo in the options chain and sends focus to
    ''' cmbBillHeader.
    ''' </summary>
    Private Sub cmbPRateDecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPRateDecimal.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbBillHeader.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtReceiptPrefix_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptPrefix.TextChanged

    End Sub
End Class
