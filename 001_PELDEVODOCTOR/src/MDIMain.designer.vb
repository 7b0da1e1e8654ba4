<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveDoctorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.DBBackupMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DBRecoverMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientDetailMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenceMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedicineMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeesStructureMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TenplatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BlockAppointmentMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpenseEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseEntryMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SMSRegMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MySMSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyContactsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulkSMSMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FormatDoctorMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsersMasterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.InComeDailyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeMonthlyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeYearlyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncomeCompleteView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Form3CMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesDailyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesMonthlyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesYearlyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckupReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppointmentReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClinicStatusMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedCertiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientNoteReportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShortcutKeysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBackup = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderRecover = New System.Windows.Forms.FolderBrowserDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EditToolStripMenuItem, Me.ToolStripMenuItem3, Me.SMSRegMenu, Me.SettingToolStripMenuItem, Me.ToolStripMenuItem4, Me.HelpToolStripMenuItem, Me.UpdatesMenu, Me.ToolStripMenuItem2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(806, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RemoveDoctorMenu, Me.ToolStripSeparator15, Me.DBBackupMenu, Me.DBRecoverMenu, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 23)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'RemoveDoctorMenu
        '
        Me.RemoveDoctorMenu.Enabled = False
        Me.RemoveDoctorMenu.Name = "RemoveDoctorMenu"
        Me.RemoveDoctorMenu.Size = New System.Drawing.Size(244, 24)
        Me.RemoveDoctorMenu.Text = "Remove Software License"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(241, 6)
        '
        'DBBackupMenu
        '
        Me.DBBackupMenu.Enabled = False
        Me.DBBackupMenu.Name = "DBBackupMenu"
        Me.DBBackupMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.DBBackupMenu.Size = New System.Drawing.Size(244, 24)
        Me.DBBackupMenu.Text = "Backup Database"
        '
        'DBRecoverMenu
        '
        Me.DBRecoverMenu.Enabled = False
        Me.DBRecoverMenu.Name = "DBRecoverMenu"
        Me.DBRecoverMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.DBRecoverMenu.Size = New System.Drawing.Size(244, 24)
        Me.DBRecoverMenu.Text = "Recover Database"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(241, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(244, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PatientDetailMenu, Me.ReferenceMenu, Me.MedicineMenu, Me.FeesStructureMenu, Me.TenplatesMenu, Me.ToolStripSeparator2, Me.BlockAppointmentMenu})
        Me.EditToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(46, 23)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'PatientDetailMenu
        '
        Me.PatientDetailMenu.Name = "PatientDetailMenu"
        Me.PatientDetailMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.PatientDetailMenu.Size = New System.Drawing.Size(255, 24)
        Me.PatientDetailMenu.Text = "Patients Detail"
        '
        'ReferenceMenu
        '
        Me.ReferenceMenu.Name = "ReferenceMenu"
        Me.ReferenceMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.ReferenceMenu.Size = New System.Drawing.Size(255, 24)
        Me.ReferenceMenu.Text = "References Detail"
        '
        'MedicineMenu
        '
        Me.MedicineMenu.Name = "MedicineMenu"
        Me.MedicineMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.MedicineMenu.Size = New System.Drawing.Size(255, 24)
        Me.MedicineMenu.Text = "Medicines Detail"
        '
        'FeesStructureMenu
        '
        Me.FeesStructureMenu.Name = "FeesStructureMenu"
        Me.FeesStructureMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.FeesStructureMenu.Size = New System.Drawing.Size(255, 24)
        Me.FeesStructureMenu.Text = "Fees Structure"
        '
        'TenplatesMenu
        '
        Me.TenplatesMenu.Name = "TenplatesMenu"
        Me.TenplatesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.TenplatesMenu.Size = New System.Drawing.Size(255, 24)
        Me.TenplatesMenu.Text = "Templates"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(252, 6)
        '
        'BlockAppointmentMenu
        '
        Me.BlockAppointmentMenu.Name = "BlockAppointmentMenu"
        Me.BlockAppointmentMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.BlockAppointmentMenu.Size = New System.Drawing.Size(255, 24)
        Me.BlockAppointmentMenu.Text = "Block Appointment"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpenseEntryMenu, Me.PurchaseEntryMenu})
        Me.ToolStripMenuItem3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(96, 23)
        Me.ToolStripMenuItem3.Text = "Transaction"
        '
        'ExpenseEntryMenu
        '
        Me.ExpenseEntryMenu.Name = "ExpenseEntryMenu"
        Me.ExpenseEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ExpenseEntryMenu.Size = New System.Drawing.Size(198, 24)
        Me.ExpenseEntryMenu.Text = "Expense Entry"
        '
        'PurchaseEntryMenu
        '
        Me.PurchaseEntryMenu.Name = "PurchaseEntryMenu"
        Me.PurchaseEntryMenu.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.PurchaseEntryMenu.Size = New System.Drawing.Size(198, 24)
        Me.PurchaseEntryMenu.Text = "Purchase Entry"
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
        Me.MySMSMenu.Name = "MySMSMenu"
        Me.MySMSMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.MySMSMenu.Size = New System.Drawing.Size(229, 24)
        Me.MySMSMenu.Text = "My SMS"
        '
        'MyContactsMenu
        '
        Me.MyContactsMenu.Name = "MyContactsMenu"
        Me.MyContactsMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.MyContactsMenu.Size = New System.Drawing.Size(229, 24)
        Me.MyContactsMenu.Text = "Contacts"
        '
        'BulkSMSMenu
        '
        Me.BulkSMSMenu.Name = "BulkSMSMenu"
        Me.BulkSMSMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.BulkSMSMenu.Size = New System.Drawing.Size(229, 24)
        Me.BulkSMSMenu.Text = "Bulk SMS"
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangePasswordMenu, Me.ToolStripSeparator3, Me.FormatDoctorMenu, Me.UsersMasterMenu})
        Me.SettingToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(55, 23)
        Me.SettingToolStripMenuItem.Text = "Tools"
        '
        'ChangePasswordMenu
        '
        Me.ChangePasswordMenu.Name = "ChangePasswordMenu"
        Me.ChangePasswordMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ChangePasswordMenu.Size = New System.Drawing.Size(247, 24)
        Me.ChangePasswordMenu.Text = "Change Password"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(244, 6)
        '
        'FormatDoctorMenu
        '
        Me.FormatDoctorMenu.Enabled = False
        Me.FormatDoctorMenu.Name = "FormatDoctorMenu"
        Me.FormatDoctorMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FormatDoctorMenu.Size = New System.Drawing.Size(247, 24)
        Me.FormatDoctorMenu.Text = "Settings"
        '
        'UsersMasterMenu
        '
        Me.UsersMasterMenu.Enabled = False
        Me.UsersMasterMenu.Name = "UsersMasterMenu"
        Me.UsersMasterMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UsersMasterMenu.Size = New System.Drawing.Size(247, 24)
        Me.UsersMasterMenu.Text = "Users Master"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Checked = True
        Me.ToolStripMenuItem4.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncomeReport, Me.ExpensesReport, Me.PurchaseReportMenu, Me.Form3CMenu, Me.SalesReportMenu, Me.ToolStripSeparator1, Me.CheckupReportMenu, Me.AppointmentReportMenu, Me.ClinicStatusMenu, Me.MedCertiMenu, Me.PatientNoteReportMenu})
        Me.ToolStripMenuItem4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(71, 23)
        Me.ToolStripMenuItem4.Text = "Reports"
        '
        'IncomeReport
        '
        Me.IncomeReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InComeDailyMenu, Me.IncomeMonthlyMenu, Me.IncomeYearlyMenu, Me.IncomeCompleteView})
        Me.IncomeReport.Name = "IncomeReport"
        Me.IncomeReport.Size = New System.Drawing.Size(258, 24)
        Me.IncomeReport.Text = "Income Report"
        '
        'InComeDailyMenu
        '
        Me.InComeDailyMenu.Name = "InComeDailyMenu"
        Me.InComeDailyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.InComeDailyMenu.Size = New System.Drawing.Size(256, 24)
        Me.InComeDailyMenu.Text = "Daily View"
        '
        'IncomeMonthlyMenu
        '
        Me.IncomeMonthlyMenu.Name = "IncomeMonthlyMenu"
        Me.IncomeMonthlyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.IncomeMonthlyMenu.Size = New System.Drawing.Size(256, 24)
        Me.IncomeMonthlyMenu.Text = "Monthly View"
        '
        'IncomeYearlyMenu
        '
        Me.IncomeYearlyMenu.Name = "IncomeYearlyMenu"
        Me.IncomeYearlyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.IncomeYearlyMenu.Size = New System.Drawing.Size(256, 24)
        Me.IncomeYearlyMenu.Text = "Yearly View"
        '
        'IncomeCompleteView
        '
        Me.IncomeCompleteView.Name = "IncomeCompleteView"
        Me.IncomeCompleteView.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.IncomeCompleteView.Size = New System.Drawing.Size(256, 24)
        Me.IncomeCompleteView.Text = "Complete View"
        '
        'ExpensesReport
        '
        Me.ExpensesReport.Name = "ExpensesReport"
        Me.ExpensesReport.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.ExpensesReport.Size = New System.Drawing.Size(258, 24)
        Me.ExpensesReport.Text = "Expense Report"
        '
        'PurchaseReportMenu
        '
        Me.PurchaseReportMenu.Name = "PurchaseReportMenu"
        Me.PurchaseReportMenu.Size = New System.Drawing.Size(258, 24)
        Me.PurchaseReportMenu.Text = "Purchase Report"
        '
        'Form3CMenu
        '
        Me.Form3CMenu.Name = "Form3CMenu"
        Me.Form3CMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.Form3CMenu.Size = New System.Drawing.Size(258, 24)
        Me.Form3CMenu.Text = "Form 3C"
        '
        'SalesReportMenu
        '
        Me.SalesReportMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesDailyMenu, Me.SalesMonthlyMenu, Me.SalesYearlyMenu})
        Me.SalesReportMenu.Name = "SalesReportMenu"
        Me.SalesReportMenu.Size = New System.Drawing.Size(258, 24)
        Me.SalesReportMenu.Text = "Dispensary Report"
        '
        'SalesDailyMenu
        '
        Me.SalesDailyMenu.Name = "SalesDailyMenu"
        Me.SalesDailyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.SalesDailyMenu.Size = New System.Drawing.Size(247, 24)
        Me.SalesDailyMenu.Text = "Daily View"
        '
        'SalesMonthlyMenu
        '
        Me.SalesMonthlyMenu.Name = "SalesMonthlyMenu"
        Me.SalesMonthlyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.SalesMonthlyMenu.Size = New System.Drawing.Size(247, 24)
        Me.SalesMonthlyMenu.Text = "Monthly View"
        '
        'SalesYearlyMenu
        '
        Me.SalesYearlyMenu.Name = "SalesYearlyMenu"
        Me.SalesYearlyMenu.ShortcutKeys = CType(((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.SalesYearlyMenu.Size = New System.Drawing.Size(247, 24)
        Me.SalesYearlyMenu.Text = "Yearly View"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(255, 6)
        '
        'CheckupReportMenu
        '
        Me.CheckupReportMenu.Name = "CheckupReportMenu"
        Me.CheckupReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.CheckupReportMenu.Size = New System.Drawing.Size(258, 24)
        Me.CheckupReportMenu.Text = "Checkup Report"
        '
        'AppointmentReportMenu
        '
        Me.AppointmentReportMenu.Name = "AppointmentReportMenu"
        Me.AppointmentReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.AppointmentReportMenu.Size = New System.Drawing.Size(258, 24)
        Me.AppointmentReportMenu.Text = "Appointments Report"
        '
        'ClinicStatusMenu
        '
        Me.ClinicStatusMenu.Name = "ClinicStatusMenu"
        Me.ClinicStatusMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.ClinicStatusMenu.Size = New System.Drawing.Size(258, 24)
        Me.ClinicStatusMenu.Text = "Clinic Status"
        '
        'MedCertiMenu
        '
        Me.MedCertiMenu.Name = "MedCertiMenu"
        Me.MedCertiMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.MedCertiMenu.Size = New System.Drawing.Size(258, 24)
        Me.MedCertiMenu.Text = "Medical Certificates"
        '
        'PatientNoteReportMenu
        '
        Me.PatientNoteReportMenu.Name = "PatientNoteReportMenu"
        Me.PatientNoteReportMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.PatientNoteReportMenu.Size = New System.Drawing.Size(258, 24)
        Me.PatientNoteReportMenu.Text = "Patient Note Report"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShortcutKeysToolStripMenuItem, Me.CustomerSupportToolStripMenuItem, Me.HelpMeMenu})
        Me.HelpToolStripMenuItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(51, 23)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ShortcutKeysToolStripMenuItem
        '
        Me.ShortcutKeysToolStripMenuItem.Name = "ShortcutKeysToolStripMenuItem"
        Me.ShortcutKeysToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ShortcutKeysToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ShortcutKeysToolStripMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.ShortcutKeysToolStripMenuItem.Text = "Shortcut Keys"
        '
        'CustomerSupportToolStripMenuItem
        '
        Me.CustomerSupportToolStripMenuItem.Name = "CustomerSupportToolStripMenuItem"
        Me.CustomerSupportToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.CustomerSupportToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CustomerSupportToolStripMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.CustomerSupportToolStripMenuItem.Text = "Customer Support"
        '
        'HelpMeMenu
        '
        Me.HelpMeMenu.Name = "HelpMeMenu"
        Me.HelpMeMenu.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.HelpMeMenu.Size = New System.Drawing.Size(225, 24)
        Me.HelpMeMenu.Text = "Help Me Alert"
        '
        'UpdatesMenu
        '
        Me.UpdatesMenu.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdatesMenu.Name = "UpdatesMenu"
        Me.UpdatesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.UpdatesMenu.Size = New System.Drawing.Size(68, 23)
        Me.UpdatesMenu.Text = "Update"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(59, 23)
        Me.ToolStripMenuItem2.Text = "About"
        '
        'FolderRecover
        '
        Me.FolderRecover.ShowNewFolderButton = False
        '
        'MDIMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 478)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDIMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELDEVO DOCTOR"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeesStructureMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientDetailMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferenceMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedicineMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveDoctorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DBBackupMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DBRecoverMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBackup As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderRecover As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FormatDoctorMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsersMasterMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpenseEntryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpensesReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TenplatesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form3CMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckupReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppointmentReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClinicStatusMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShortcutKeysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InComeDailyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeMonthlyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeYearlyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesDailyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesMonthlyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesYearlyMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMSRegMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MySMSMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyContactsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BulkSMSMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedCertiMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlockAppointmentMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMeMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientNoteReportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncomeCompleteView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseEntryMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseReportMenu As System.Windows.Forms.ToolStripMenuItem
End Class
