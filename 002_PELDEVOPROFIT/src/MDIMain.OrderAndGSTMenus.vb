' Handles the main MDI window's menu commands for company export, add-on activation, orders,
' transfers, service, production, expenses, cash and GST reports. Most handlers close a form's
' default instance, ignoring any error, and then show it, so each click gives a freshly built
' window. Entry screens for sales orders, transfers, service and production are created with New
' instead, so several can be open at once, and the shared FrAcNum is cleared first. Add-on
' handlers check AllowCard, AllowSMS or AllowBarcode, then either open the feature or set
' ForActivation before showing regAddon. Company export writes a SQL Server backup of DBName into
' a folder named for the day.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the current company database as a SQL Server backup file into a folder picked
    ''' through the FolderBackup dialog; cancelling the dialog does nothing.
    ''' </summary>
    Private Sub ExportCompanyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCompanyMenu.Click
        With FolderBackup
            .Description = "Browse the Target location and press OK to Export company [" & DBName.Replace("_", " ") & "]."
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the first character of the chosen path is tested, ignoring case, so any
                ' folder on drive C is refused at any depth, while other drive letters and paths
                ' starting with a backslash pass.
                If UCase(Microsoft.VisualBasic.Left(.SelectedPath, 1)) = "C" Then
                    MsgBox("Cannot export to system drive or its root folders.", MsgBoxStyle.Exclamation, "Export")
                Else
                    Dim FolderName As String
                    ' Layout is <picked folder>\COMPANY EXPORT PELDEVO PROFIT\<DBName>\<day
                    ' full-month-name year>. Each day gets its own folder, so exports on the same
                    ' day share one folder.
                    FolderName = .SelectedPath & "\COMPANY EXPORT PELDEVO PROFIT\" & DBName & "\" & Now.Date.ToString("dd MMMM yyyy")
                    ' CreateDirectory builds every missing level of the path and does not fail
                    ' when the folder already exists, so a second export on the same day reuses
                    ' it.
                    My.Computer.FileSystem.CreateDirectory(FolderName)
                    Dim sqlConn As New SqlClient.SqlConnection
                    ' Connects with Windows authentication to the local SQLEXPRESS instance; no
                    ' database is named here because the BACKUP statement names it.
                    sqlConn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
                    Try
                    sqlConn.Open()
                    Dim sqlCmd As SqlClient.SqlCommand = sqlConn.CreateCommand
                    ' The database name and file path go in as parameters, not as text joined into
                    ' the SQL. WITH INIT overwrites any backup sets already in the target file, so
                    ' a repeat export on the same day replaces the earlier file rather than
                    ' appending to it.
                    sqlCmd.CommandText = "BACKUP DATABASE @DBName TO DISK=@BackupFile WITH INIT"
                    sqlCmd.Parameters.AddWithValue("@DBName", DBName)
                    sqlCmd.Parameters.AddWithValue("@BackupFile", FolderName & "\" & DBName & ".bak ")
                    sqlCmd.ExecuteNonQuery()
                    sqlCmd.Dispose()
                    Finally
                        ' The connection is released even when Open or the backup throws; the
                        ' exception then leaves the handler, so the success message below appears
                        ' only after ExecuteNonQuery returns.
                        sqlConn.Dispose()
                    End Try
                    MsgBox("Company exported successfully.", MsgBoxStyle.Information, "Export Successfull")
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Close disposes any open copy of the default instance, and the next reference builds a new
    ''' one, so Show presents a freshly loaded form; the empty Catch ignores errors from closing.
    ''' Most handlers below repeat this close-then-show step.
    ''' </summary>
    Private Sub ImportCompanyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCompanyMenu.Click
        Try
            CompanyImport.Close()
        Catch ex As Exception
        End Try
        CompanyImport.Show()
    End Sub

    ''' <summary>
    ''' Same close-then-show step as the import handler, so template editing always starts from a
    ''' newly loaded TemplateEdit.
    ''' </summary>
    Private Sub EditTemplatesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTemplatesMenu.Click
        Try
            TemplateEdit.Close()
        Catch ex As Exception
        End Try
        TemplateEdit.Show()
    End Sub

    ''' <summary>
    ''' Opens the member card screen only when the card add-on is enabled. Otherwise it opens the
    ''' add-on activation form with ForActivation set to 3.
    ''' </summary>
    Private Sub CardDetailMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardDetailMenu.Click
        ' Both forms are closed before the flag is checked, so neither an old member screen nor an
        ' activation form holding an earlier ForActivation stays open.
        Try
            regAddon.Close()
            Members.Close()
        Catch ex As Exception
        End Try
        If AllowCard = True Then
            Members.Show()
        Else
            ' ForActivation must be set before regAddon.Show. This handler and the wish reminder
            ' handler pass 3 (membership), as the membership package handler does.
            ForActivation = 3
            regAddon.Show()
        End If
    End Sub

    ''' <summary>
    ''' The wish reminder list depends on the same add-on as the card screen, so it is also gated on
    ''' AllowCard and falls back to activation code 3.
    ''' </summary>
    Private Sub WishMembersMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WishMembersMenu.Click
        Try
            regAddon.Close()
            MembersWishReminder.Close()
        Catch sq As Exception
        End Try
        If AllowCard = True Then
            MembersWishReminder.Show()
        Else
            ForActivation = 3
            regAddon.Show()
        End If
    End Sub

    ''' <summary>
    ''' When AllowSMS is already set, only a message is shown. Otherwise code 1 goes into
    ''' ForActivation before regAddon opens; this handler pairs that code with the SMS package.
    ''' </summary>
    Private Sub ActSMSPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActSMSPackage.Click
        Try
            regAddon.Close()
        Catch ex As Exception
        End Try
        If AllowSMS = True Then
            MsgBox("SMS package is already active.", MsgBoxStyle.Information, "Aleady active")
        Else
            ForActivation = 1
            regAddon.Show()
        End If
    End Sub

    ''' <summary>
    ''' Uses AllowCard and code 3, the same pair as the card and wish handlers, so all three lead to
    ''' the same activation.
    ''' </summary>
    Private Sub ActMembershipPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActMembershipPackage.Click
        Try
            regAddon.Close()
        Catch ex As Exception
        End Try
        If AllowCard = True Then
            MsgBox("Membership package is already active.", MsgBoxStyle.Information, "Aleady active")
        Else
            ForActivation = 3
            regAddon.Show()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler deals with the barcode package: it checks AllowBarcode and
    ''' passes code 2.
    ''' </summary>
    Private Sub BarcodeSMSPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeSMSPackage.Click
        Try
            regAddon.Close()
        Catch ex As Exception
        End Try
        If AllowBarcode = True Then
            MsgBox("Barcode package is already active.", MsgBoxStyle.Information, "Aleady active")
        Else
            ForActivation = 2
            regAddon.Show()
        End If
    End Sub


    ''' <summary>
    ''' A new entry screen is made on each click, so several sales orders can be open together.
    ''' FrAcNum is shared program state and is emptied before the form loads, so no value left by an
    ''' earlier screen carries into it.
    ''' </summary>
    Private Sub SalesOrderMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesOrderMenu.Click
        Dim OrderSales As New OrderSales
        FrAcNum = ""
        OrderSales.Show()
    End Sub

    ''' <summary>
    ''' The overall and complete views for sales and purchase orders below use the default instance,
    ''' so each one exists once and is rebuilt on every click.
    ''' </summary>
    Private Sub SalesOrderOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesOrderOverallViewMenu.Click
        Try
            OrderSalesAcc.Close()
        Catch ex As Exception
        End Try
        OrderSalesAcc.Show()
    End Sub

    Private Sub SalesOrderCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesOrderCompleteViewMenu.Click
        Try
            OrderSalesComplete.Close()
        Catch ex As Exception
        End Try
        OrderSalesComplete.Show()
    End Sub

    Private Sub PurchaseOrderOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderOverallViewMenu.Click
        Try
            OrderPurchaseAcc.Close()
        Catch ex As Exception
        End Try
        OrderPurchaseAcc.Show()
    End Sub

    Private Sub PurchaseOrderCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderCompleteViewMenu.Click
        Try
            OrderPurchaseComplete.Close()
        Catch ex As Exception
        End Try
        OrderPurchaseComplete.Show()
    End Sub

    ''' <summary>
    ''' Unlike sales order entry, purchase order entry uses the default instance, so only one can be
    ''' open and each click replaces it with a fresh copy.
    ''' </summary>
    Private Sub PurchaseOrderMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderMenu.Click
        Try
            OrderPurchase.Close()
        Catch ex As Exception
        End Try
        OrderPurchase.Show()
    End Sub

    ''' <summary>
    ''' Stock movement views for sales and purchase orders follow the same close-then-show step.
    ''' </summary>
    Private Sub SOStockMovementMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SOStockMovementMenu.Click
        Try
            OrderSalesStock.Close()
        Catch ex As Exception
        End Try
        OrderSalesStock.Show()
    End Sub

    Private Sub POStockMovementMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POStockMovementMenu.Click
        Try
            OrderPurchaseStock.Close()
        Catch ex As Exception
        End Try
        OrderPurchaseStock.Show()
    End Sub


    Private Sub DayBookMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayBookMenu.Click
        Try
            DayBook.Close()
        Catch ex As Exception
        End Try
        DayBook.Show()
    End Sub

    Private Sub EditImportStockMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditImportStockMenu.Click
        ' ItemsExcel is created with New like the entry screens, but FrAcNum is left untouched
        ' here.
        Dim ItemsExcel As New ItemsExcel
        ItemsExcel.Show()
    End Sub

    Private Sub CashMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashMenu.Click
        Try
            Cash.Close()
        Catch ex As Exception
        End Try
        Cash.Show()
    End Sub

    ''' <summary>
    ''' Bound to CashBookMenu through its Handles clause, whatever the method name says.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashBookMenu.Click
        Try
            CashBook.Close()
        Catch ex As Exception
        End Try
        CashBook.Show()
    End Sub

    Private Sub GSTRegisterMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSTRegisterMenu.Click
        Try
            GSTRegister.Close()
        Catch ex As Exception
        End Try
        GSTRegister.Show()
    End Sub

    ''' <summary>
    ''' The GST overall and complete views below each close and reshow one default-instance form
    ''' with no setup in between.
    ''' </summary>
    Private Sub SalesGSTCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesGSTCompleteViewMenu.Click
        Try
            GSTSales.Close()
        Catch ex As Exception
        End Try
        GSTSales.Show()
    End Sub

    Private Sub PurchaseGSTOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseGSTOverallViewMenu.Click
        Try
            GSTPurchaseOverAll.Close()
        Catch ex As Exception
        End Try
        GSTPurchaseOverAll.Show()
    End Sub

    Private Sub PurchaseGSTCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseGSTCompleteViewMenu.Click
        Try
            GSTPurchase.Close()
        Catch ex As Exception
        End Try
        GSTPurchase.Show()
    End Sub

    ''' <summary>
    ''' Debit note reports open the purchase-return forms and credit note reports open the
    ''' sales-return forms, as the form names pair them.
    ''' </summary>
    Private Sub DebitNoteGSTOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteGSTOverallViewMenu.Click
        Try
            GSTReturnPurchaseOverAll.Close()
        Catch ex As Exception
        End Try
        GSTReturnPurchaseOverAll.Show()
    End Sub

    Private Sub DebitNoteGSTCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteGSTCompleteViewMenu.Click
        Try
            GSTReturnPurchase.Close()
        Catch ex As Exception
        End Try
        GSTReturnPurchase.Show()
    End Sub

    Private Sub CreditNoteGSTCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteGSTCompleteViewMenu.Click
        Try
            GSTReturnSales.Close()
        Catch ex As Exception
        End Try
        GSTReturnSales.Show()
    End Sub

    Private Sub SalesGSTOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesGSTOverallViewMenu.Click
        Try
            GSTSalesOverAll.Close()
        Catch ex As Exception
        End Try
        GSTSalesOverAll.Show()
    End Sub

    Private Sub CreditNoteGSTOverallViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteGSTOverallViewMenu.Click
        Try
            GSTReturnSalesOverAll.Close()
        Catch ex As Exception
        End Try
        GSTReturnSalesOverAll.Show()
    End Sub

    Private Sub TransferOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferOutMenu.Click
        ' Same as sales order entry: a separate instance per click, with FrAcNum cleared before it
        ' is shown.
        Dim TransferOut As New TransferOut
        FrAcNum = ""
        TransferOut.Show()
    End Sub

    Private Sub TransferInMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferInMenu.Click
        ' Transfer-in entry follows the transfer-out handler exactly.
        Dim TransferIn As New TransferIn
        FrAcNum = ""
        TransferIn.Show()
    End Sub

    Private Sub TransferOutOverAllViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferOutOverAllViewMenu.Click
        Try
            TransferOutAcc.Close()
        Catch ex As Exception
        End Try
        TransferOutAcc.Show()
    End Sub

    Private Sub TransferOutCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferOutCompleteViewMenu.Click
        Try
            TransferOutComplete.Close()
        Catch ex As Exception
        End Try
        TransferOutComplete.Show()
    End Sub

    Private Sub TransferInOverAllViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferInOverAllViewMenu.Click
        Try
            TransferInAcc.Close()
        Catch ex As Exception
        End Try
        TransferInAcc.Show()
    End Sub

    Private Sub TransferInCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferInCompleteViewMenu.Click
        Try
            TransferInComplete.Close()
        Catch ex As Exception
        End Try
        TransferInComplete.Show()
    End Sub

    Private Sub GSTR1Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSTR1Menu.Click
        Try
            GSTR1.Close()
        Catch ex As Exception
        End Try
        GSTR1.Show()
    End Sub

    Private Sub ServiceIntakeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceIntakeMenu.Click
        ' The menu and variable say service intake, but the form class is Service; FrAcNum is
        ' cleared as in the other entry screens.
        Dim ServiceIntake As New Service
        FrAcNum = ""
        ServiceIntake.Show()
    End Sub

    Private Sub ServiceIntakeReportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceIntakeReportMenu.Click
        Try
            ServiceAcc.Close()
        Catch ex As Exception
        End Try
        ServiceAcc.Show()
    End Sub

    ''' <summary>
    ''' The form is closed before its properties are set, so the captions and dates below are
    ''' written to the new default instance that Show then displays.
    ''' </summary>
    Private Sub SalesGSTColumnViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesGSTColumnViewMenu.Click
        Try
            VATColSales.Close()
        Catch ex As Exception
        End Try
        VATColSales.Text = "SALES GST REPORT - COLUMN VIEW"
        VATColSales.lblhead.Text = "SALES GST REPORT - COLUMN VIEW"
        ' Both pickers refuse dates before the literal MinDate, so neither end of the range can be
        ' set earlier.
        VATColSales.dtFrom.MinDate = #7/1/2017#
        VATColSales.dtTo.MinDate = #7/1/2017#
        ' The format keeps today's month name and year but puts 01 as the day. On the 15th of a
        ' month it gives the 1st of that month, so the default range runs from the start of the
        ' current month to today.
        VATColSales.dtFrom.Value = Date.Parse(Today.ToString("01-MMMM-yyyy"))
        VATColSales.dtTo.Value = Today
        VATColSales.Show()
    End Sub

    ''' <summary>
    ''' Same setup as the sales column view, with purchase captions on VATColPurchase.
    ''' </summary>
    Private Sub PurchaseGSTColumnViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseGSTColumnViewMenu.Click
        Try
            VATColPurchase.Close()
        Catch ex As Exception
        End Try
        VATColPurchase.Text = "PURCHASE GST REPORT - COLUMN VIEW"
        VATColPurchase.lblhead.Text = "PURCHASE GST REPORT - COLUMN VIEW"
        VATColPurchase.dtFrom.MinDate = #7/1/2017#
        VATColPurchase.dtTo.MinDate = #7/1/2017#
        VATColPurchase.dtFrom.Value = Date.Parse(Today.ToString("01-MMMM-yyyy"))
        VATColPurchase.dtTo.Value = Today
        VATColPurchase.Show()
    End Sub

    ''' <summary>
    ''' Same setup again for debit notes, on the purchase-return column form.
    ''' </summary>
    Private Sub DebitNoteGSTColumnViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteGSTColumnViewMenu.Click
        Try
            VATColReturnPurchase.Close()
        Catch ex As Exception
        End Try
        VATColReturnPurchase.Text = "DEBIT NOTE GST REPORT - COLUMN VIEW"
        VATColReturnPurchase.lblhead.Text = "DEBIT NOTE GST REPORT - COLUMN VIEW"
        VATColReturnPurchase.dtFrom.MinDate = #7/1/2017#
        VATColReturnPurchase.dtTo.MinDate = #7/1/2017#
        VATColReturnPurchase.dtFrom.Value = Date.Parse(Today.ToString("01-MMMM-yyyy"))
        VATColReturnPurchase.dtTo.Value = Today
        VATColReturnPurchase.Show()
    End Sub

    ''' <summary>
    ''' Same setup for credit notes, on the sales-return column form.
    ''' </summary>
    Private Sub CreditNoteGSTColumnViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteGSTColumnViewMenu.Click
        Try
            VATColReturnSales.Close()
        Catch ex As Exception
        End Try
        VATColReturnSales.Text = "CREDIT NOTE GST REPORT - COLUMN VIEW"
        VATColReturnSales.lblhead.Text = "CREDIT NOTE GST REPORT - COLUMN VIEW"
        VATColReturnSales.dtFrom.MinDate = #7/1/2017#
        VATColReturnSales.dtTo.MinDate = #7/1/2017#
        VATColReturnSales.dtFrom.Value = Date.Parse(Today.ToString("01-MMMM-yyyy"))
        VATColReturnSales.dtTo.Value = Today
        VATColReturnSales.Show()
    End Sub

    ''' <summary>
    ''' Opening stock, expense and production report screens below use the plain close-then-show
    ''' step.
    ''' </summary>
    Private Sub StockOpeningMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockOpeningMenu.Click
        Try
            StockOpening.Close()
        Catch ex As Exception
        End Try
        StockOpening.Show()
    End Sub

    Private Sub ExpenseOverAllViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpenseOverAllViewMenu.Click
        Try
            ExpenseAcc.Close()
        Catch ex As Exception
        End Try
        ExpenseAcc.Show()
    End Sub

    Private Sub ExpenseCompleteViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpenseCompleteViewMenu.Click
        Try
            ExpenseComplete.Close()
        Catch ex As Exception
        End Try
        ExpenseComplete.Show()
    End Sub

    Private Sub productionMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles productionMenu.Click
        ' Production entry is created with New, and FrAcNum is cleared first, like the other entry
        ' screens.
        Dim production As New Production
        FrAcNum = ""
        production.Show()
    End Sub

    Private Sub ProductionReportMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductionReportMenu.Click
        Try
            ProductionAcc.Close()
        Catch ex As Exception
        End Try
        ProductionAcc.Show()
    End Sub

End Class
