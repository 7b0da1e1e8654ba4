' Backs up the main PROFITSTORAGE database and one database per company into a dated folder under
' a chosen path, and routes the main window's menu clicks to the forms they open. Backup first
' reads company names over a SQL-login connection. It then reconnects with Windows authentication
' to run the BACKUP statements, writing the names to an XML list beside the backup files. Most
' menu handlers close the target form, ignoring any error, and then show it, so each click ends
' with that form open. A few handlers also clear shared values such as FrPayName or FrAcNum, gate
' the SMS forms on AllowSMS, or preset report date ranges before showing the form.
Imports System.Data.SqlClient
Imports System.Xml

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every output path is SelPath, then \BACKUP PELDEVO PROFIT\, then today's date as two-digit
    ''' day, full month name and four-digit year in the current culture, then \Data. BACKUP and
    ''' XmlTextWriter create files but not folders, so the Data and Data\Company folders must exist
    ''' before the call, or the first write fails.
    ''' </summary>
    Private Sub Backup(ByVal SelPath As String)
        Dim Con As New SqlConnection
        ' Starts with room for 101 names (indices 0 to 100) and grows as more rows are read.
        Dim CompArr(100) As String
        ' n counts the names read and is also the next free index, so after the loop the names sit
        ' in CompArr(0) to CompArr(n - 1).
        Dim n As Integer = 0

        ' The first connection logs in with a SQL Server account directly into PROFITSTORAGE, and
        ' is used only to read the list of company names.
        Con.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Con.Open()

        Dim ComRead As SqlCommand = Con.CreateCommand
        ComRead.CommandText = "SELECT CompName FROM COMPANY"
        ' Disposing the command here does not end the reader, which goes on returning rows until
        ' it is closed.
        Dim MyRead As SqlDataReader = ComRead.ExecuteReader : ComRead.Dispose()

        While MyRead.Read
            ' When the array is full, its capacity doubles and the existing names are kept. At n =
            ' 101 the upper bound of 100 is passed, and ReDim Preserve CompArr(202) gives 203
            ' slots, which last until n reaches 203.
            If n > CompArr.GetUpperBound(0) Then ReDim Preserve CompArr(n * 2)
            CompArr(n) = MyRead.Item("CompName")
            n += 1
        End While

        ' Both must be closed before the connection string is replaced, because a connection
        ' string can only be set while the connection is closed.
        MyRead.Close() : Con.Close()

        ' The second connection uses Windows authentication and names no database, so the BACKUP
        ' statements run with the server rights of the current Windows account.
        Con.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
        Con.Open()
        ComRead = Con.CreateCommand
        ' WITH INIT overwrites any backup sets already in the file, so running the backup twice on
        ' one day leaves only the latest copy.
        ComRead.CommandText = "BACKUP DATABASE PROFITSTORAGE TO DISK=@BackupFile WITH INIT"
        ' Only the file path is a parameter here; the database name PROFITSTORAGE is fixed in the
        ' statement text.
        ComRead.Parameters.AddWithValue("@BackupFile", SelPath & "\BACKUP PELDEVO PROFIT\" & _
                                Now.Date.ToString("dd MMMM yyyy") & "\Data\PROFITSTORAGE.bak")
        ComRead.ExecuteNonQuery()
        ComRead.Dispose()

        ' The company list is written to the same dated Data folder as the main backup, in UTF-8.
        Dim Writer As XmlTextWriter = New XmlTextWriter(SelPath & "\BACKUP PELDEVO PROFIT\" & _
                                Now.Date.ToString("dd MMMM yyyy") & "\Data\List.xml", System.Text.Encoding.UTF8)

        ' Try/Finally closes the writer and the Windows-authenticated connection even if a company
        ' backup fails partway. The exception still reaches the caller, and companies after the
        ' failing one are not backed up.
        Try
        With Writer
            ' Write down the Processing instruction.
            .WriteProcessingInstruction("xml", "version='1.0'")

            ' The root element holds one Comp element per company, in the order the reader
            ' returned them.
            .WriteStartElement("CompDetails") '1- Start writing elements

            ' With n = 0 the loop is skipped, and the list holds only an empty root element.
            For i As Integer = 0 To n - 1
                ' Spaces become underscores, the same form used for the database name and the file
                ' name. A company named Main Shop is written as Main_Shop and backed up from
                ' database Main_Shop into Company\Main_Shop.bak.
                .WriteElementString("Comp", CompArr(i).Replace(" ", "_"))

                ' The parameters from the previous statement are cleared so each pass sends only
                ' its own @DbName and @BackupFile.
                ComRead.Parameters.Clear()
                ' BACKUP DATABASE accepts a variable for the database name, so the name is passed
                ' as a parameter instead of being spliced into the text.
                ComRead.CommandText = "BACKUP DATABASE @DbName TO DISK=@BackupFile WITH INIT"
                ComRead.Parameters.AddWithValue("@DbName", CompArr(i).Replace(" ", "_"))
                ComRead.Parameters.AddWithValue("@BackupFile", SelPath & "\BACKUP PELDEVO PROFIT\" & _
                                        Now.Date.ToString("dd MMMM yyyy") & "\Data\Company\" & CompArr(i).Replace(" ", "_") & ".bak")
                ComRead.ExecuteNonQuery()
                ComRead.Dispose()

            Next

            ' Closes the CompDetails root element.
            .WriteEndElement()

            ' Closing flushes the buffered XML into List.xml.
            .Close() ' Finally Close
        End With
        Finally
            ' Close runs again here to release the file when an exception skipped the close inside
            ' the With block.
            Writer.Close()
            Con.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The shared FrPayName value is emptied before the form opens, so the form does not see a
    ''' value set earlier.
    ''' </summary>
    Private Sub receiptsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles receiptsMenu.Click
        FrPayName = ""
        ' Any error from Close is ignored so that Show always runs. The same close-then-show
        ' pattern repeats in most handlers below.
        Try : receipts.Close() : Catch ex As Exception : End Try
        receipts.Show()
    End Sub
    Private Sub RestoreBinMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreBinMenu.Click
        Try : restore.Close() : Catch ex As Exception : End Try
        restore.Show()

    End Sub
    Private Sub PReturnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebitNoteMenu.Click
        ' A new ReturnPurchase is created on every click, so earlier windows stay open alongside
        ' it. FrAcNum is emptied before it is shown.
        Dim PR As New ReturnPurchase : FrAcNum = ""
        PR.Show()
    End Sub
    Private Sub SReturnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditNoteMenu.Click
        ' Like the debit note handler, this creates a fresh ReturnSales on each click after
        ' emptying FrAcNum.
        Dim SR As New ReturnSales : FrAcNum = ""
        SR.Show()
    End Sub
    Private Sub LossOfStockEntryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LossOfStockEntryMenu.Click
        Try : StockLoss.Close() : Catch ex As Exception : End Try
        StockLoss.Show()
    End Sub
    Private Sub StockInHandMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockInHandMenu.Click
        Try : Stock.Close() : Catch ex As Exception : End Try
        Stock.Show()
    End Sub
    Private Sub LossOfStockMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LossOfStockAccMenu.Click
        Try : StockLossAc.Close() : Catch ex As Exception : End Try
        StockLossAc.Show()
    End Sub
    Private Sub UnitConversionToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnitConversionMenu.Click
        Try : UnitConversion.Close() : Catch ex As Exception : End Try
        UnitConversion.Show()
    End Sub

    ''' <summary>
    ''' Unlike the handlers around it, this one has no Handles clause, so a menu click calls it only
    ''' if a handler is attached with AddHandler.
    ''' </summary>
    Private Sub DebitCreditReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try : DebtorPerson.Close() : Catch ex As Exception : End Try
        DebtorPerson.Show()
    End Sub
    Private Sub RemoveProfitMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveProfitMenu.Click
        Try : RemoveProfit.Close() : Catch ex As Exception : End Try
        RemoveProfit.Show()
    End Sub
    Private Sub UpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesMenu.Click
        Try
            ' Any running process named Update is killed first so only the newly started updater
            ' runs. Errors while killing are ignored.
            Dim UpdateProc() As Process = Process.GetProcessesByName("Update")
            For Each MyProcess As Process In UpdateProc
                MyProcess.Kill()
            Next
        Catch ex As Exception : End Try
        ' Start sits outside the Try, so if Update.exe is missing from the application folder, the
        ' error reaches the caller.
        System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\Update.exe")
    End Sub
    Private Sub StockMovementMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockMovementMenu.Click
        Try : StockQtyMovement.Close() : Catch ex As Exception : End Try
        StockQtyMovement.Show()
    End Sub

    Private Sub SalesOverallViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalesOverallViewMenu.Click
        Try : SalesAcc.Close() : Catch ex As Exception : End Try
        SalesAcc.Show()
    End Sub
    Private Sub SalesCompleteViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalesCompleteViewMenu.Click
        Try : SalesComplete.Close() : Catch ex As Exception : End Try
        SalesComplete.Show()

    End Sub
    Private Sub SalesReceiptsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalesReceiptsMenu.Click
        Try : SalesReceipt.Close() : Catch ex As Exception : End Try
        SalesReceipt.Show()
    End Sub
    Private Sub PurchaseOverallViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseOverallViewMenu.Click
        Try : PurchaseAcc.Close() : Catch ex As Exception : End Try
        PurchaseAcc.Show()
    End Sub
    Private Sub PurchasePaymentMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchasePaymentMenu.Click
        Try : PurchasePayment.Close() : Catch ex As Exception : End Try
        PurchasePayment.Show()
    End Sub
    Private Sub PROverallViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebitNoteOverallViewMenu.Click
        Try : ReturnPurchaseAcc.Close() : Catch ex As Exception : End Try
        ReturnPurchaseAcc.Show()
    End Sub
    Private Sub SROverallViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditNoteOverallViewMenu.Click
        Try : ReturnSalesAcc.Close() : Catch ex As Exception : End Try
        ReturnSalesAcc.Show()
    End Sub
    Private Sub PurchaseCompleteViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseCompleteViewMenu.Click
        Try : PurchaseComplete.Close() : Catch ex As Exception : End Try
        PurchaseComplete.Show()

    End Sub
    Private Sub PRCompleteViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebitNoteCompleteViewMenu.Click
        Try : ReturnPurchaseComplete.Close() : Catch ex As Exception : End Try
        ReturnPurchaseComplete.Show()
    End Sub
    ''' <summary>
    ''' Two menu items share this handler, and both open the same form.
    ''' </summary>
    Private Sub SRCompleteViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditNoteCompleteViewMenu.Click, ReturnCompleteView.Click
        Try : ReturnSalesComplete.Close() : Catch ex As Exception : End Try
        ReturnSalesComplete.Show()
    End Sub
    Private Sub StockAdjustmentMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockAdjustmentMenu.Click
        Try : StockAdjustment.Close() : Catch ex As Exception : End Try
        StockAdjustment.Show()
    End Sub
    Private Sub StockAdjustmentReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockAdjustmentReportMenu.Click
        Try : StockAdjustmentAcc.Close() : Catch ex As Exception : End Try
        StockAdjustmentAcc.Show()
    End Sub

    Private Sub StockOutSalesMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockQtyInOutMenu.Click
        Try : StockQtyInOut.Close() : Catch ex As Exception : End Try
        StockQtyInOut.Show()
    End Sub

    ''' <summary>
    ''' Both the activation form and the SMS form are closed first, so only one of them ends up
    ''' shown.
    ''' </summary>
    Private Sub MySMSMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MySMSMenu.Click
        Try
            regAddon.Close() : SMSMySMS.Close()
        Catch ex As Exception : End Try
        ' Without the SMS permission the activation form opens instead, with ForActivation set to
        ' 1 before it is shown.
        If AllowSMS = True Then : SMSMySMS.Show() : Else : ForActivation = 1 : regAddon.Show() : End If
    End Sub
    Private Sub MyContactsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyContactsMenu.Click
        Try
            regAddon.Close() : Contacts.Close()
        Catch ex As Exception : End Try
        ' Same AllowSMS gate as My SMS, here for the contacts form.
        If AllowSMS = True Then : Contacts.Show() : Else : ForActivation = 1 : regAddon.Show() : End If
    End Sub
    Private Sub BulkSMSMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BulkSMSMenu.Click
        Try
            regAddon.Close() : SMSBulk.Close()
        Catch ex As Exception : End Try
        ' Same AllowSMS gate again, here for bulk SMS.
        If AllowSMS = True Then : SMSBulk.Show() : Else : ForActivation = 1 : regAddon.Show() : End If
    End Sub
    Private Sub CreditorsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditorsMenu.Click
        Try : Creditors.Close() : Catch ex As Exception : End Try
        Creditors.Show()
    End Sub
    Private Sub ProfitStatusMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProfitStatusMenu.Click
        Try : ProfitStatus.Close() : Catch ex As Exception : End Try
        ProfitStatus.Show()
    End Sub
    Private Sub TransactionChartMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TransactionChartMenu.Click
        Try
            TransactionChart.Close()
        Catch ex As Exception : End Try
        TransactionChart.Show()

    End Sub
    Private Sub PartialProfitMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartialProfitMenu.Click
        Try : PartialProfit.Close() : Catch ex As Exception : End Try
        PartialProfit.Show()
    End Sub
    Private Sub BarcodeGenerationMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditBarcodeGenerationMenu.Click
        Try : BarCodeGen.Close() : Catch ex As Exception : End Try
        BarCodeGen.Show()
    End Sub
    Private Sub ShortcutKeysToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShortcutKeysToolStripMenuItem.Click
        Try
            HelpShortcut.Close()
        Catch ex As Exception : End Try
        HelpShortcut.Show()
    End Sub
    Private Sub HelpMeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMeToolStripMenuItem.Click
        Try
            HelpMe.Close()
        Catch ex As Exception : End Try
        HelpMe.Show()
    End Sub
    Private Sub BankMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BankMenu.Click
        Try : Bank.Close() : Catch ex As Exception : End Try
        Bank.Show()
    End Sub
    Private Sub BankStatementMenu_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles BankStatementMenu.Click
        Try : BankReport.Close() : Catch ex As Exception : End Try
        BankReport.Show()
    End Sub
    Private Sub PaymentReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaymentReportMenu.Click
        Try : PaymentAcc.Close() : Catch ex As Exception : End Try
        PaymentAcc.Show()
    End Sub
    Private Sub ReceiptReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceiptReportMenu.Click
        Try : ReceiptAcc.Close() : Catch ex As Exception : End Try
        ReceiptAcc.Show()
    End Sub
    Private Sub VATRegisterMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VATRegisterMenu.Click
        Try
            VATRegister.Close()
        Catch ex As Exception : End Try
        VATRegister.Show()
    End Sub
    Private Sub SalesVATReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalesVATReportMenu.Click
        Try : VATColSales.Close() : Catch ex As Exception : End Try
        ' MaxDate is set before Value because DateTimePicker throws when Value is assigned beyond
        ' MaxDate. Both pickers are then preset to a fixed one-month period inside that cap.
        VATColSales.dtFrom.MaxDate = #7/1/2017#
        VATColSales.dtTo.MaxDate = #7/1/2017#
        VATColSales.dtFrom.Value = #6/1/2017#
        VATColSales.dtTo.Value = #6/30/2017#
        VATColSales.Show()
    End Sub
    Private Sub PurchaseVATReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseVATReportMenu.Click
        Try : VATColPurchase.Close() : Catch ex As Exception : End Try
        ' Same cap and preset period as the sales VAT report, applied to the purchase VAT form.
        VATColPurchase.dtFrom.MaxDate = #7/1/2017#
        VATColPurchase.dtTo.MaxDate = #7/1/2017#
        VATColPurchase.dtFrom.Value = #6/1/2017#
        VATColPurchase.dtTo.Value = #6/30/2017#
        VATColPurchase.Show()
    End Sub

    Private Sub PRVATMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PRVATMenu.Click
        Try : VATColReturnPurchase.Close() : Catch ex As Exception : End Try
        ' Same cap and preset period, applied to the debit note VAT form.
        VATColReturnPurchase.dtFrom.MaxDate = #7/1/2017#
        VATColReturnPurchase.dtTo.MaxDate = #7/1/2017#
        VATColReturnPurchase.dtFrom.Value = #6/1/2017#
        VATColReturnPurchase.dtTo.Value = #6/30/2017#
        VATColReturnPurchase.Show()
    End Sub
    Private Sub SRVATReportMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SRVATReportMenu.Click

        Try : VATColReturnSales.Close() : Catch ex As Exception : End Try
        ' Same cap and preset period, applied to the credit note VAT form.
        VATColReturnSales.dtFrom.MaxDate = #7/1/2017#
        VATColReturnSales.dtTo.MaxDate = #7/1/2017#
        VATColReturnSales.dtFrom.Value = #6/1/2017#
        VATColReturnSales.dtTo.Value = #6/30/2017#
        VATColReturnSales.Show()
    End Sub
    Private Sub ProfitAndLossAccountMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProfitAndLossAccountMenu.Click
        Try : ProfitAndLoss.Close() : Catch ex As Exception : End Try
        ProfitAndLoss.Show()
    End Sub
    Private Sub StockAsOnMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StockClosingMenu.Click
        Try : StockClosing.Close() : Catch ex As Exception : End Try
        StockClosing.Show()
    End Sub

    ''' <summary>
    ''' The estimate views use the same close-then-show pattern as the sales and purchase views.
    ''' </summary>
    Private Sub EstOverallViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstOverallViewMenu.Click
        Try : EstimateAcc.Close() : Catch ex As Exception : End Try
        EstimateAcc.Show()
    End Sub

    Private Sub EstCompleteViewMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstCompleteViewMenu.Click
        Try : EstimateComplete.Close() : Catch ex As Exception : End Try
        EstimateComplete.Show()
    End Sub


    Private Sub CreateCompanyMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreateCompanyMenu.Click
        Try : CompanyCreate.Close() : Catch ex As Exception : End Try
        CompanyCreate.Show()
    End Sub

End Class
