Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.menustrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreBinMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CompanyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateCompanyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportCompanyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCompanyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveProfitMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.DBBackupMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DBRecoverMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditClientMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditDistributorsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditReferenceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditItemsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditFeeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditBarcodeGenerationMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.UnitConversionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditTemplatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditImportStockMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaxInvoiceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstimateMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.receiptsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpenseEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchasesEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentsEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.LossOfStockEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockAdjustmentMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.BankMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.OrderEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrderMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOrderMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockTransferEntryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferInMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferOutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceIntakeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.productionMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSRegMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MySMSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyContactsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulkSMSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MembershipRegMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CardDetailMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointsReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointsMovementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.WishMembersMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordUsernameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatBillMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsersMasterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesReceiptsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReturnCompleteView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchasePaymentMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebitNoteReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstimateReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrderOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrderCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SOStockMovementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOrderOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseOrderCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.POStockMovementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferInOverAllViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferInCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferOutOverAllViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferOutCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductionReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpDailyReportsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpenseOverAllViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpenseCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReceiptReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreditorsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebtorsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.BankStatementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServiceIntakeReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashBookMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.VATReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesVATReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseVATReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PRVATMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SRVATReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.VATRegisterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesGSTReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesGSTOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesGSTCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesGSTColumnViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseGSTMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseGSTOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseGSTCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseGSTColumnViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PReturnGSTReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteGSTOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteGSTCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteGSTColumnViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SReturnGSTReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteGSTOverallViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteGSTCompleteViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteGSTColumnViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.GSTRegisterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GSTR1Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.StockReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LossOfStockAccMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockInHandMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockMovementMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockAdjustmentReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockQtyInOutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockOpeningMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockClosingMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitStatusMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionChartMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PartialProfitMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DayBookMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitAndLossAccountMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortcutKeysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActSMSPackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.BarcodeSMSPackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActMembershipPackage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderRecover = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBackup = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderCompany = New System.Windows.Forms.FolderBrowserDialog()
        Me.menustrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'menustrip
        '
        Me.menustrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditMenu, Me.TransactionMenu, Me.SMSRegMenu, Me.MembershipRegMenu, Me.SettingToolStripMenuItem, Me.ReportsMenu, Me.ToolStripMenuItem5, Me.HelpToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem1, Me.UpdatesMenu})
        Me.menustrip.Location = New System.Drawing.Point(0, 0)
        Me.menustrip.Name = "menustrip"
        Me.menustrip.Size = New System.Drawing.Size(1006, 27)
        Me.menustrip.TabIndex = 13
        Me.menustrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreBinMenu, Me.ToolStripSeparator6, Me.CompanyMenu, Me.ToolStripSeparator21, Me.RemoveProfitMenu, Me.ToolStripSeparator15, Me.DBBackupMenu, Me.DBRecoverMenu, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 23)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RestoreBinMenu
        '
        Me.RestoreBinMenu.Enabled = False
        Me.RestoreBinMenu.Name = "RestoreBinMenu"
        Me.RestoreBinMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RestoreBinMenu.Size = New System.Drawing.Size(246, 24)
        Me.RestoreBinMenu.Text = "Restore Bin"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(243, 6)
        '
        'CompanyMenu
        '
        Me.CompanyMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateCompanyMenu, Me.ToolStripSeparator22, Me.ExportCompanyMenu, Me.ImportCompanyMenu})
        Me.CompanyMenu.Name = "CompanyMenu"
        Me.CompanyMenu.Size = New System.Drawing.Size(246, 24)
        Me.CompanyMenu.Text = "Company"
        '
        'CreateCompanyMenu
        '
        Me.CreateCompanyMenu.Enabled = False
        Me.CreateCompanyMenu.Name = "CreateCompanyMenu"
        Me.CreateCompanyMenu.Size = New System.Drawing.Size(185, 24)
        Me.CreateCompanyMenu.Text = "Create Company"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(182, 6)
        '
        'ExportCompanyMenu
        '
        Me.ExportCompanyMenu.Enabled = False
        Me.ExportCompanyMenu.Name = "ExportCompanyMenu"
        Me.ExportCompanyMenu.Size = New System.Drawing.Size(185, 24)
        Me.ExportCompanyMenu.Text = "Export Company"
        '
        'ImportCompanyMenu
        '
        Me.ImportCompanyMenu.Enabled = False
        Me.ImportCompanyMenu.Name = "ImportCompanyMenu"
        Me.ImportCompanyMenu.Size = New System.Drawing.Size(185, 24)
        Me.ImportCompanyMenu.Text = "Import Company"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(243, 6)
        Me.ToolStripSeparator21.Visible = False
        '
        'RemoveProfitMenu
        '
        Me.RemoveProfitMenu.Enabled = False
        Me.RemoveProfitMenu.Name = "RemoveProfitMenu"
        Me.RemoveProfitMenu.Size = New System.Drawing.Size(246, 24)
        Me.RemoveProfitMenu.Text = "Remove Profit License"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(243, 6)
        '
        'DBBackupMenu
        '
        Me.DBBackupMenu.Enabled = False
        Me.DBBackupMenu.Name = "DBBackupMenu"
        Me.DBBackupMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.DBBackupMenu.Size = New System.Drawing.Size(246, 24)
        Me.DBBackupMenu.Text = "Backup Database"
        '
        'DBRecoverMenu
        '
        Me.DBRecoverMenu.Enabled = False
        Me.DBRecoverMenu.Name = "DBRecoverMenu"
        Me.DBRecoverMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.DBRecoverMenu.Size = New System.Drawing.Size(246, 24)
        Me.DBRecoverMenu.Text = "Recover Database"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(243, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(246, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditClientMenu, Me.EditDistributorsMenu, Me.EditReferenceMenu, Me.ToolStripSeparator5, Me.EditItemsMenu, Me.EditFeeMenu, Me.ToolStripSeparator10, Me.EditBarcodeGenerationMenu, Me.ToolStripSeparator16, Me.UnitConversionMenu, Me.ToolStripSeparator23, Me.EditTemplatesMenu, Me.ToolStripSeparator26, Me.EditImportStockMenu})
        Me.EditMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(46, 23)
        Me.EditMenu.Text = "Edit"
        '
        'EditClientMenu
        '
        Me.EditClientMenu.Enabled = False
        Me.EditClientMenu.Name = "EditClientMenu"
        Me.EditClientMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.EditClientMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditClientMenu.Text = "Customers Detail"
        '
        'EditDistributorsMenu
        '
        Me.EditDistributorsMenu.Enabled = False
        Me.EditDistributorsMenu.Name = "EditDistributorsMenu"
        Me.EditDistributorsMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.EditDistributorsMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditDistributorsMenu.Text = "Distributors Detail"
        '
        'EditReferenceMenu
        '
        Me.EditReferenceMenu.Enabled = False
        Me.EditReferenceMenu.Name = "EditReferenceMenu"
        Me.EditReferenceMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.EditReferenceMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditReferenceMenu.Text = "References Detail"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(269, 6)
        '
        'EditItemsMenu
        '
        Me.EditItemsMenu.Enabled = False
        Me.EditItemsMenu.Name = "EditItemsMenu"
        Me.EditItemsMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.EditItemsMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditItemsMenu.Text = "Items Detail"
        '
        'EditFeeMenu
        '
        Me.EditFeeMenu.Enabled = False
        Me.EditFeeMenu.Name = "EditFeeMenu"
        Me.EditFeeMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.EditFeeMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditFeeMenu.Text = "Service Fees Detail"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(269, 6)
        '
        'EditBarcodeGenerationMenu
        '
        Me.EditBarcodeGenerationMenu.Enabled = False
        Me.EditBarcodeGenerationMenu.Name = "EditBarcodeGenerationMenu"
        Me.EditBarcodeGenerationMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.EditBarcodeGenerationMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditBarcodeGenerationMenu.Text = "Barcode Generation"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(269, 6)
        Me.ToolStripSeparator16.Visible = False
        '
        'UnitConversionMenu
        '
        Me.UnitConversionMenu.Enabled = False
        Me.UnitConversionMenu.Name = "UnitConversionMenu"
        Me.UnitConversionMenu.Size = New System.Drawing.Size(272, 24)
        Me.UnitConversionMenu.Text = "Unit Conversion"
        Me.UnitConversionMenu.Visible = False
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(269, 6)
        Me.ToolStripSeparator23.Visible = False
        '
        'EditTemplatesMenu
        '
        Me.EditTemplatesMenu.Enabled = False
        Me.EditTemplatesMenu.Name = "EditTemplatesMenu"
        Me.EditTemplatesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.EditTemplatesMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditTemplatesMenu.Text = "Templates"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(269, 6)
        '
        'EditImportStockMenu
        '
        Me.EditImportStockMenu.Enabled = False
        Me.EditImportStockMenu.Name = "EditImportStockMenu"
        Me.EditImportStockMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.EditImportStockMenu.Size = New System.Drawing.Size(272, 24)
        Me.EditImportStockMenu.Text = "Import from MS-Excel"
        '
        'TransactionMenu
        '
        Me.TransactionMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TaxInvoiceMenu, Me.EstimateMenu, Me.receiptsMenu, Me.ToolStripSeparator7, Me.ExpenseEntryMenu, Me.ToolStripSeparator2, Me.PurchasesEntryMenu, Me.PaymentsEntryMenu, Me.ToolStripSeparator9, Me.ReturnsToolStripMenuItem, Me.ToolStripSeparator19, Me.LossOfStockEntryMenu, Me.StockAdjustmentMenu, Me.ToolStripSeparator17, Me.BankMenu, Me.CashMenu, Me.ToolStripSeparator24, Me.OrderEntryToolStripMenuItem, Me.StockTransferEntryToolStripMenuItem, Me.ServiceIntakeMenu, Me.productionMenu})
        Me.TransactionMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransactionMenu.Name = "TransactionMenu"
        Me.TransactionMenu.Size = New System.Drawing.Size(96, 23)
        Me.TransactionMenu.Text = "Transaction"
        '
        'TaxInvoiceMenu
        '
        Me.TaxInvoiceMenu.Enabled = False
        Me.TaxInvoiceMenu.Name = "TaxInvoiceMenu"
        Me.TaxInvoiceMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.TaxInvoiceMenu.Size = New System.Drawing.Size(239, 24)
        Me.TaxInvoiceMenu.Text = "Invoice"
        '
        'EstimateMenu
        '
        Me.EstimateMenu.Enabled = False
        Me.EstimateMenu.Name = "EstimateMenu"
        Me.EstimateMenu.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.EstimateMenu.Size = New System.Drawing.Size(239, 24)
        Me.EstimateMenu.Text = "Estimate | Quotation"
        '
        'receiptsMenu
        '
        Me.receiptsMenu.Enabled = False
        Me.receiptsMenu.Name = "receiptsMenu"
        Me.receiptsMenu.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.receiptsMenu.Size = New System.Drawing.Size(239, 24)
        Me.receiptsMenu.Text = "Receipts Entry"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(236, 6)
        '
        'ExpenseEntryMenu
        '
        Me.ExpenseEntryMenu.Enabled = False
        Me.ExpenseEntryMenu.Name = "ExpenseEntryMenu"
        Me.ExpenseEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ExpenseEntryMenu.Size = New System.Drawing.Size(239, 24)
        Me.ExpenseEntryMenu.Text = "Expense Entry"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(236, 6)
        '
        'PurchasesEntryMenu
        '
        Me.PurchasesEntryMenu.Enabled = False
        Me.PurchasesEntryMenu.Name = "PurchasesEntryMenu"
        Me.PurchasesEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.PurchasesEntryMenu.Size = New System.Drawing.Size(239, 24)
        Me.PurchasesEntryMenu.Text = "Purchase Entry"
        '
        'PaymentsEntryMenu
        '
        Me.PaymentsEntryMenu.Enabled = False
        Me.PaymentsEntryMenu.Name = "PaymentsEntryMenu"
        Me.PaymentsEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.PaymentsEntryMenu.Size = New System.Drawing.Size(239, 24)
        Me.PaymentsEntryMenu.Text = "Payments Entry"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(236, 6)
        '
        'ReturnsToolStripMenuItem
        '
        Me.ReturnsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DebitNoteMenu, Me.CreditNoteMenu})
        Me.ReturnsToolStripMenuItem.Name = "ReturnsToolStripMenuItem"
        Me.ReturnsToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.ReturnsToolStripMenuItem.Text = "Returns"
        '
        'DebitNoteMenu
        '
        Me.DebitNoteMenu.Enabled = False
        Me.DebitNoteMenu.Name = "DebitNoteMenu"
        Me.DebitNoteMenu.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.DebitNoteMenu.Size = New System.Drawing.Size(176, 24)
        Me.DebitNoteMenu.Text = "Debit Note"
        '
        'CreditNoteMenu
        '
        Me.CreditNoteMenu.Enabled = False
        Me.CreditNoteMenu.Name = "CreditNoteMenu"
        Me.CreditNoteMenu.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.CreditNoteMenu.Size = New System.Drawing.Size(176, 24)
        Me.CreditNoteMenu.Text = "Credit Note"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(236, 6)
        '
        'LossOfStockEntryMenu
        '
        Me.LossOfStockEntryMenu.Enabled = False
        Me.LossOfStockEntryMenu.Name = "LossOfStockEntryMenu"
        Me.LossOfStockEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.LossOfStockEntryMenu.Size = New System.Drawing.Size(239, 24)
        Me.LossOfStockEntryMenu.Text = "Loss of Stock Entry"
        '
        'StockAdjustmentMenu
        '
        Me.StockAdjustmentMenu.Enabled = False
        Me.StockAdjustmentMenu.Name = "StockAdjustmentMenu"
        Me.StockAdjustmentMenu.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.StockAdjustmentMenu.Size = New System.Drawing.Size(239, 24)
        Me.StockAdjustmentMenu.Text = "Stock Adjustment"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(236, 6)
        '
        'BankMenu
        '
        Me.BankMenu.Enabled = False
        Me.BankMenu.Name = "BankMenu"
        Me.BankMenu.Size = New System.Drawing.Size(239, 24)
        Me.BankMenu.Text = "Bank Entry"
        '
        'CashMenu
        '
        Me.CashMenu.Enabled = False
        Me.CashMenu.Name = "CashMenu"
        Me.CashMenu.Size = New System.Drawing.Size(239, 24)
        Me.CashMenu.Text = "Cash Entry"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(236, 6)
        '
        'OrderEntryToolStripMenuItem
        '
        Me.OrderEntryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesOrderMenu, Me.PurchaseOrderMenu})
        Me.OrderEntryToolStripMenuItem.Name = "OrderEntryToolStripMenuItem"
        Me.OrderEntryToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.OrderEntryToolStripMenuItem.Text = "Order Entry"
        '
        'SalesOrderMenu
        '
        Me.SalesOrderMenu.Enabled = False
        Me.SalesOrderMenu.Name = "SalesOrderMenu"
        Me.SalesOrderMenu.Size = New System.Drawing.Size(230, 24)
        Me.SalesOrderMenu.Text = "Sales Order | Job Order"
        '
        'PurchaseOrderMenu
        '
        Me.PurchaseOrderMenu.Enabled = False
        Me.PurchaseOrderMenu.Name = "PurchaseOrderMenu"
        Me.PurchaseOrderMenu.Size = New System.Drawing.Size(230, 24)
        Me.PurchaseOrderMenu.Text = "Purchase Order"
        '
        'StockTransferEntryToolStripMenuItem
        '
        Me.StockTransferEntryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransferInMenu, Me.TransferOutMenu})
        Me.StockTransferEntryToolStripMenuItem.Name = "StockTransferEntryToolStripMenuItem"
        Me.StockTransferEntryToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.StockTransferEntryToolStripMenuItem.Text = "Stock Transfer Entry"
        '
        'TransferInMenu
        '
        Me.TransferInMenu.Enabled = False
        Me.TransferInMenu.Name = "TransferInMenu"
        Me.TransferInMenu.Size = New System.Drawing.Size(159, 24)
        Me.TransferInMenu.Text = "Transfer In"
        '
        'TransferOutMenu
        '
        Me.TransferOutMenu.Enabled = False
        Me.TransferOutMenu.Name = "TransferOutMenu"
        Me.TransferOutMenu.Size = New System.Drawing.Size(159, 24)
        Me.TransferOutMenu.Text = "Transfer Out"
        '
        'ServiceIntakeMenu
        '
        Me.ServiceIntakeMenu.Enabled = False
        Me.ServiceIntakeMenu.Name = "ServiceIntakeMenu"
        Me.ServiceIntakeMenu.Size = New System.Drawing.Size(239, 24)
        Me.ServiceIntakeMenu.Text = "Service Intake"
        '
        'productionMenu
        '
        Me.productionMenu.Name = "productionMenu"
        Me.productionMenu.Size = New System.Drawing.Size(239, 24)
        Me.productionMenu.Text = "Production"
        '
        'SMSRegMenu
        '
        Me.SMSRegMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MySMSMenu, Me.MyContactsMenu, Me.BulkSMSMenu})
        Me.SMSRegMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SMSRegMenu.Name = "SMSRegMenu"
        Me.SMSRegMenu.Size = New System.Drawing.Size(48, 23)
        Me.SMSRegMenu.Text = "SMS"
        '
        'MySMSMenu
        '
        Me.MySMSMenu.Enabled = False
        Me.MySMSMenu.Name = "MySMSMenu"
        Me.MySMSMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.MySMSMenu.Size = New System.Drawing.Size(218, 24)
        Me.MySMSMenu.Text = "My SMS"
        '
        'MyContactsMenu
        '
        Me.MyContactsMenu.Enabled = False
        Me.MyContactsMenu.Name = "MyContactsMenu"
        Me.MyContactsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.MyContactsMenu.Size = New System.Drawing.Size(218, 24)
        Me.MyContactsMenu.Text = "Contacts"
        '
        'BulkSMSMenu
        '
        Me.BulkSMSMenu.Enabled = False
        Me.BulkSMSMenu.Name = "BulkSMSMenu"
        Me.BulkSMSMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.BulkSMSMenu.Size = New System.Drawing.Size(218, 24)
        Me.BulkSMSMenu.Text = "Bulk SMS"
        '
        'MembershipRegMenu
        '
        Me.MembershipRegMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CardDetailMenu, Me.PointsReportMenu, Me.PointsMovementMenu, Me.WishMembersMenu})
        Me.MembershipRegMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MembershipRegMenu.Name = "MembershipRegMenu"
        Me.MembershipRegMenu.Size = New System.Drawing.Size(102, 23)
        Me.MembershipRegMenu.Text = "Membership"
        '
        'CardDetailMenu
        '
        Me.CardDetailMenu.Enabled = False
        Me.CardDetailMenu.Name = "CardDetailMenu"
        Me.CardDetailMenu.Size = New System.Drawing.Size(238, 24)
        Me.CardDetailMenu.Text = "Card Detail"
        '
        'PointsReportMenu
        '
        Me.PointsReportMenu.Enabled = False
        Me.PointsReportMenu.Name = "PointsReportMenu"
        Me.PointsReportMenu.Size = New System.Drawing.Size(238, 24)
        Me.PointsReportMenu.Text = "Points Report"
        Me.PointsReportMenu.Visible = False
        '
        'PointsMovementMenu
        '
        Me.PointsMovementMenu.Enabled = False
        Me.PointsMovementMenu.Name = "PointsMovementMenu"
        Me.PointsMovementMenu.Size = New System.Drawing.Size(238, 24)
        Me.PointsMovementMenu.Text = "Points Movement Report"
        Me.PointsMovementMenu.Visible = False
        '
        'WishMembersMenu
        '
        Me.WishMembersMenu.Enabled = False
        Me.WishMembersMenu.Name = "WishMembersMenu"
        Me.WishMembersMenu.Size = New System.Drawing.Size(238, 24)
        Me.WishMembersMenu.Text = "Wish Members"
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangePasswordUsernameToolStripMenuItem, Me.ToolStripSeparator3, Me.FormatBillMenu, Me.UsersMasterMenu})
        Me.SettingToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(55, 23)
        Me.SettingToolStripMenuItem.Text = "Tools"
        '
        'ChangePasswordUsernameToolStripMenuItem
        '
        Me.ChangePasswordUsernameToolStripMenuItem.Name = "ChangePasswordUsernameToolStripMenuItem"
        Me.ChangePasswordUsernameToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ChangePasswordUsernameToolStripMenuItem.Size = New System.Drawing.Size(247, 24)
        Me.ChangePasswordUsernameToolStripMenuItem.Text = "Change password"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'FormatBillMenu
        '
        Me.FormatBillMenu.Enabled = False
        Me.FormatBillMenu.Name = "FormatBillMenu"
        Me.FormatBillMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.FormatBillMenu.Size = New System.Drawing.Size(247, 24)
        Me.FormatBillMenu.Text = "Settings"
        '
        'UsersMasterMenu
        '
        Me.UsersMasterMenu.Enabled = False
        Me.UsersMasterMenu.Name = "UsersMasterMenu"
        Me.UsersMasterMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UsersMasterMenu.Size = New System.Drawing.Size(247, 24)
        Me.UsersMasterMenu.Text = "Users Master"
        '
        'ReportsMenu
        '
        Me.ReportsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.ToolStripMenuItem3, Me.ToolStripSeparator11, Me.DebitNoteReportMenu, Me.CreditNoteReportMenu, Me.EstimateReportMenu, Me.ToolStripSeparator13, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripSeparator25, Me.ToolStripMenuItem10, Me.ToolStripMenuItem13, Me.ToolStripSeparator28, Me.ProductionReportMenu, Me.ExpDailyReportsMenu, Me.ToolStripSeparator18, Me.ReceiptReportMenu, Me.PaymentReportMenu, Me.ToolStripSeparator29, Me.CreditorsMenu, Me.DebtorsMenu, Me.ToolStripSeparator30, Me.BankStatementMenu, Me.ServiceIntakeReportMenu, Me.CashBookMenu, Me.VATReport, Me.ToolStripMenuItem9, Me.ToolStripSeparator14, Me.StockReportMenu, Me.ToolStripSeparator4, Me.ToolStripMenuItem4, Me.ToolStripSeparator12})
        Me.ReportsMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReportsMenu.Name = "ReportsMenu"
        Me.ReportsMenu.Size = New System.Drawing.Size(71, 23)
        Me.ReportsMenu.Text = "Reports"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesOverallViewMenu, Me.SalesCompleteViewMenu, Me.SalesReceiptsMenu, Me.ReturnCompleteView})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem2.Text = "Sales Report"
        '
        'SalesOverallViewMenu
        '
        Me.SalesOverallViewMenu.Enabled = False
        Me.SalesOverallViewMenu.Name = "SalesOverallViewMenu"
        Me.SalesOverallViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SalesOverallViewMenu.Size = New System.Drawing.Size(312, 24)
        Me.SalesOverallViewMenu.Text = "Overall View"
        '
        'SalesCompleteViewMenu
        '
        Me.SalesCompleteViewMenu.Enabled = False
        Me.SalesCompleteViewMenu.Name = "SalesCompleteViewMenu"
        Me.SalesCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.SalesCompleteViewMenu.Size = New System.Drawing.Size(312, 24)
        Me.SalesCompleteViewMenu.Text = "Complete View"
        '
        'SalesReceiptsMenu
        '
        Me.SalesReceiptsMenu.Enabled = False
        Me.SalesReceiptsMenu.Name = "SalesReceiptsMenu"
        Me.SalesReceiptsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.SalesReceiptsMenu.Size = New System.Drawing.Size(312, 24)
        Me.SalesReceiptsMenu.Text = "Sales-Receipts Report"
        '
        'ReturnCompleteView
        '
        Me.ReturnCompleteView.Enabled = False
        Me.ReturnCompleteView.Name = "ReturnCompleteView"
        Me.ReturnCompleteView.Size = New System.Drawing.Size(312, 24)
        Me.ReturnCompleteView.Text = "Return Complete View"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(274, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseOverallViewMenu, Me.PurchaseCompleteViewMenu, Me.PurchasePaymentMenu})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem3.Text = "PurchasesReport"
        '
        'PurchaseOverallViewMenu
        '
        Me.PurchaseOverallViewMenu.Enabled = False
        Me.PurchaseOverallViewMenu.Name = "PurchaseOverallViewMenu"
        Me.PurchaseOverallViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.PurchaseOverallViewMenu.Size = New System.Drawing.Size(351, 24)
        Me.PurchaseOverallViewMenu.Text = "Overall View"
        '
        'PurchaseCompleteViewMenu
        '
        Me.PurchaseCompleteViewMenu.Enabled = False
        Me.PurchaseCompleteViewMenu.Name = "PurchaseCompleteViewMenu"
        Me.PurchaseCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.PurchaseCompleteViewMenu.Size = New System.Drawing.Size(351, 24)
        Me.PurchaseCompleteViewMenu.Text = "Complete View"
        '
        'PurchasePaymentMenu
        '
        Me.PurchasePaymentMenu.Enabled = False
        Me.PurchasePaymentMenu.Name = "PurchasePaymentMenu"
        Me.PurchasePaymentMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.PurchasePaymentMenu.Size = New System.Drawing.Size(351, 24)
        Me.PurchasePaymentMenu.Text = "Purchases-Payments Report"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(274, 6)
        '
        'DebitNoteReportMenu
        '
        Me.DebitNoteReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DebitNoteOverallViewMenu, Me.DebitNoteCompleteViewMenu})
        Me.DebitNoteReportMenu.Name = "DebitNoteReportMenu"
        Me.DebitNoteReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.DebitNoteReportMenu.Text = "Debit Note Report"
        '
        'DebitNoteOverallViewMenu
        '
        Me.DebitNoteOverallViewMenu.Enabled = False
        Me.DebitNoteOverallViewMenu.Name = "DebitNoteOverallViewMenu"
        Me.DebitNoteOverallViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.DebitNoteOverallViewMenu.Size = New System.Drawing.Size(268, 24)
        Me.DebitNoteOverallViewMenu.Text = "Overall View"
        '
        'DebitNoteCompleteViewMenu
        '
        Me.DebitNoteCompleteViewMenu.Enabled = False
        Me.DebitNoteCompleteViewMenu.Name = "DebitNoteCompleteViewMenu"
        Me.DebitNoteCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.DebitNoteCompleteViewMenu.Size = New System.Drawing.Size(268, 24)
        Me.DebitNoteCompleteViewMenu.Text = "Complete View"
        '
        'CreditNoteReportMenu
        '
        Me.CreditNoteReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreditNoteOverallViewMenu, Me.CreditNoteCompleteViewMenu})
        Me.CreditNoteReportMenu.Name = "CreditNoteReportMenu"
        Me.CreditNoteReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.CreditNoteReportMenu.Text = "Credit Note Report"
        '
        'CreditNoteOverallViewMenu
        '
        Me.CreditNoteOverallViewMenu.Enabled = False
        Me.CreditNoteOverallViewMenu.Name = "CreditNoteOverallViewMenu"
        Me.CreditNoteOverallViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.CreditNoteOverallViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.CreditNoteOverallViewMenu.Text = "Overall View"
        '
        'CreditNoteCompleteViewMenu
        '
        Me.CreditNoteCompleteViewMenu.Enabled = False
        Me.CreditNoteCompleteViewMenu.Name = "CreditNoteCompleteViewMenu"
        Me.CreditNoteCompleteViewMenu.ShortcutKeyDisplayString = ""
        Me.CreditNoteCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.CreditNoteCompleteViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.CreditNoteCompleteViewMenu.Text = "Complete View"
        '
        'EstimateReportMenu
        '
        Me.EstimateReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EstOverallViewMenu, Me.EstCompleteViewMenu})
        Me.EstimateReportMenu.Name = "EstimateReportMenu"
        Me.EstimateReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.EstimateReportMenu.Text = "Estimate | Quotation Report"
        '
        'EstOverallViewMenu
        '
        Me.EstOverallViewMenu.Enabled = False
        Me.EstOverallViewMenu.Name = "EstOverallViewMenu"
        Me.EstOverallViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.EstOverallViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.EstOverallViewMenu.Text = "Overall View"
        '
        'EstCompleteViewMenu
        '
        Me.EstCompleteViewMenu.Enabled = False
        Me.EstCompleteViewMenu.Name = "EstCompleteViewMenu"
        Me.EstCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.EstCompleteViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.EstCompleteViewMenu.Text = "Complete View"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(274, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesOrderOverallViewMenu, Me.SalesOrderCompleteViewMenu, Me.SOStockMovementMenu})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem7.Text = "Sales Order | Job Order Report"
        '
        'SalesOrderOverallViewMenu
        '
        Me.SalesOrderOverallViewMenu.Enabled = False
        Me.SalesOrderOverallViewMenu.Name = "SalesOrderOverallViewMenu"
        Me.SalesOrderOverallViewMenu.Size = New System.Drawing.Size(185, 24)
        Me.SalesOrderOverallViewMenu.Text = "Overall View"
        '
        'SalesOrderCompleteViewMenu
        '
        Me.SalesOrderCompleteViewMenu.Enabled = False
        Me.SalesOrderCompleteViewMenu.Name = "SalesOrderCompleteViewMenu"
        Me.SalesOrderCompleteViewMenu.Size = New System.Drawing.Size(185, 24)
        Me.SalesOrderCompleteViewMenu.Text = "Complete View"
        '
        'SOStockMovementMenu
        '
        Me.SOStockMovementMenu.Enabled = False
        Me.SOStockMovementMenu.Name = "SOStockMovementMenu"
        Me.SOStockMovementMenu.Size = New System.Drawing.Size(185, 24)
        Me.SOStockMovementMenu.Text = "Stock Movement"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseOrderOverallViewMenu, Me.PurchaseOrderCompleteViewMenu, Me.POStockMovementMenu})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem8.Text = "Purchase Order Report"
        '
        'PurchaseOrderOverallViewMenu
        '
        Me.PurchaseOrderOverallViewMenu.Enabled = False
        Me.PurchaseOrderOverallViewMenu.Name = "PurchaseOrderOverallViewMenu"
        Me.PurchaseOrderOverallViewMenu.Size = New System.Drawing.Size(185, 24)
        Me.PurchaseOrderOverallViewMenu.Text = "Overall View"
        '
        'PurchaseOrderCompleteViewMenu
        '
        Me.PurchaseOrderCompleteViewMenu.Enabled = False
        Me.PurchaseOrderCompleteViewMenu.Name = "PurchaseOrderCompleteViewMenu"
        Me.PurchaseOrderCompleteViewMenu.Size = New System.Drawing.Size(185, 24)
        Me.PurchaseOrderCompleteViewMenu.Text = "Complete View"
        '
        'POStockMovementMenu
        '
        Me.POStockMovementMenu.Enabled = False
        Me.POStockMovementMenu.Name = "POStockMovementMenu"
        Me.POStockMovementMenu.Size = New System.Drawing.Size(185, 24)
        Me.POStockMovementMenu.Text = "Stock Movement"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(274, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransferInOverAllViewMenu, Me.TransferInCompleteViewMenu})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem10.Text = "Transfer In Report"
        '
        'TransferInOverAllViewMenu
        '
        Me.TransferInOverAllViewMenu.Enabled = False
        Me.TransferInOverAllViewMenu.Name = "TransferInOverAllViewMenu"
        Me.TransferInOverAllViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.TransferInOverAllViewMenu.Size = New System.Drawing.Size(268, 24)
        Me.TransferInOverAllViewMenu.Text = "Overall View"
        '
        'TransferInCompleteViewMenu
        '
        Me.TransferInCompleteViewMenu.Enabled = False
        Me.TransferInCompleteViewMenu.Name = "TransferInCompleteViewMenu"
        Me.TransferInCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.TransferInCompleteViewMenu.Size = New System.Drawing.Size(268, 24)
        Me.TransferInCompleteViewMenu.Text = "Complete View"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransferOutOverAllViewMenu, Me.TransferOutCompleteViewMenu})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem13.Text = "Transfer Out Report"
        '
        'TransferOutOverAllViewMenu
        '
        Me.TransferOutOverAllViewMenu.Enabled = False
        Me.TransferOutOverAllViewMenu.Name = "TransferOutOverAllViewMenu"
        Me.TransferOutOverAllViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.TransferOutOverAllViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.TransferOutOverAllViewMenu.Text = "Overall View"
        '
        'TransferOutCompleteViewMenu
        '
        Me.TransferOutCompleteViewMenu.Enabled = False
        Me.TransferOutCompleteViewMenu.Name = "TransferOutCompleteViewMenu"
        Me.TransferOutCompleteViewMenu.ShortcutKeyDisplayString = ""
        Me.TransferOutCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.TransferOutCompleteViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.TransferOutCompleteViewMenu.Text = "Complete View"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(274, 6)
        '
        'ProductionReportMenu
        '
        Me.ProductionReportMenu.Name = "ProductionReportMenu"
        Me.ProductionReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.ProductionReportMenu.Text = "Production Report"
        '
        'ExpDailyReportsMenu
        '
        Me.ExpDailyReportsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpenseOverAllViewMenu, Me.ExpenseCompleteViewMenu})
        Me.ExpDailyReportsMenu.Name = "ExpDailyReportsMenu"
        Me.ExpDailyReportsMenu.Size = New System.Drawing.Size(277, 24)
        Me.ExpDailyReportsMenu.Text = "Expense Report"
        '
        'ExpenseOverAllViewMenu
        '
        Me.ExpenseOverAllViewMenu.Enabled = False
        Me.ExpenseOverAllViewMenu.Name = "ExpenseOverAllViewMenu"
        Me.ExpenseOverAllViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.ExpenseOverAllViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.ExpenseOverAllViewMenu.Text = "Overall View"
        '
        'ExpenseCompleteViewMenu
        '
        Me.ExpenseCompleteViewMenu.Enabled = False
        Me.ExpenseCompleteViewMenu.Name = "ExpenseCompleteViewMenu"
        Me.ExpenseCompleteViewMenu.ShortcutKeyDisplayString = ""
        Me.ExpenseCompleteViewMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.ExpenseCompleteViewMenu.Size = New System.Drawing.Size(276, 24)
        Me.ExpenseCompleteViewMenu.Text = "Complete View"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(274, 6)
        '
        'ReceiptReportMenu
        '
        Me.ReceiptReportMenu.Enabled = False
        Me.ReceiptReportMenu.Name = "ReceiptReportMenu"
        Me.ReceiptReportMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ReceiptReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.ReceiptReportMenu.Text = "Receipts Report"
        '
        'PaymentReportMenu
        '
        Me.PaymentReportMenu.Enabled = False
        Me.PaymentReportMenu.Name = "PaymentReportMenu"
        Me.PaymentReportMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.PaymentReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.PaymentReportMenu.Text = "Payments Report"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(274, 6)
        '
        'CreditorsMenu
        '
        Me.CreditorsMenu.Enabled = False
        Me.CreditorsMenu.Name = "CreditorsMenu"
        Me.CreditorsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.CreditorsMenu.Size = New System.Drawing.Size(277, 24)
        Me.CreditorsMenu.Text = "Creditors Report"
        '
        'DebtorsMenu
        '
        Me.DebtorsMenu.Enabled = False
        Me.DebtorsMenu.Name = "DebtorsMenu"
        Me.DebtorsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.DebtorsMenu.Size = New System.Drawing.Size(277, 24)
        Me.DebtorsMenu.Text = "Debtors Report"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(274, 6)
        '
        'BankStatementMenu
        '
        Me.BankStatementMenu.Enabled = False
        Me.BankStatementMenu.Name = "BankStatementMenu"
        Me.BankStatementMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.BankStatementMenu.Size = New System.Drawing.Size(277, 24)
        Me.BankStatementMenu.Text = "Bank Statement"
        '
        'ServiceIntakeReportMenu
        '
        Me.ServiceIntakeReportMenu.Enabled = False
        Me.ServiceIntakeReportMenu.Name = "ServiceIntakeReportMenu"
        Me.ServiceIntakeReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.ServiceIntakeReportMenu.Text = "Service-Intake Report"
        '
        'CashBookMenu
        '
        Me.CashBookMenu.Enabled = False
        Me.CashBookMenu.Name = "CashBookMenu"
        Me.CashBookMenu.Size = New System.Drawing.Size(277, 24)
        Me.CashBookMenu.Text = "Cash Book"
        '
        'VATReport
        '
        Me.VATReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesVATReportMenu, Me.PurchaseVATReportMenu, Me.PRVATMenu, Me.SRVATReportMenu, Me.ToolStripSeparator20, Me.VATRegisterMenu})
        Me.VATReport.Name = "VATReport"
        Me.VATReport.Size = New System.Drawing.Size(277, 24)
        Me.VATReport.Text = "VAT report"
        '
        'SalesVATReportMenu
        '
        Me.SalesVATReportMenu.Enabled = False
        Me.SalesVATReportMenu.Name = "SalesVATReportMenu"
        Me.SalesVATReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SalesVATReportMenu.Size = New System.Drawing.Size(309, 24)
        Me.SalesVATReportMenu.Text = "Sales VAT Report"
        '
        'PurchaseVATReportMenu
        '
        Me.PurchaseVATReportMenu.Enabled = False
        Me.PurchaseVATReportMenu.Name = "PurchaseVATReportMenu"
        Me.PurchaseVATReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.PurchaseVATReportMenu.Size = New System.Drawing.Size(309, 24)
        Me.PurchaseVATReportMenu.Text = "Purchase VAT Report"
        '
        'PRVATMenu
        '
        Me.PRVATMenu.Enabled = False
        Me.PRVATMenu.Name = "PRVATMenu"
        Me.PRVATMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.PRVATMenu.Size = New System.Drawing.Size(309, 24)
        Me.PRVATMenu.Text = "Purchase Return VAT Report"
        '
        'SRVATReportMenu
        '
        Me.SRVATReportMenu.Enabled = False
        Me.SRVATReportMenu.Name = "SRVATReportMenu"
        Me.SRVATReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.SRVATReportMenu.Size = New System.Drawing.Size(309, 24)
        Me.SRVATReportMenu.Text = "Sales Return VAT Report"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(306, 6)
        '
        'VATRegisterMenu
        '
        Me.VATRegisterMenu.Enabled = False
        Me.VATRegisterMenu.Name = "VATRegisterMenu"
        Me.VATRegisterMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.VATRegisterMenu.Size = New System.Drawing.Size(309, 24)
        Me.VATRegisterMenu.Text = "VAT Register"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesGSTReportMenu, Me.PurchaseGSTMenu, Me.PReturnGSTReportMenu, Me.SReturnGSTReportMenu, Me.ToolStripSeparator27, Me.GSTRegisterMenu, Me.GSTR1Menu})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem9.Text = "GST report"
        '
        'SalesGSTReportMenu
        '
        Me.SalesGSTReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesGSTOverallViewMenu, Me.SalesGSTCompleteViewMenu, Me.SalesGSTColumnViewMenu})
        Me.SalesGSTReportMenu.Name = "SalesGSTReportMenu"
        Me.SalesGSTReportMenu.Size = New System.Drawing.Size(228, 24)
        Me.SalesGSTReportMenu.Text = "Sales GST Report"
        '
        'SalesGSTOverallViewMenu
        '
        Me.SalesGSTOverallViewMenu.Enabled = False
        Me.SalesGSTOverallViewMenu.Name = "SalesGSTOverallViewMenu"
        Me.SalesGSTOverallViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.SalesGSTOverallViewMenu.Text = "Overall View"
        '
        'SalesGSTCompleteViewMenu
        '
        Me.SalesGSTCompleteViewMenu.Enabled = False
        Me.SalesGSTCompleteViewMenu.Name = "SalesGSTCompleteViewMenu"
        Me.SalesGSTCompleteViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.SalesGSTCompleteViewMenu.Text = "Complete View"
        '
        'SalesGSTColumnViewMenu
        '
        Me.SalesGSTColumnViewMenu.Enabled = False
        Me.SalesGSTColumnViewMenu.Name = "SalesGSTColumnViewMenu"
        Me.SalesGSTColumnViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.SalesGSTColumnViewMenu.Text = "Column View"
        '
        'PurchaseGSTMenu
        '
        Me.PurchaseGSTMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseGSTOverallViewMenu, Me.PurchaseGSTCompleteViewMenu, Me.PurchaseGSTColumnViewMenu})
        Me.PurchaseGSTMenu.Name = "PurchaseGSTMenu"
        Me.PurchaseGSTMenu.Size = New System.Drawing.Size(228, 24)
        Me.PurchaseGSTMenu.Text = "Purchase GST Report"
        '
        'PurchaseGSTOverallViewMenu
        '
        Me.PurchaseGSTOverallViewMenu.Enabled = False
        Me.PurchaseGSTOverallViewMenu.Name = "PurchaseGSTOverallViewMenu"
        Me.PurchaseGSTOverallViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.PurchaseGSTOverallViewMenu.Text = "Overall View"
        '
        'PurchaseGSTCompleteViewMenu
        '
        Me.PurchaseGSTCompleteViewMenu.Enabled = False
        Me.PurchaseGSTCompleteViewMenu.Name = "PurchaseGSTCompleteViewMenu"
        Me.PurchaseGSTCompleteViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.PurchaseGSTCompleteViewMenu.Text = "Complete View"
        '
        'PurchaseGSTColumnViewMenu
        '
        Me.PurchaseGSTColumnViewMenu.Enabled = False
        Me.PurchaseGSTColumnViewMenu.Name = "PurchaseGSTColumnViewMenu"
        Me.PurchaseGSTColumnViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.PurchaseGSTColumnViewMenu.Text = "Column View"
        '
        'PReturnGSTReportMenu
        '
        Me.PReturnGSTReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DebitNoteGSTOverallViewMenu, Me.DebitNoteGSTCompleteViewMenu, Me.DebitNoteGSTColumnViewMenu})
        Me.PReturnGSTReportMenu.Name = "PReturnGSTReportMenu"
        Me.PReturnGSTReportMenu.Size = New System.Drawing.Size(228, 24)
        Me.PReturnGSTReportMenu.Text = "Debit Note GST Report"
        '
        'DebitNoteGSTOverallViewMenu
        '
        Me.DebitNoteGSTOverallViewMenu.Enabled = False
        Me.DebitNoteGSTOverallViewMenu.Name = "DebitNoteGSTOverallViewMenu"
        Me.DebitNoteGSTOverallViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.DebitNoteGSTOverallViewMenu.Text = "Overall View"
        '
        'DebitNoteGSTCompleteViewMenu
        '
        Me.DebitNoteGSTCompleteViewMenu.Enabled = False
        Me.DebitNoteGSTCompleteViewMenu.Name = "DebitNoteGSTCompleteViewMenu"
        Me.DebitNoteGSTCompleteViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.DebitNoteGSTCompleteViewMenu.Text = "Complete View"
        '
        'DebitNoteGSTColumnViewMenu
        '
        Me.DebitNoteGSTColumnViewMenu.Enabled = False
        Me.DebitNoteGSTColumnViewMenu.Name = "DebitNoteGSTColumnViewMenu"
        Me.DebitNoteGSTColumnViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.DebitNoteGSTColumnViewMenu.Text = "Column View"
        '
        'SReturnGSTReportMenu
        '
        Me.SReturnGSTReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreditNoteGSTOverallViewMenu, Me.CreditNoteGSTCompleteViewMenu, Me.CreditNoteGSTColumnViewMenu})
        Me.SReturnGSTReportMenu.Name = "SReturnGSTReportMenu"
        Me.SReturnGSTReportMenu.Size = New System.Drawing.Size(228, 24)
        Me.SReturnGSTReportMenu.Text = "Credit Note GST Report"
        '
        'CreditNoteGSTOverallViewMenu
        '
        Me.CreditNoteGSTOverallViewMenu.Enabled = False
        Me.CreditNoteGSTOverallViewMenu.Name = "CreditNoteGSTOverallViewMenu"
        Me.CreditNoteGSTOverallViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.CreditNoteGSTOverallViewMenu.Text = "Overall View"
        '
        'CreditNoteGSTCompleteViewMenu
        '
        Me.CreditNoteGSTCompleteViewMenu.Enabled = False
        Me.CreditNoteGSTCompleteViewMenu.Name = "CreditNoteGSTCompleteViewMenu"
        Me.CreditNoteGSTCompleteViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.CreditNoteGSTCompleteViewMenu.Text = "Complete View"
        '
        'CreditNoteGSTColumnViewMenu
        '
        Me.CreditNoteGSTColumnViewMenu.Enabled = False
        Me.CreditNoteGSTColumnViewMenu.Name = "CreditNoteGSTColumnViewMenu"
        Me.CreditNoteGSTColumnViewMenu.Size = New System.Drawing.Size(176, 24)
        Me.CreditNoteGSTColumnViewMenu.Text = "Column View"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(225, 6)
        '
        'GSTRegisterMenu
        '
        Me.GSTRegisterMenu.Enabled = False
        Me.GSTRegisterMenu.Name = "GSTRegisterMenu"
        Me.GSTRegisterMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F10), System.Windows.Forms.Keys)
        Me.GSTRegisterMenu.Size = New System.Drawing.Size(228, 24)
        Me.GSTRegisterMenu.Text = "GST Register"
        '
        'GSTR1Menu
        '
        Me.GSTR1Menu.Name = "GSTR1Menu"
        Me.GSTR1Menu.Size = New System.Drawing.Size(228, 24)
        Me.GSTR1Menu.Text = "GSTR - 1"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(274, 6)
        '
        'StockReportMenu
        '
        Me.StockReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LossOfStockAccMenu, Me.StockInHandMenu, Me.StockMovementMenu, Me.StockAdjustmentReportMenu, Me.StockQtyInOutMenu, Me.StockOpeningMenu, Me.StockClosingMenu})
        Me.StockReportMenu.Name = "StockReportMenu"
        Me.StockReportMenu.Size = New System.Drawing.Size(277, 24)
        Me.StockReportMenu.Text = "Stock report"
        '
        'LossOfStockAccMenu
        '
        Me.LossOfStockAccMenu.Enabled = False
        Me.LossOfStockAccMenu.Name = "LossOfStockAccMenu"
        Me.LossOfStockAccMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.LossOfStockAccMenu.Size = New System.Drawing.Size(274, 24)
        Me.LossOfStockAccMenu.Text = "Loss of Stock"
        '
        'StockInHandMenu
        '
        Me.StockInHandMenu.Enabled = False
        Me.StockInHandMenu.Name = "StockInHandMenu"
        Me.StockInHandMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.StockInHandMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockInHandMenu.Text = "Stock in Hand"
        '
        'StockMovementMenu
        '
        Me.StockMovementMenu.Enabled = False
        Me.StockMovementMenu.Name = "StockMovementMenu"
        Me.StockMovementMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.StockMovementMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockMovementMenu.Text = "Stock Movement"
        '
        'StockAdjustmentReportMenu
        '
        Me.StockAdjustmentReportMenu.Enabled = False
        Me.StockAdjustmentReportMenu.Name = "StockAdjustmentReportMenu"
        Me.StockAdjustmentReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.StockAdjustmentReportMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockAdjustmentReportMenu.Text = "Stock Adjustment"
        '
        'StockQtyInOutMenu
        '
        Me.StockQtyInOutMenu.Enabled = False
        Me.StockQtyInOutMenu.Name = "StockQtyInOutMenu"
        Me.StockQtyInOutMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.StockQtyInOutMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockQtyInOutMenu.Text = "Stock Quantity In && Out"
        '
        'StockOpeningMenu
        '
        Me.StockOpeningMenu.Enabled = False
        Me.StockOpeningMenu.Name = "StockOpeningMenu"
        Me.StockOpeningMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.StockOpeningMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockOpeningMenu.Text = "Opening Stock"
        '
        'StockClosingMenu
        '
        Me.StockClosingMenu.Enabled = False
        Me.StockClosingMenu.Name = "StockClosingMenu"
        Me.StockClosingMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.StockClosingMenu.Size = New System.Drawing.Size(274, 24)
        Me.StockClosingMenu.Text = "Closing stock"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(274, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProfitStatusMenu, Me.TransactionChartMenu, Me.PartialProfitMenu})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(277, 24)
        Me.ToolStripMenuItem4.Text = "Statistics"
        '
        'ProfitStatusMenu
        '
        Me.ProfitStatusMenu.Enabled = False
        Me.ProfitStatusMenu.Name = "ProfitStatusMenu"
        Me.ProfitStatusMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.ProfitStatusMenu.Size = New System.Drawing.Size(277, 24)
        Me.ProfitStatusMenu.Text = "Profit Status"
        '
        'TransactionChartMenu
        '
        Me.TransactionChartMenu.Enabled = False
        Me.TransactionChartMenu.Name = "TransactionChartMenu"
        Me.TransactionChartMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.TransactionChartMenu.Size = New System.Drawing.Size(277, 24)
        Me.TransactionChartMenu.Text = "Transaction Chart"
        '
        'PartialProfitMenu
        '
        Me.PartialProfitMenu.Enabled = False
        Me.PartialProfitMenu.Name = "PartialProfitMenu"
        Me.PartialProfitMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.PartialProfitMenu.Size = New System.Drawing.Size(277, 24)
        Me.PartialProfitMenu.Text = "Partial Profit"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(274, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DayBookMenu, Me.ProfitAndLossAccountMenu})
        Me.ToolStripMenuItem5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(80, 23)
        Me.ToolStripMenuItem5.Text = "Accounts"
        '
        'DayBookMenu
        '
        Me.DayBookMenu.Enabled = False
        Me.DayBookMenu.Name = "DayBookMenu"
        Me.DayBookMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.DayBookMenu.Size = New System.Drawing.Size(277, 24)
        Me.DayBookMenu.Text = "Day Book"
        '
        'ProfitAndLossAccountMenu
        '
        Me.ProfitAndLossAccountMenu.Enabled = False
        Me.ProfitAndLossAccountMenu.Name = "ProfitAndLossAccountMenu"
        Me.ProfitAndLossAccountMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.ProfitAndLossAccountMenu.Size = New System.Drawing.Size(277, 24)
        Me.ProfitAndLossAccountMenu.Text = "Profit and Loss Account"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShortcutKeysToolStripMenuItem, Me.HelpMeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(51, 23)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ShortcutKeysToolStripMenuItem
        '
        Me.ShortcutKeysToolStripMenuItem.Name = "ShortcutKeysToolStripMenuItem"
        Me.ShortcutKeysToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.ShortcutKeysToolStripMenuItem.Text = "Shortcut Keys"
        '
        'HelpMeToolStripMenuItem
        '
        Me.HelpMeToolStripMenuItem.Name = "HelpMeToolStripMenuItem"
        Me.HelpMeToolStripMenuItem.Size = New System.Drawing.Size(180, 24)
        Me.HelpMeToolStripMenuItem.Text = "Help Me"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActSMSPackage, Me.BarcodeSMSPackage, Me.ActMembershipPackage})
        Me.ToolStripMenuItem6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(132, 23)
        Me.ToolStripMenuItem6.Text = "Activate package"
        '
        'ActSMSPackage
        '
        Me.ActSMSPackage.Name = "ActSMSPackage"
        Me.ActSMSPackage.Size = New System.Drawing.Size(180, 24)
        Me.ActSMSPackage.Text = "SMS"
        '
        'BarcodeSMSPackage
        '
        Me.BarcodeSMSPackage.Name = "BarcodeSMSPackage"
        Me.BarcodeSMSPackage.Size = New System.Drawing.Size(180, 24)
        Me.BarcodeSMSPackage.Text = "Barcode"
        '
        'ActMembershipPackage
        '
        Me.ActMembershipPackage.Name = "ActMembershipPackage"
        Me.ActMembershipPackage.Size = New System.Drawing.Size(180, 24)
        Me.ActMembershipPackage.Text = "Membership"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(59, 23)
        Me.ToolStripMenuItem1.Text = "About"
        '
        'UpdatesMenu
        '
        Me.UpdatesMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatesMenu.Name = "UpdatesMenu"
        Me.UpdatesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UpdatesMenu.Size = New System.Drawing.Size(68, 23)
        Me.UpdatesMenu.Text = "Update"
        '
        'FolderRecover
        '
        Me.FolderRecover.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FolderRecover.ShowNewFolderButton = False
        '
        'FolderBackup
        '
        Me.FolderBackup.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'FolderCompany
        '
        Me.FolderCompany.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1006, 662)
        Me.Controls.Add(Me.menustrip)
        Me.Icon = My.Resources.Resources.icon
        Me.IsMdiContainer = True
        Me.Name = "MDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELDEVO PROFIT"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.menustrip.ResumeLayout(False)
        Me.menustrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
