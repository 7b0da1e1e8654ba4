' Turns menu items on for the signed-in user, opens child forms from menu clicks, and backs up and
' restores databases on the local SQL Server Express instance. Permissions reads the user's single
' BILLUSER row and enables menus column by column, with CBasic narrowing each set; it also fills
' the shared TransPerm, SMSPerm and changeDate values. Restoring goes from DBRecoverMenu_Click,
' which checks the chosen folder, to Recover, which restores the main storage database first and
' then each company database listed in List.xml. After each restore, Recover links the program's
' SQL login to a database user again, and the program then ends. DeleteOlder drops the database of
' every company named in the COMPANY table.
Imports System.Data.SqlClient
Partial Public Class MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menus change only when a BILLUSER row matches UserName; with no row, TransPerm stays 0,
    ''' SMSPerm and changeDate are left as they were, and no menu changes. TransPerm collects the
    ''' denied areas as bits: Billing adds 1, EstMaking adds 2 and Purchase adds 4. For example,
    ''' Billing false, EstMaking true and Purchase false gives 1 + 4 = 5.
    ''' </summary>
    Private Sub Permissions()
        Dim CheckTransLogin As Boolean = True
        Dim Conn As New SqlClient.SqlConnection
        Dim Comm As SqlClient.SqlCommand
        Dim DReader As SqlClient.SqlDataReader

        TransPerm = 0
        ' Connects with SQL authentication to the SQLEXPRESS named instance on ServerName and
        ' opens the database named by DBName.
        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Conn.Open()
        Comm = Conn.CreateCommand
        Comm.CommandText = "SELECT * FROM BILLUSER WHERE UserName = @UserName"
        Comm.Parameters.AddWithValue("@UserName", UserName)
        DReader = Comm.ExecuteReader
        ' Disposing the command does not close the reader; the reader and its connection stay open
        ' until the end of the method.
        Comm.Dispose()

        TransPerm = 0

        If DReader.Read Then

            ' Menus are only ever set to True here, except those that copy AllowCard or AllowSMS.
            ' When a column is false, its menus keep the state they had before this method ran.
            If DReader("Billing") = True Then
                TaxInvoiceMenu.Enabled = True
                ' When CBasic is set, Billing turns on only the tax invoice menu, and Purchase
                ' turns on nothing.
                If Not CBasic Then
                    CreditNoteMenu.Enabled = True
                    SalesOrderMenu.Enabled = True
                End If
            Else
                TransPerm = 1
            End If

            If DReader("EstMaking") = True Then
                EstimateMenu.Enabled = True
            Else
                TransPerm = TransPerm + 2
            End If

            If DReader("Purchase") = True Then
                If Not CBasic Then
                    PurchasesEntryMenu.Enabled = True
                    DebitNoteMenu.Enabled = True
                    PurchaseOrderMenu.Enabled = True
                End If
            Else
                TransPerm = TransPerm + 4
            End If

            If DReader("OtherTrans") = True Then
                ' OtherTrans adds no bit to TransPerm. CBasic limits it to expense entry, receipts
                ' and bank.
                If CBasic Then
                    ExpenseEntryMenu.Enabled = True
                    receiptsMenu.Enabled = True
                    BankMenu.Enabled = True
                Else
                    ExpenseEntryMenu.Enabled = True
                    PaymentsEntryMenu.Enabled = True
                    receiptsMenu.Enabled = True
                    LossOfStockEntryMenu.Enabled = True
                    StockAdjustmentMenu.Enabled = True
                    BankMenu.Enabled = True
                    CashMenu.Enabled = True
                    TransferInMenu.Enabled = True
                    TransferOutMenu.Enabled = True
                End If
            End If

            If DReader("ServiceIntake") = True Then
                ServiceIntakeMenu.Enabled = True
                ServiceIntakeReportMenu.Enabled = True
            End If

            If DReader("Editing") = True Then
                EditReferenceMenu.Enabled = True
                EditFeeMenu.Enabled = True
                EditClientMenu.Enabled = True
                EditDistributorsMenu.Enabled = True
                EditItemsMenu.Enabled = True
                UnitConversionMenu.Enabled = True
                EditBarcodeGenerationMenu.Enabled = True
                EditTemplatesMenu.Enabled = True
                EditImportStockMenu.Enabled = True
                ' Both Editing and Accounts show panMain. The check after the Msg block hides the
                ' panel only when both are false, so either flag alone keeps it visible.
                Main.panMain.Visible = True
            End If

            If DReader("Membership") = True Then
                ' CheckTransLogin is always True in this method, so each of these menus simply
                ' takes the value of AllowCard.
                CardDetailMenu.Enabled = CheckTransLogin And AllowCard
                WishMembersMenu.Enabled = CheckTransLogin And AllowCard
            End If

            If DReader("TransReport") = True Then
                ' In the CBasic case, only sales, returns and estimate reports are enabled.
                ' Otherwise, purchase, note, transfer and order views are enabled as well.
                If CBasic Then
                    SalesOverallViewMenu.Enabled = True
                    SalesCompleteViewMenu.Enabled = True
                    SalesReceiptsMenu.Enabled = True
                    ReturnCompleteView.Enabled = True
                    EstOverallViewMenu.Enabled = True
                    EstCompleteViewMenu.Enabled = True
                Else
                    SalesOverallViewMenu.Enabled = True
                    SalesCompleteViewMenu.Enabled = True
                    SalesReceiptsMenu.Enabled = True
                    ReturnCompleteView.Enabled = True
                    PurchaseOverallViewMenu.Enabled = True
                    PurchaseCompleteViewMenu.Enabled = True
                    PurchasePaymentMenu.Enabled = True
                    DebitNoteOverallViewMenu.Enabled = True
                    DebitNoteCompleteViewMenu.Enabled = True
                    CreditNoteOverallViewMenu.Enabled = True
                    CreditNoteCompleteViewMenu.Enabled = True
                    TransferInOverAllViewMenu.Enabled = True
                    TransferInCompleteViewMenu.Enabled = True
                    TransferOutOverAllViewMenu.Enabled = True
                    TransferOutCompleteViewMenu.Enabled = True
                    EstOverallViewMenu.Enabled = True
                    EstCompleteViewMenu.Enabled = True
                    SalesOrderOverallViewMenu.Enabled = True
                    SalesOrderCompleteViewMenu.Enabled = True
                    SOStockMovementMenu.Enabled = True
                    PurchaseOrderOverallViewMenu.Enabled = True
                    PurchaseOrderCompleteViewMenu.Enabled = True
                    POStockMovementMenu.Enabled = True
                End If
            End If

            If DReader("Accounts") = True Then
                If CBasic Then
                    Main.panMain.Visible = True
                    ReceiptReportMenu.Enabled = True
                    ExpenseOverAllViewMenu.Enabled = True
                    ExpenseCompleteViewMenu.Enabled = True
                    DebtorsMenu.Enabled = True
                    SalesVATReportMenu.Enabled = True
                    GSTRegisterMenu.Enabled = True
                    ProfitStatusMenu.Enabled = True
                    TransactionChartMenu.Enabled = True
                    PartialProfitMenu.Enabled = True
                    BankStatementMenu.Enabled = True
                    CashBookMenu.Enabled = True
                    SalesGSTOverallViewMenu.Enabled = True
                    SalesGSTCompleteViewMenu.Enabled = True
                Else
                    Main.panMain.Visible = True
                    PaymentReportMenu.Enabled = True
                    ReceiptReportMenu.Enabled = True
                    ExpenseOverAllViewMenu.Enabled = True
                    ExpenseCompleteViewMenu.Enabled = True
                    CreditorsMenu.Enabled = True
                    DebtorsMenu.Enabled = True
                    LossOfStockAccMenu.Enabled = True
                    StockInHandMenu.Enabled = True
                    StockMovementMenu.Enabled = True
                    StockAdjustmentReportMenu.Enabled = True
                    StockQtyInOutMenu.Enabled = True
                    StockOpeningMenu.Enabled = True
                    StockClosingMenu.Enabled = True
                    ProfitStatusMenu.Enabled = True
                    TransactionChartMenu.Enabled = True
                    PartialProfitMenu.Enabled = True
                    BankStatementMenu.Enabled = True
                    CashBookMenu.Enabled = True
                    VATRegisterMenu.Enabled = True
                    SalesVATReportMenu.Enabled = True
                    PurchaseVATReportMenu.Enabled = True
                    PRVATMenu.Enabled = True
                    SRVATReportMenu.Enabled = True
                    SalesGSTOverallViewMenu.Enabled = True
                    PurchaseGSTOverallViewMenu.Enabled = True
                    DebitNoteGSTOverallViewMenu.Enabled = True
                    CreditNoteGSTOverallViewMenu.Enabled = True
                    SalesGSTCompleteViewMenu.Enabled = True
                    PurchaseGSTCompleteViewMenu.Enabled = True
                    DebitNoteGSTCompleteViewMenu.Enabled = True
                    CreditNoteGSTCompleteViewMenu.Enabled = True
                    GSTRegisterMenu.Enabled = True
                    SalesGSTColumnViewMenu.Enabled = True
                    PurchaseGSTColumnViewMenu.Enabled = True
                    DebitNoteGSTColumnViewMenu.Enabled = True
                    CreditNoteGSTColumnViewMenu.Enabled = True
                    DayBookMenu.Enabled = True
                    ProfitAndLossAccountMenu.Enabled = True
                End If
            End If

            ' SMSPerm is 1 when the Msg column is true and 0 when it is false. It is set only when
            ' a row was found.
            SMSPerm = 1
            If DReader("Msg") = True Then
                ' Msg being true still leaves these menus off when AllowSMS is false.
                MySMSMenu.Enabled = CheckTransLogin And AllowSMS
                BulkSMSMenu.Enabled = CheckTransLogin And AllowSMS
                MyContactsMenu.Enabled = CheckTransLogin And AllowSMS
            Else
                SMSPerm = 0
            End If

            If DReader("Accounts") = False And DReader("Editing") = False Then
                Main.panMain.Visible = False
            End If

            ' The ChangeDate value is stored as read; nothing here checks or converts it.
            changeDate = DReader("ChangeDate")

            ' The Admin block runs only when Admin has a BILLUSER row. It turns on the SMS menus
            ' whatever Msg holds, and also the user, bill format, bin, backup and recover menus.
            If UserName = "Admin" Then
                MySMSMenu.Enabled = CheckTransLogin And AllowSMS
                MyContactsMenu.Enabled = CheckTransLogin And AllowSMS
                BulkSMSMenu.Enabled = CheckTransLogin And AllowSMS
                UsersMasterMenu.Enabled = True
                FormatBillMenu.Enabled = True
                RestoreBinMenu.Enabled = True
                RemoveProfitMenu.Enabled = True
                DBBackupMenu.Enabled = True
                DBRecoverMenu.Enabled = True
                ' Creating, exporting and importing companies all need the PROFITSTORAGE database
                ' with DisplayComp set. On any other database, only export can be enabled, and
                ' only when CompAllow is set.
                If DBName = "PROFITSTORAGE" And DisplayComp Then
                    CreateCompanyMenu.Enabled = True
                    ExportCompanyMenu.Enabled = True
                    ImportCompanyMenu.Enabled = True
                ElseIf CompAllow Then
                    ExportCompanyMenu.Enabled = True
                End If
            End If
        End If

        ' The reader is closed before the connection that it still holds open.
        DReader.Close()
        Conn.Close()
    End Sub

    Private Sub ReferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditReferenceMenu.Click
        ' Each handler of this kind closes the form and then shows it. If Close throws, the empty
        ' Catch drops the error, so Show still runs.
        Try
            Reference.Close()
        Catch ex As Exception

        End Try
        Reference.Show()
    End Sub

    Private Sub ItemsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFeeMenu.Click
        Try
            Fees.Close()
        Catch ex As Exception

        End Try
        Fees.Show()
    End Sub

    Private Sub PatientsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditClientMenu.Click
        Try
            client.Close()
        Catch ex As Exception

        End Try
        client.Show()
    End Sub

    Private Sub ChangePasswordUsernameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordUsernameToolStripMenuItem.Click
        Try
            editpassword.Close()
        Catch ex As Exception

        End Try
        editpassword.Show()
    End Sub

    Private Sub FormatBillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatBillMenu.Click
        Try
            setbill.Close()
        Catch ex As Exception

        End Try
        setbill.Show()
    End Sub

    Private Sub DBBackupMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBBackupMenu.Click
        Dim Backup As String

        With FolderBackup
            .Description = "Browse the Target location and press OK to Backup the database."

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Only the first character of the chosen path is tested, in upper case. For
                ' example, "c:\Backups" and "C:\" are refused, while "D:\Backups" passes.
                If UCase(Microsoft.VisualBasic.Left(.SelectedPath, 1)) = "C" Then
                    MsgBox("Backup cannot be saved to system drive or its root folders.", MsgBoxStyle.Exclamation, "Backup")
                Else
                    ' The folder is the chosen path\BACKUP PELDEVO PROFIT\ plus today's date as dd
                    ' MMMM yyyy with the month name in the current culture. A second backup on the
                    ' same day reuses that folder.
                    Backup = .SelectedPath & "\BACKUP PELDEVO PROFIT\" & Now.Date.ToString("dd MMMM yyyy")
                    ' CreateDirectory also creates any missing parent folders and raises no error
                    ' when the folder already exists.
                    My.Computer.FileSystem.CreateDirectory(Backup & "\Data\Company")
                    ' Me.Backup is passed the chosen root folder, not the dated folder held in the
                    ' local Backup, which shares the method's name.
                    Me.Backup(.SelectedPath)
                    MsgBox("Back up taken successfully.", MsgBoxStyle.Information, "Backup Taken")
                End If
            End If
        End With
    End Sub

    Private Sub ExpenceEntryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpenseEntryMenu.Click
        ' Each click creates a new Expense form, so several can be open at once. The shared
        ' FrAcNum is cleared first, so the new form does not start with a value set by an earlier
        ' form.
        Dim exp As New Expense

        FrAcNum = ""
        exp.Show()
    End Sub

    Private Sub DebtorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebtorsMenu.Click
        Try
            DebtorPerson.Close()
        Catch ex As Exception

        End Try
        DebtorPerson.Show()
    End Sub

    Private Sub UsersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersMasterMenu.Click
        Try
            user.Close()
        Catch ex As Exception

        End Try
        user.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            about.Close()
        Catch ex As Exception

        End Try
        about.Show()
    End Sub

    Private Sub EstimateMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EstimateMenu.Click
        Dim Est As New Estimate

        FrAcNum = ""
        Est.Show()
    End Sub

    Private Sub TaxInvoiceMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaxInvoiceMenu.Click
        Dim Est As New InvoiceTax

        FrAcNum = ""
        Est.Show()
    End Sub

    Private Sub DistributorsDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditDistributorsMenu.Click
        Try
            Distributor.Close()
        Catch ex As Exception

        End Try
        Distributor.Show()
    End Sub

    Private Sub PurchasesEntryMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchasesEntryMenu.Click
        Dim Pur As New PurchaseEntry

        FrAcNum = ""
        Pur.Show()
    End Sub

    Private Sub PurchaseItemsDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditItemsMenu.Click
        Try
            Items.Close()
        Catch ex As Exception

        End Try
        Items.Show()
    End Sub

    Private Sub PaymentsEntryMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentsEntryMenu.Click
        ' FrPayName is cleared before Payments is closed and shown again, so the reopened form
        ' does not start with a name left by an earlier caller.
        FrPayName = ""

        Try
            Payments.Close()
        Catch ex As Exception

        End Try
        Payments.Show()
    End Sub

    Private Sub DBRecoverMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DBRecoverMenu.Click
        ' Clearing all connection pools releases idle pooled connections that would otherwise keep
        ' the databases in use while RESTORE tries to replace them.
        SqlClient.SqlConnection.ClearAllPools()
        With FolderRecover
            .Description = "Browse the Source location and press OK to Recover the database."

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The folder must end in \Data in any case, such as E:\BACKUP PELDEVO PROFIT\<date
                ' folder>\Data, and must not be on drive C.
                ' The folder dialog gives this machine's separator ("/" here), which the check reads as "\".
                If UCase(Microsoft.VisualBasic.Right(.SelectedPath.Replace("/", "\"), 5)) <> "\DATA" Then
                    MsgBox("Select the valid database folder.", MsgBoxStyle.Exclamation, "Invalid Database Folder")
                    Exit Sub
                ElseIf UCase(Microsoft.VisualBasic.Left(.SelectedPath, 1)) = "C" Then
                    MsgBox("Database cannot be recovered from system drive or its root folders.", MsgBoxStyle.Exclamation, "Recover")
                Else
                    Recover(.SelectedPath)
                    ' End stops the application at once, without the usual form closing events, so
                    ' the user must start it again on the restored data.
                    MsgBox("Database recovered successfully. Reopen PELDEVO PROFIT.", MsgBoxStyle.Information, "Recovered")
                    End
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each company name is trimmed and has its spaces replaced by underscores to get the database
    ''' name. For example, " North Shop " becomes North_Shop.
    ''' </summary>
    Private Sub DeleteOlder()
        Dim Conn As New SqlClient.SqlConnection
        Dim Comm As SqlClient.SqlCommand
        Dim DReader As SqlClient.SqlDataReader

        Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        Conn.Open()
        Comm = Conn.CreateCommand
        Comm.CommandText = "SELECT CompName FROM COMPANY"
        DReader = Comm.ExecuteReader
        Comm.Dispose()

        ' The open reader keeps Conn busy, so each DROP runs on a separate connection that uses
        ' Windows authentication.
        While DReader.Read
            Dim SQLConn As New SqlClient.SqlConnection

            SQLConn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
            SQLConn.Open()
            Dim SQLComm As SqlClient.SqlCommand = SQLConn.CreateCommand
            ' Inside the brackets, a "]" in the name is doubled so that it cannot end the
            ' identifier. The @Name parameter holds the undoubled name for the sys.databases
            ' lookup, so a database that is missing is skipped instead of raising an error.
            SQLComm.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASES WHERE [Name]=@Name) DROP DATABASE [" & DReader("CompName").ToString.Trim.Replace(" ", "_").Replace("]", "]]") & "]"
            SQLComm.Parameters.AddWithValue("@Name", DReader("CompName").ToString.Trim.Replace(" ", "_"))
            SQLComm.ExecuteNonQuery()
            SQLComm.Dispose()
            SQLConn.Close()
        End While

        DReader.Close()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Steps run in order: restore the main storage database, restore each company listed in
    ''' List.xml under SelPath, then link users in the main database. A failure at any step stops
    ''' the rest, and earlier restores stay in place.
    ''' </summary>
    Private Sub Recover(ByVal SelPath As String)
        SqlClient.SqlConnection.ClearAllPools()

        Dim Conn As New SqlClient.SqlConnection

        Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
        Conn.Open()

        Dim Comm As SqlClient.SqlCommand = Conn.CreateCommand

        ' No MOVE clause is given, so SQL Server puts the main database files at the paths
        ' recorded inside ProfitStorage.bak.
        Comm.CommandText = "RESTORE DATABASE PROFITSTORAGE FROM DISK='" & SelPath.Replace("'", "''") & "\ProfitStorage.bak' WITH REPLACE"
        Comm.ExecuteNonQuery()
        Comm.Dispose()

        Dim CompDoc As New Xml.XmlDocument
        Dim CompList As Xml.XmlNodeList = Nothing
        Dim Comp As Xml.XmlNode = Nothing
        Dim CompElement As Xml.XmlElement = Nothing

        ' List.xml is read only after the main restore has run. If the file is missing or
        ' unreadable, an exception is raised with the main database already replaced.
        CompDoc.Load(SelPath & "\List.xml")
        ' Every Comp element anywhere in the document counts, and its InnerText is the company
        ' name.
        CompList = CompDoc.GetElementsByTagName("Comp")

        If CompList.Count > 0 Then
            For Each Comp In CompList
                ' Uses the same trim-and-underscore name as DeleteOlder, so the folder, the .bak
                ' file and the database all share one name.
                IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Data\Company\" & Comp.InnerText.Trim.Replace(" ", "_"))

                ' Each database is restored from SelPath\Company\<name>.bak. Its logical files
                ' Storage and Storage_log are moved into the application's Data\Company\<name>
                ' folder as <name>.mdf and <name>_log.ldf, so the backup must use those logical
                ' names. A "]" is doubled inside the brackets and a "'" inside the string
                ' literals. For example, a company named Bay's Store gives the literal
                ' 'Bay''s_Store.bak'.
                Comm.CommandText = "RESTORE DATABASE [" & Comp.InnerText.Trim.Replace(" ", "_").Replace("]", "]]") & "] FROM DISK='" & SelPath.Replace("'", "''") & "\Company\" & Comp.InnerText.Trim.Replace(" ", "_").Replace("'", "''") & ".bak' WITH REPLACE, MOVE 'Storage' TO '" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Company\" & Comp.InnerText.Trim.Replace(" ", "_").Replace("'", "''") & "\" & Comp.InnerText.Trim.Replace(" ", "_").Replace("'", "''") & ".mdf', MOVE 'Storage_log' TO '" & My.Application.Info.DirectoryPath.Replace("'", "''") & "\Data\Company\" & Comp.InnerText.Trim.Replace(" ", "_").Replace("'", "''") & "\" & Comp.InnerText.Trim.Replace(" ", "_").Replace("'", "''") & "_log.ldf'"
                Comm.ExecuteNonQuery()
                Comm.Dispose()

                Dim Conn1 As New SqlClient.SqlConnection

                ' Connects with Windows authentication to the company database just restored,
                ' because the SQL login is not yet linked to a user there.
                Conn1.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=" & Comp.InnerText.Trim.Replace(" ", "_") & ";Integrated Security=SSPI"
                Conn1.Open()

                Dim Comm1 As SqlClient.SqlCommand = Conn1.CreateCommand

                ' A restored database keeps the PeldevoProfitUser from the server it was backed up
                ' on, and that user is not linked to the local login. It is dropped and created
                ' again FOR LOGIN UserPeldevoProfit so the program's SQL-authentication connections
                ' can open the database.
                Comm1.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') DROP USER PeldevoProfitUser"
                Comm1.ExecuteScalar()
                Comm1.Dispose()

                ' The login exists at server level, so after the first company this check finds it
                ' and creates nothing.
                Comm1.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='YOUR_DB_PASSWORD'"
                Comm1.ExecuteNonQuery()
                Comm1.Dispose()

                Comm1.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit"
                Comm1.ExecuteNonQuery()
                Comm1.Dispose()

                ' db_owner gives the relinked user full rights in this database.
                Comm1.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'"
                Comm1.CommandType = CommandType.Text
                Comm1.ExecuteNonQuery()
                Comm1.Dispose()

                ' Enabling the login covers the case where it already existed but was disabled.
                Comm1.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE"
                Comm1.CommandType = CommandType.Text
                Comm1.ExecuteNonQuery()
                Comm1.Dispose()

                Conn1.Close()
            Next
        End If

        ' ConnectionString can be changed only while the connection is closed, so Conn is closed
        ' before it is pointed at PROFITSTORAGE.
        Conn.Close()

        Conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;Integrated Security=SSPI"
        Conn.Open()

        Comm = Conn.CreateCommand

        ' The main storage database gets the same drop, create and role steps as each company
        ' database. DeleteOlder and Permissions reach PROFITSTORAGE through this SQL login.
        Comm.CommandText = "IF EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') DROP USER PeldevoProfitUser"
        Comm.ExecuteScalar()
        Comm.Dispose()

        Comm.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.SERVER_PRINCIPALS WHERE+ [Name]='UserPeldevoProfit') CREATE LOGIN UserPeldevoProfit WITH PASSWORD='YOUR_DB_PASSWORD'"
        Comm.ExecuteNonQuery()
        Comm.Dispose()

        Comm.CommandText = "IF NOT EXISTS(SELECT [Name] FROM SYS.DATABASE_PRINCIPALS WHERE [Name]='PeldevoProfitUser') CREATE USER PeldevoProfitUser FOR LOGIN UserPeldevoProfit"
        Comm.ExecuteNonQuery()
        Comm.Dispose()

        Comm.CommandText = "EXEC sp_addrolemember 'db_owner', 'PeldevoProfitUser'"
        Comm.CommandType = CommandType.Text
        Comm.ExecuteNonQuery()
        Comm.Dispose()

        Comm.CommandText = "ALTER LOGIN UserPeldevoProfit ENABLE"
        Comm.CommandType = CommandType.Text
        Comm.ExecuteNonQuery()
        Comm.Dispose()

        Conn.Close()
    End Sub
End Class
