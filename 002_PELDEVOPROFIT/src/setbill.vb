' Loads and saves the application's stored settings through a tabbed settings form. On load it
' fills the print, general and prefix controls from the FORMATPRINT, FORMAT and FORMATPREFIX
' tables of the database named by ServerName and DBName. It fills the server controls from
' FORMATSERVER in the PROFITSTORAGE database on the local host. Saving the general tab writes
' FORMAT first and FORMATSERVER second; if the chosen host differs from the current one, the
' process ends and the user is asked to reopen the application. Yes/No combo boxes are stored as
' 1/0 flags and are read back by comparing each column with True.
Imports System.Data.SqlClient
Partial Public Class setbill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the application-settings tab. SaveApp runs before SaveServer because SaveServer may
    ''' end the process, and by then the FORMAT update has already been written. As a result, the
    ''' success message appears only when the host is unchanged.
    ''' </summary>
    Private Sub cmdSaveAS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveAS.Click
        ' A server name is required only when the local-host option is off. Trim makes a name made
        ' only of spaces count as empty.
        If RadLocalHost.Checked = False And txtServerName.Text.Trim = "" Then
            MsgBox("Please mention the server name before you save.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        SaveApp()
        SaveServer()
        MsgBox("Application Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
    ''' <summary>
    ''' Escape closes the form. Ctrl+S calls the save handler of whichever tab is selected, matched
    ''' by the tab's Name. A selected tab other than these three does nothing.
    ''' </summary>
    Private Sub setbill_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Modifiers must equal Control alone, so Ctrl+Shift+S, whose Modifiers are Control Or
        ' Shift, is ignored.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            If TabSetting.SelectedTab.Name = TabAS.Name Then
                cmdSaveAS_Click(sender, e)
            ElseIf TabSetting.SelectedTab.Name = TabPS.Name Then
                cmdSavePS_Click(sender, e)
            ElseIf TabSetting.SelectedTab.Name = TabPrefix.Name Then
                cmdSavePreFix_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the window back to the Normal state while it closes, whatever state it was in.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' Makes the form an MDI child of MDIMain and takes the minimize box from the shared Minimizer
    ''' flag, which SaveApp updates. It then fills the controls: displayer uses ServerName and
    ''' DBName, while ServerDisplayer always reads the local PROFITSTORAGE database.
    ''' </summary>
    Private Sub setbill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Call displayer()
        Call ServerDisplayer()
    End Sub
    ''' <summary>
    ''' Reads the stored host and the backup folder. Only the first row returned is used; if the
    ''' table is empty, the controls keep their designer values.
    ''' </summary>
    Private Sub ServerDisplayer()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT ServerName, AutoBackupLocation FROM FORMATSERVER"
        Dim dra As SqlDataReader
        dra = cmd.ExecuteReader
        cmd.Dispose()
        If dra.Read Then
            lblBackupLoc.Text = dra.Item("AutoBackupLocation").ToString
            ' A stored name equal to "LocalHost" selects the local option. Any other value selects
            ' the server option, enables the text box and shows the name there, and SaveServer
            ' later reads it back from that text box.
            If dra.Item("ServerName") = "LocalHost" Then
                RadLocalHost.Checked = True
            Else
                RadServerHost.Checked = True
                txtServerName.Enabled = True
                txtServerName.Text = dra.Item("ServerName")
            End If
        End If
        dra.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' Writes the print tab to FORMATPRINT. The two header check boxes and the amount-due flag are
    ''' put into the SQL text as numbers, while every text value goes in as a parameter.
    ''' </summary>
    Private Sub SavePrint()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        ' amtdue starts at 0, so any text other than exactly "Yes" (for example "No" or empty) is
        ' stored as 0.
        Dim amtdue As Integer = 0
        If cmbAmountDue.Text = "Yes" Then
            amtdue = 1
        End If
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand
        ' The UPDATE has no WHERE clause, so it sets every row of the table. This matches
        ' displayer, which reads one row.
        cmd.CommandText = "UPDATE FORMATPRINT SET H1=@H1, H2=@H2, H3=@H3, H4=@H4, H5=@H5, BillSize=@BillSize, PrintPreview=@PrintPreview, ReportSize=@ReportSize, Attributes=@Attributes, Footer=@Footer, HeaderInvoice=" & Val(chkInvoice.CheckState) & ", HeaderReport=" & Val(chkReport.CheckState) & ", ItemDescription=@ItemDescription, Note=@Note, Signature=@Signature, EstFooter=@EstFooter, SrvFooter=@SrvFooter, PrintAmountDue=" & amtdue
        cmd.Parameters.AddWithValue("@H1", txtl1.Text)
        cmd.Parameters.AddWithValue("@H2", txtl2.Text)
        cmd.Parameters.AddWithValue("@H3", txtl3.Text)
        cmd.Parameters.AddWithValue("@H4", txtl4.Text)
        cmd.Parameters.AddWithValue("@H5", txtl5.Text)
        cmd.Parameters.AddWithValue("@BillSize", cmbBillSize.Text)
        cmd.Parameters.AddWithValue("@PrintPreview", cmbPrintPreview.Text)
        cmd.Parameters.AddWithValue("@ReportSize", cmbReportSize.Text)
        cmd.Parameters.AddWithValue("@Attributes", cmbTaxAtt.Text)
        cmd.Parameters.AddWithValue("@Footer", txtterm.Text)
        cmd.Parameters.AddWithValue("@ItemDescription", txtDescription.Text.Trim)
        cmd.Parameters.AddWithValue("@Note", txtNote.Text)
        cmd.Parameters.AddWithValue("@Signature", txtSignature.Text.Trim)
        cmd.Parameters.AddWithValue("@EstFooter", txtEstFooter.Text.Trim)
        cmd.Parameters.AddWithValue("@SrvFooter", txtSrvFooter.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Writes the general tab to FORMAT and then updates the shared Minimizer flag.
    ''' </summary>
    Private Sub SaveApp()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim autocode, autoamount, autoNewinvoice, autoRoundOff, stockalert, vatbifur, qtyOnRate, cessOption, urdOption, DiscPctOption, autoSaveCustomer, autoQty, autoBackup, autoshowzero, typeandsearch, printsavedamount As Integer
        ' Each Yes/No combo becomes 1 only when its text is exactly "Yes". For example, "No" or an
        ' empty box gives 0, so an unselected combo saves as off.
        If cmbAutoItemCode.Text = "Yes" Then
            autocode = 1
        Else
            autocode = 0
        End If
        If cmbAutoAmount.Text = "Yes" Then
            autoamount = 1
        Else
            autoamount = 0
        End If
        If cmbAutoSaveCustomer.Text = "Yes" Then
            autoSaveCustomer = 1
        Else
            autoSaveCustomer = 0
        End If
        If cmbAutoQty.Text = "Yes" Then
            autoQty = 1
        Else
            autoQty = 0
        End If
        If cmbAutoBackup.Text = "Yes" Then
            autoBackup = 1
        Else
            autoBackup = 0
        End If
        If cmbShowZeroStock.Text = "Yes" Then
            autoshowzero = 1
        Else
            autoshowzero = 0
        End If
        If cmbAutoNewInvoice.Text = "Yes" Then
            autoNewinvoice = 1
        Else
            autoNewinvoice = 0
        End If
        If cmbAutoRoundOff.Text = "Yes" Then
            autoRoundOff = 1
        Else
            autoRoundOff = 0
        End If
        If cmbStockAlert.Text = "Yes" Then
            stockalert = 1
        Else
            stockalert = 0
        End If
        If cmbVATBifur.Text = "Yes" Then
            vatbifur = 1
        Else
            vatbifur = 0
        End If
        If cmbQtyOnRate.Text = "Yes" Then
            qtyOnRate = 1
        Else
            qtyOnRate = 0
        End If
        If cmbCess.Text = "Yes" Then
            cessOption = 1
        Else
            cessOption = 0
        End If
        If cmbAutoURD.Text = "Yes" Then
            urdOption = 1
        Else
            urdOption = 0
        End If
        If cmbDiscountPercent.Text = "Yes" Then
            DiscPctOption = 1
        Else
            DiscPctOption = 0
        End If
        If cmbTypeSearch.Text = "Yes" Then
            typeandsearch = 1
        Else
            typeandsearch = 0
        End If
        If cmbPrintSavedAmount.Text = "Yes" Then
            printsavedamount = 1
        Else
            printsavedamount = 0
        End If

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand
        ' The flags are put into the statement text as numbers, and the remaining values are
        ' parameters. CessOption alone is wrapped in quotes, so its value arrives as the literal
        ' '1' or '0'. With no WHERE clause, every row of FORMAT is updated.
        cmd.CommandText = "UPDATE FORMAT SET InputVATMethod=@InputVATMethod, OutputVATMethod=@OutputVATMethod, Currency=@Currency, TIN=@TIN, AutoItemCode=" & autocode & _
        ", DefaultCustomer=@DefaultCustomer, Minimize=@Minimize" & ", QtyDecimal=@QtyDecimal" & ", AutoAmount=" & autoamount & ", DisplayPRateColumn=@DisplayPRateColumn, CessOption='" & cessOption & "', PricingMode=@PricingMode, PaymentMode=@PaymentMode, AutoSaveCustomer=" & autoSaveCustomer & _
        ", EstHead=@EstHead, AutoQty=" & autoQty & ", AutoBackup=" & autoBackup & ", ShowZeroStock=" & autoshowzero & ", BillMode=@BillMode, PurchaseMode=@PurchaseMode, SOHead=@SOHead" & ", AutoNewInvoice=" & autoNewinvoice & ", AutoRoundOff=" & autoRoundOff & ", StockAlert=" & stockalert & ", VATBifur=" & vatbifur & ", QtyOnRate=" & qtyOnRate & ", URDOption=" & urdOption & ", DiscPercentOption=" & DiscPctOption & ", PRateDecimal=@PRateDecimal, SRateDecimal=@SRateDecimal, BillType=@BillType" & ", PurchasePOS=@PurchasePOS, SalesPOS=@SalesPOS" & _
        ", TypeAndSearch=" & typeandsearch & ", PrintSavedAmount=" & printsavedamount
        cmd.Parameters.AddWithValue("@InputVATMethod", cmbInputVAT.Text.Trim)
        cmd.Parameters.AddWithValue("@OutputVATMethod", cmbOutputVat.Text.Trim)
        cmd.Parameters.AddWithValue("@Currency", cmbcur.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@DefaultCustomer", txtDefaultCustomer.Text.Trim)
        cmd.Parameters.AddWithValue("@Minimize", cmbMinimize.Text.Trim)
        cmd.Parameters.AddWithValue("@QtyDecimal", cmbQtyDecimal.Text.Trim)
        cmd.Parameters.AddWithValue("@DisplayPRateColumn", cmbProfitColumn.Text)
        cmd.Parameters.AddWithValue("@PricingMode", cmbPricingMode.Text)
        cmd.Parameters.AddWithValue("@PaymentMode", cmbPaymentMode.Text.Trim)
        cmd.Parameters.AddWithValue("@EstHead", cmbEstHead.Text.Trim)
        cmd.Parameters.AddWithValue("@BillMode", cmbBillMode.Text.Trim)
        cmd.Parameters.AddWithValue("@PurchaseMode", cmbPurchaseMode.Text.Trim)
        cmd.Parameters.AddWithValue("@SOHead", cmbSOHead.Text.Trim)
        cmd.Parameters.AddWithValue("@PRateDecimal", cmbPRateDecimal.Text.Trim)
        cmd.Parameters.AddWithValue("@SRateDecimal", cmbSRateDecimal.Text.Trim)
        cmd.Parameters.AddWithValue("@BillType", cmbBillHeader.Text.Trim)
        cmd.Parameters.AddWithValue("@PurchasePOS", cmbPurchasePOS.Text.Trim)
        cmd.Parameters.AddWithValue("@SalesPOS", cmbSalesPOS.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()

        ' Minimizer follows the Minimize choice and is read the next time setbill_Load runs. With
        ' "Yes", the method also tries to close Main and swallows any exception from that, so the
        ' save still completes.
        If cmbMinimize.Text = "Yes" Then
            Minimizer = True
            Try
                Main.Close()
            Catch ex As Exception
            End Try
        Else
            Minimizer = False
        End If
    End Sub
    ''' <summary>
    ''' Writes the host and backup folder to FORMATSERVER in PROFITSTORAGE, always on the local
    ''' host, whatever the current ServerName is. With the local option, the literal "LocalHost" is
    ''' stored; this is the value ServerDisplayer checks for.
    ''' </summary>
    Private Sub SaveServer()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim Servname As String

        If RadLocalHost.Checked = True Then
            Servname = "LocalHost"
        Else
            Servname = txtServerName.Text.Trim
        End If

        con.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand

        cmd.CommandText = "UPDATE FORMATSERVER SET ServerName=@ServerName, AutoBackupLocation=@AutoBackupLocation"
        cmd.Parameters.AddWithValue("@ServerName", Servname)
        ' The backup folder is saved from the label text as it currently stands, trimmed.
        cmd.Parameters.AddWithValue("@AutoBackupLocation", lblBackupLoc.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Compares the shared ServerName with the name just saved. Example: running with
        ' ServerName "LocalHost" and saving the server option with "OFFICEPC", the two differ, so
        ' the message shows and End stops the application at once. The success message in
        ' cmdSaveAS_Click therefore never runs. When the names match, the method falls through and
        ' returns normally.
        If ServerName <> Servname Then
            MsgBox("Server host changed successfully. Please reopen PELDEVO PROFIT and use.", MsgBoxStyle.Information, "Sever Host Changed")
            End
        End If

        con.Close()
    End Sub
    'Displaying Old Values
    Private Sub displayer()
        ' Reads three settings tables over one connection, reusing one command by changing its
        ' CommandText. Each reader is closed before the next ExecuteReader because a connection
        ' without multiple active result sets allows only one open reader at a time.
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim dra As SqlDataReader

        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        con.Open()
        cmd = con.CreateCommand

        cmd.CommandText = "SELECT * FROM FORMATPRINT"

        dra = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first row of each table is read. An empty table leaves its controls unchanged.
        If dra.Read Then
            ' The bit columns are assigned directly to Checked.
            chkInvoice.Checked = dra.Item("HeaderInvoice")
            chkReport.Checked = dra.Item("HeaderReport")
            txtl1.Text = dra.Item("H1").ToString
            txtl2.Text = dra.Item("H2").ToString
            txtl3.Text = dra.Item("H3").ToString
            txtl4.Text = dra.Item("H4").ToString
            txtl5.Text = dra.Item("H5").ToString
            cmbTaxAtt.Text = dra.Item("Attributes").ToString
            cmbBillSize.Text = dra.Item("BillSize").ToString
            cmbReportSize.Text = dra.Item("ReportSize").ToString
            cmbPrintPreview.Text = dra.Item("PrintPreview").ToString
            ' Flag columns show "Yes" when true and "No" otherwise. This is the inverse of the 1/0
            ' mapping in SavePrint and SaveApp, so saving right after loading writes the same
            ' values back.
            If dra.Item("PrintAmountDue") = True Then
                cmbAmountDue.Text = "Yes"
            Else
                cmbAmountDue.Text = "No"
            End If
            txtDescription.Text = dra.Item("ItemDescription").ToString
            txtterm.Text = dra.Item("Footer").ToString
            txtEstFooter.Text = dra.Item("EstFooter").ToString
            txtNote.Text = dra.Item("Note").ToString
            txtSrvFooter.Text = dra.Item("SrvFooter").ToString
            txtSignature.Text = dra.Item("Signature").ToString
        End If
        dra.Close()

        cmd.CommandText = "SELECT * FROM FORMAT"
        dra = cmd.ExecuteReader
        cmd.Dispose()
        If dra.Read Then
            cmbInputVAT.Text = dra.Item("InputVATMethod").ToString
            cmbOutputVat.Text = dra.Item("OutputVATMethod").ToString
            cmbcur.Text = dra.Item("Currency").ToString
            txtTIN.Text = dra.Item("TIN").ToString
            If dra.Item("AutoItemCode") = True Then
                cmbAutoItemCode.Text = "Yes"
            Else
                cmbAutoItemCode.Text = "No"
            End If
            ' Columns read with ToString turn a NULL into empty text. Columns assigned directly,
            ' like this one, need a non-NULL value, because a DBNull cannot be converted to
            ' String.
            txtDefaultCustomer.Text = dra.Item("DefaultCustomer")
            cmbMinimize.Text = dra.Item("Minimize")
            cmbQtyDecimal.Text = dra.Item("QtyDecimal").ToString
            If dra.Item("AutoAmount") = True Then
                cmbAutoAmount.Text = "Yes"
            Else
                cmbAutoAmount.Text = "No"
            End If
            cmbProfitColumn.Text = dra.Item("DisplayPRateColumn")
            If dra.Item("CessOption") = True Then
                cmbCess.Text = "Yes"
            Else
                cmbCess.Text = "No"
            End If
            cmbPricingMode.Text = dra.Item("PricingMode")
            cmbPaymentMode.Text = dra.Item("PaymentMode")
            If dra.Item("AutoSaveCustomer") = True Then
                cmbAutoSaveCustomer.Text = "Yes"
            Else
                cmbAutoSaveCustomer.Text = "No"
            End If
            cmbEstHead.Text = dra.Item("EstHead")
            If dra.Item("AutoQty") = True Then
                cmbAutoQty.Text = "Yes"
            Else
                cmbAutoQty.Text = "No"
            End If
            If dra.Item("AutoBackup") = True Then
                cmbAutoBackup.Text = "Yes"
            Else
                cmbAutoBackup.Text = "No"
            End If
            If dra.Item("ShowZeroStock") = True Then
                cmbShowZeroStock.Text = "Yes"
            Else
                cmbShowZeroStock.Text = "No"
            End If
            cmbBillMode.Text = dra.Item("BillMode")
            cmbPurchaseMode.Text = dra.Item("PurchaseMode")
            cmbSOHead.Text = dra.Item("SOHead")
            If dra.Item("AutoNewInvoice") = True Then
                cmbAutoNewInvoice.Text = "Yes"
            Else
                cmbAutoNewInvoice.Text = "No"
            End If
            If dra.Item("AutoRoundOff") = True Then
                cmbAutoRoundOff.Text = "Yes"
            Else
                cmbAutoRoundOff.Text = "No"
            End If
            If dra.Item("StockAlert") = True Then
                cmbStockAlert.Text = "Yes"
            Else
                cmbStockAlert.Text = "No"
            End If
            If dra.Item("VATBifur") = True Then
                cmbVATBifur.Text = "Yes"
            Else
                cmbVATBifur.Text = "No"
            End If
            If dra.Item("QtyOnRate") = True Then
                cmbQtyOnRate.Text = "Yes"
            Else
                cmbQtyOnRate.Text = "No"
            End If
            If dra.Item("URDOption") = True Then
                cmbAutoURD.Text = "Yes"
            Else
                cmbAutoURD.Text = "No"
            End If
            If dra.Item("DiscPercentOption") = True Then
                cmbDiscountPercent.Text = "Yes"
            Else
                cmbDiscountPercent.Text = "No"
            End If
            If dra.Item("TypeAndSearch") = True Then
                cmbTypeSearch.Text = "Yes"
            Else
                cmbTypeSearch.Text = "No"
            End If
            If dra.Item("PrintSavedAmount") = True Then
                cmbPrintSavedAmount.Text = "Yes"
            Else
                cmbPrintSavedAmount.Text = "No"
            End If
            ' The decimal, bill-type and POS combos receive the stored values as text. SaveApp
            ' writes them back trimmed.
            cmbPRateDecimal.Text = dra.Item("PRateDecimal")
            cmbSRateDecimal.Text = dra.Item("SRateDecimal")
            cmbBillHeader.Text = dra.Item("BillType")
            cmbPurchasePOS.Text = dra.Item("PurchasePOS")
            cmbSalesPOS.Text = dra.Item("SalesPOS")
        End If
        dra.Close()

        ' These prefixes fill the prefix tab. Ctrl+S on that tab calls cmdSavePreFix_Click.
        cmd.CommandText = "SELECT * FROM FORMATPREFIX"
        dra = cmd.ExecuteReader
        cmd.Dispose()
        If dra.Read Then
            txtInvoicePrefix.Text = dra.Item("InvPrefix")
            txtEstPrefix.Text = dra.Item("EstPrefix")
            txtSRPrefix.Text = dra.Item("SRPrefix")
            txtPOPrefix.Text = dra.Item("POPrefix")
            txtSOPrefix.Text = dra.Item("SOPrefix")
            txtReceiptPrefix.Text = dra.Item("ReceiptPrefix")
            txtPaymentPrefix.Text = dra.Item("PaymentPrefix")
            txtTfrOutPrefix.Text = dra.Item("TfrOutPrefix")
            txtSrvPrefix.Text = dra.Item("ServicePrefix")
        End If
        dra.Close()
        ' The connection is closed only after all three readers are closed.
        con.Close()
    End Sub
    ''' <summary>
    ''' Enter moves focus to txtl2 and is marked handled, so the text box does not process it.
    ''' Square brackets are rejected with a beep. A typed apostrophe is replaced by a backtick
    ''' (Chr(96)). Only typed keys pass through KeyPress, so pasted text is not filtered.
    ''' </summary>
    Private Sub txtl1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl1.KeyPress
        If e.KeyChar = Chr(13) Then
            txtl2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Applies the same filtering as txtl1; Enter moves focus to txtl3.
    ''' </summary>
    Private Sub txtl2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl2.KeyPress
        If e.KeyChar = Chr(13) Then
            txtl3.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Applies the same filtering as txtl1; Enter moves focus to txtl4.
    ''' </summary>
    Private Sub txtl3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl3.KeyPress
        If e.KeyChar = Chr(13) Then
            txtl4.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If
    End Sub
End Class
