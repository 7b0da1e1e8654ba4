Partial Class setbill
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblhead = New System.Windows.Forms.Label
        Me.lblckey = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtl1 = New System.Windows.Forms.TextBox
        Me.txtl2 = New System.Windows.Forms.TextBox
        Me.txtl5 = New System.Windows.Forms.TextBox
        Me.txtl3 = New System.Windows.Forms.TextBox
        Me.txtl4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdSavePS = New System.Windows.Forms.Button
        Me.cmbBillSize = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtterm = New System.Windows.Forms.TextBox
        Me.cmbTaxAtt = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmbInputVAT = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbPrintPreview = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTIN = New System.Windows.Forms.TextBox
        Me.cmbAutoItemCode = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblBackupLoc = New System.Windows.Forms.Label
        Me.FolderBackup = New System.Windows.Forms.FolderBrowserDialog
        Me.TabSetting = New System.Windows.Forms.TabControl
        Me.TabPS = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkReport = New System.Windows.Forms.CheckBox
        Me.chkInvoice = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtEstFooter = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtSrvFooter = New System.Windows.Forms.TextBox
        Me.txtSignature = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.cmbAmountDue = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmbReportSize = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabAS = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdCache = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmdSaveAS = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RadServerHost = New System.Windows.Forms.RadioButton
        Me.RadLocalHost = New System.Windows.Forms.RadioButton
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.cmbAutoBackup = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.cmbPrintSavedAmount = New System.Windows.Forms.ComboBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.cmbTypeSearch = New System.Windows.Forms.ComboBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.Panel35 = New System.Windows.Forms.Panel
        Me.cmbSalesPOS = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.cmbPurchasePOS = New System.Windows.Forms.ComboBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.cmbSRateDecimal = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.cmbBillHeader = New System.Windows.Forms.ComboBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.cmbPRateDecimal = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.cmbDiscountPercent = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.cmbAutoURD = New System.Windows.Forms.ComboBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.cmbQtyOnRate = New System.Windows.Forms.ComboBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.cmbVATBifur = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.cmbStockAlert = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.cmbPurchaseMode = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.cmbAutoRoundOff = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.cmbAutoNewInvoice = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.cmbSOHead = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.cmbBillMode = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.cmbShowZeroStock = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.cmbAutoQty = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.cmbEstHead = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.cmbAutoSaveCustomer = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.cmbPaymentMode = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.cmbPricingMode = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.cmbCess = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.cmbProfitColumn = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.cmbAutoAmount = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.cmbQtyDecimal = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.cmbMinimize = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDefaultCustomer = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.cmbOutputVat = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.cmbcur = New System.Windows.Forms.ComboBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.TabPrefix = New System.Windows.Forms.TabPage
        Me.cmdSavePreFix = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtSrvPrefix = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtTfrOutPrefix = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.txtPaymentPrefix = New System.Windows.Forms.TextBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.txtReceiptPrefix = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtSOPrefix = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtPOPrefix = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtSRPrefix = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtEstPrefix = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtInvoicePrefix = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.TabSetting.SuspendLayout()
        Me.TabPS.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabAS.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPrefix.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(1001, 38)
        Me.lblhead.TabIndex = 14
        Me.lblhead.Text = "SETTINGS"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(790, 503)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 13
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(67, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(688, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Header text"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtl1
        '
        Me.txtl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl1.Font = New System.Drawing.Font("Calibri", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl1.Location = New System.Drawing.Point(67, 36)
        Me.txtl1.MaxLength = 50
        Me.txtl1.Name = "txtl1"
        Me.txtl1.Size = New System.Drawing.Size(688, 43)
        Me.txtl1.TabIndex = 2
        Me.txtl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl2
        '
        Me.txtl2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl2.Location = New System.Drawing.Point(67, 80)
        Me.txtl2.MaxLength = 75
        Me.txtl2.Name = "txtl2"
        Me.txtl2.Size = New System.Drawing.Size(688, 27)
        Me.txtl2.TabIndex = 3
        Me.txtl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl5
        '
        Me.txtl5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl5.Location = New System.Drawing.Point(67, 164)
        Me.txtl5.MaxLength = 150
        Me.txtl5.Name = "txtl5"
        Me.txtl5.Size = New System.Drawing.Size(688, 27)
        Me.txtl5.TabIndex = 6
        Me.txtl5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl3
        '
        Me.txtl3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl3.Location = New System.Drawing.Point(67, 108)
        Me.txtl3.MaxLength = 75
        Me.txtl3.Name = "txtl3"
        Me.txtl3.Size = New System.Drawing.Size(688, 27)
        Me.txtl3.TabIndex = 4
        Me.txtl3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl4
        '
        Me.txtl4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl4.Location = New System.Drawing.Point(67, 136)
        Me.txtl4.MaxLength = 75
        Me.txtl4.Name = "txtl4"
        Me.txtl4.Size = New System.Drawing.Size(688, 27)
        Me.txtl4.TabIndex = 5
        Me.txtl4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Line 1 :"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 19)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Line 2 :"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 19)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Line 3 :"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 19)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Line 4 :"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 19)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Line 5 :"
        '
        'cmdSavePS
        '
        Me.cmdSavePS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSavePS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSavePS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSavePS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSavePS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePS.Location = New System.Drawing.Point(448, 484)
        Me.cmdSavePS.Name = "cmdSavePS"
        Me.cmdSavePS.Size = New System.Drawing.Size(99, 32)
        Me.cmdSavePS.TabIndex = 3
        Me.cmdSavePS.Text = "Save"
        Me.cmdSavePS.UseVisualStyleBackColor = False
        '
        'cmbBillSize
        '
        Me.cmbBillSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBillSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBillSize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBillSize.FormattingEnabled = True
        Me.cmbBillSize.Items.AddRange(New Object() {"A4", "A5", "A6", "B5", "Default"})
        Me.cmbBillSize.Location = New System.Drawing.Point(0, 0)
        Me.cmbBillSize.MaxLength = 10
        Me.cmbBillSize.Name = "cmbBillSize"
        Me.cmbBillSize.Size = New System.Drawing.Size(98, 27)
        Me.cmbBillSize.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(343, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 19)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Bill Size :"
        '
        'txtterm
        '
        Me.txtterm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtterm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtterm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtterm.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtterm.Location = New System.Drawing.Point(3, 3)
        Me.txtterm.Multiline = True
        Me.txtterm.Name = "txtterm"
        Me.txtterm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtterm.Size = New System.Drawing.Size(734, 73)
        Me.txtterm.TabIndex = 0
        '
        'cmbTaxAtt
        '
        Me.cmbTaxAtt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbTaxAtt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTaxAtt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTaxAtt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTaxAtt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTaxAtt.FormattingEnabled = True
        Me.cmbTaxAtt.Items.AddRange(New Object() {"MRP Detailed", "Maximum", "Maximum L.Scape", "No VAT-Max", "Minimum", "MRP Max", "Roll Max", "Roll COT", "Detailed Max", "GST Maximum", "GST MRP Max", "Cess Maximum"})
        Me.cmbTaxAtt.Location = New System.Drawing.Point(0, 0)
        Me.cmbTaxAtt.MaxLength = 10
        Me.cmbTaxAtt.Name = "cmbTaxAtt"
        Me.cmbTaxAtt.Size = New System.Drawing.Size(129, 27)
        Me.cmbTaxAtt.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(38, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(131, 19)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "Invoice Attributes :"
        '
        'cmbInputVAT
        '
        Me.cmbInputVAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbInputVAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInputVAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInputVAT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbInputVAT.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInputVAT.FormattingEnabled = True
        Me.cmbInputVAT.Items.AddRange(New Object() {"Inclusive", "Exclusive", "COT"})
        Me.cmbInputVAT.Location = New System.Drawing.Point(0, 0)
        Me.cmbInputVAT.MaxLength = 10
        Me.cmbInputVAT.Name = "cmbInputVAT"
        Me.cmbInputVAT.Size = New System.Drawing.Size(123, 27)
        Me.cmbInputVAT.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(46, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(155, 19)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Purchase Tax method :"
        '
        'cmbPrintPreview
        '
        Me.cmbPrintPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintPreview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPrintPreview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintPreview.FormattingEnabled = True
        Me.cmbPrintPreview.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbPrintPreview.Location = New System.Drawing.Point(0, 0)
        Me.cmbPrintPreview.MaxLength = 10
        Me.cmbPrintPreview.Name = "cmbPrintPreview"
        Me.cmbPrintPreview.Size = New System.Drawing.Size(129, 27)
        Me.cmbPrintPreview.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(29, 47)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(140, 19)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "Show Print Preview :"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(793, 288)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 19)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "TIN :"
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(840, 283)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(125, 27)
        Me.txtTIN.TabIndex = 32
        '
        'cmbAutoItemCode
        '
        Me.cmbAutoItemCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoItemCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoItemCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoItemCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoItemCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoItemCode.FormattingEnabled = True
        Me.cmbAutoItemCode.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbAutoItemCode.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoItemCode.MaxLength = 5
        Me.cmbAutoItemCode.Name = "cmbAutoItemCode"
        Me.cmbAutoItemCode.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoItemCode.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(431, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 19)
        Me.Label16.TabIndex = 61
        Me.Label16.Text = "Auto item code :"
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(48, 47)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(153, 19)
        Me.Label30.TabIndex = 64
        Me.Label30.Text = "Auto backup location :"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBrowse.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(606, 43)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(49, 28)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'lblBackupLoc
        '
        Me.lblBackupLoc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBackupLoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBackupLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackupLoc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupLoc.Location = New System.Drawing.Point(210, 43)
        Me.lblBackupLoc.Name = "lblBackupLoc"
        Me.lblBackupLoc.Size = New System.Drawing.Size(390, 28)
        Me.lblBackupLoc.TabIndex = 0
        Me.lblBackupLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabSetting
        '
        Me.TabSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabSetting.Controls.Add(Me.TabPS)
        Me.TabSetting.Controls.Add(Me.TabAS)
        Me.TabSetting.Controls.Add(Me.TabPrefix)
        Me.TabSetting.Location = New System.Drawing.Point(-2, 38)
        Me.TabSetting.Name = "TabSetting"
        Me.TabSetting.SelectedIndex = 0
        Me.TabSetting.Size = New System.Drawing.Size(1001, 559)
        Me.TabSetting.TabIndex = 65
        '
        'TabPS
        '
        Me.TabPS.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPS.Controls.Add(Me.GroupBox1)
        Me.TabPS.Controls.Add(Me.GroupBox3)
        Me.TabPS.Controls.Add(Me.lblckey)
        Me.TabPS.Controls.Add(Me.cmdSavePS)
        Me.TabPS.Controls.Add(Me.GroupBox2)
        Me.TabPS.Location = New System.Drawing.Point(4, 22)
        Me.TabPS.Name = "TabPS"
        Me.TabPS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPS.Size = New System.Drawing.Size(993, 533)
        Me.TabPS.TabIndex = 0
        Me.TabPS.Text = "Print Settings"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.chkReport)
        Me.GroupBox1.Controls.Add(Me.chkInvoice)
        Me.GroupBox1.Controls.Add(Me.txtl1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtl2)
        Me.GroupBox1.Controls.Add(Me.txtl5)
        Me.GroupBox1.Controls.Add(Me.txtl3)
        Me.GroupBox1.Controls.Add(Me.txtl4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(116, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(762, 197)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkReport
        '
        Me.chkReport.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkReport.AutoSize = True
        Me.chkReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReport.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReport.Location = New System.Drawing.Point(646, 13)
        Me.chkReport.Name = "chkReport"
        Me.chkReport.Size = New System.Drawing.Size(106, 23)
        Me.chkReport.TabIndex = 1
        Me.chkReport.Text = "Final reports"
        Me.chkReport.UseVisualStyleBackColor = True
        '
        'chkInvoice
        '
        Me.chkInvoice.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkInvoice.AutoSize = True
        Me.chkInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInvoice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvoice.Location = New System.Drawing.Point(568, 13)
        Me.chkInvoice.Name = "chkInvoice"
        Me.chkInvoice.Size = New System.Drawing.Size(71, 23)
        Me.chkInvoice.TabIndex = 0
        Me.chkInvoice.Text = "Invoice"
        Me.chkInvoice.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        Me.GroupBox3.Controls.Add(Me.txtSignature)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(116, 317)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(762, 155)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(7, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(748, 105)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage1.Controls.Add(Me.txtterm)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(740, 79)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Invoice Footer"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage3.Controls.Add(Me.txtEstFooter)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(740, 79)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Estimate Footer"
        '
        'txtEstFooter
        '
        Me.txtEstFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEstFooter.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstFooter.Location = New System.Drawing.Point(3, 3)
        Me.txtEstFooter.Multiline = True
        Me.txtEstFooter.Name = "txtEstFooter"
        Me.txtEstFooter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEstFooter.Size = New System.Drawing.Size(734, 73)
        Me.txtEstFooter.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage2.Controls.Add(Me.txtNote)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(740, 79)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Note Template"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNote.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(3, 3)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(734, 73)
        Me.txtNote.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPage4.Controls.Add(Me.txtSrvFooter)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(740, 79)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Service Footer"
        '
        'txtSrvFooter
        '
        Me.txtSrvFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSrvFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSrvFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSrvFooter.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrvFooter.Location = New System.Drawing.Point(3, 3)
        Me.txtSrvFooter.Multiline = True
        Me.txtSrvFooter.Name = "txtSrvFooter"
        Me.txtSrvFooter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSrvFooter.Size = New System.Drawing.Size(734, 73)
        Me.txtSrvFooter.TabIndex = 1
        '
        'txtSignature
        '
        Me.txtSignature.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSignature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSignature.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSignature.Location = New System.Drawing.Point(524, 122)
        Me.txtSignature.MaxLength = 20
        Me.txtSignature.Name = "txtSignature"
        Me.txtSignature.Size = New System.Drawing.Size(231, 27)
        Me.txtSignature.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(446, 124)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(78, 19)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Signature :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.Panel36)
        Me.GroupBox2.Controls.Add(Me.Label57)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtDescription)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(116, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(762, 115)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Panel36
        '
        Me.Panel36.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.cmbAmountDue)
        Me.Panel36.Location = New System.Drawing.Point(177, 81)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(131, 28)
        Me.Panel36.TabIndex = 4
        Me.Panel36.TabStop = True
        '
        'cmbAmountDue
        '
        Me.cmbAmountDue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAmountDue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAmountDue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAmountDue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAmountDue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAmountDue.FormattingEnabled = True
        Me.cmbAmountDue.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAmountDue.Location = New System.Drawing.Point(0, 0)
        Me.cmbAmountDue.MaxLength = 10
        Me.cmbAmountDue.Name = "cmbAmountDue"
        Me.cmbAmountDue.Size = New System.Drawing.Size(129, 27)
        Me.cmbAmountDue.TabIndex = 1
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(34, 82)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(135, 19)
        Me.Label57.TabIndex = 62
        Me.Label57.Text = "Show Amount Due :"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(527, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(188, 19)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Item Description Template :"
        '
        'txtDescription
        '
        Me.txtDescription.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(524, 33)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(231, 42)
        Me.txtDescription.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbTaxAtt)
        Me.Panel4.Location = New System.Drawing.Point(177, 13)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(131, 28)
        Me.Panel4.TabIndex = 0
        Me.Panel4.TabStop = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbPrintPreview)
        Me.Panel3.Location = New System.Drawing.Point(177, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(131, 28)
        Me.Panel3.TabIndex = 2
        Me.Panel3.TabStop = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbReportSize)
        Me.Panel2.Location = New System.Drawing.Point(415, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(100, 28)
        Me.Panel2.TabIndex = 3
        Me.Panel2.TabStop = True
        '
        'cmbReportSize
        '
        Me.cmbReportSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbReportSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbReportSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbReportSize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportSize.FormattingEnabled = True
        Me.cmbReportSize.Items.AddRange(New Object() {"A4", "A5", "A6", "B5", "Default"})
        Me.cmbReportSize.Location = New System.Drawing.Point(0, 0)
        Me.cmbReportSize.MaxLength = 10
        Me.cmbReportSize.Name = "cmbReportSize"
        Me.cmbReportSize.Size = New System.Drawing.Size(98, 27)
        Me.cmbReportSize.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbBillSize)
        Me.Panel1.Location = New System.Drawing.Point(415, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 27)
        Me.Panel1.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(321, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(89, 19)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Report Size :"
        '
        'TabAS
        '
        Me.TabAS.BackColor = System.Drawing.Color.BurlyWood
        Me.TabAS.Controls.Add(Me.GroupBox7)
        Me.TabAS.Controls.Add(Me.Label18)
        Me.TabAS.Controls.Add(Me.cmdSaveAS)
        Me.TabAS.Controls.Add(Me.GroupBox6)
        Me.TabAS.Controls.Add(Me.GroupBox5)
        Me.TabAS.Controls.Add(Me.GroupBox4)
        Me.TabAS.Location = New System.Drawing.Point(4, 22)
        Me.TabAS.Name = "TabAS"
        Me.TabAS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAS.Size = New System.Drawing.Size(993, 533)
        Me.TabAS.TabIndex = 1
        Me.TabAS.Text = "Application Settings"
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox7.Controls.Add(Me.cmdCache)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 473)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(153, 53)
        Me.GroupBox7.TabIndex = 70
        Me.GroupBox7.TabStop = False
        '
        'cmdCache
        '
        Me.cmdCache.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdCache.BackColor = System.Drawing.Color.Transparent
        Me.cmdCache.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdCache.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCache.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCache.Location = New System.Drawing.Point(11, 15)
        Me.cmdCache.Name = "cmdCache"
        Me.cmdCache.Size = New System.Drawing.Size(127, 31)
        Me.cmdCache.TabIndex = 70
        Me.cmdCache.TabStop = False
        Me.cmdCache.Text = "Clear Cache"
        Me.cmdCache.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(790, 513)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 13)
        Me.Label18.TabIndex = 69
        Me.Label18.Text = "A PELDEVO PRODUCT"
        '
        'cmdSaveAS
        '
        Me.cmdSaveAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSaveAS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSaveAS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSaveAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveAS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveAS.Location = New System.Drawing.Point(451, 491)
        Me.cmdSaveAS.Name = "cmdSaveAS"
        Me.cmdSaveAS.Size = New System.Drawing.Size(99, 32)
        Me.cmdSaveAS.TabIndex = 3
        Me.cmdSaveAS.Text = "Save"
        Me.cmdSaveAS.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.RadServerHost)
        Me.GroupBox6.Controls.Add(Me.RadLocalHost)
        Me.GroupBox6.Controls.Add(Me.txtServerName)
        Me.GroupBox6.Location = New System.Drawing.Point(680, 392)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(307, 77)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'RadServerHost
        '
        Me.RadServerHost.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.RadServerHost.AutoSize = True
        Me.RadServerHost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadServerHost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadServerHost.Location = New System.Drawing.Point(18, 47)
        Me.RadServerHost.Name = "RadServerHost"
        Me.RadServerHost.Size = New System.Drawing.Size(104, 23)
        Me.RadServerHost.TabIndex = 1
        Me.RadServerHost.Text = "ServerHost :"
        Me.RadServerHost.UseVisualStyleBackColor = True
        '
        'RadLocalHost
        '
        Me.RadLocalHost.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.RadLocalHost.AutoSize = True
        Me.RadLocalHost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadLocalHost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLocalHost.Location = New System.Drawing.Point(18, 14)
        Me.RadLocalHost.Name = "RadLocalHost"
        Me.RadLocalHost.Size = New System.Drawing.Size(90, 23)
        Me.RadLocalHost.TabIndex = 0
        Me.RadLocalHost.Text = "LocalHost"
        Me.RadLocalHost.UseVisualStyleBackColor = True
        '
        'txtServerName
        '
        Me.txtServerName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtServerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtServerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServerName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerName.Location = New System.Drawing.Point(125, 45)
        Me.txtServerName.MaxLength = 20
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(166, 27)
        Me.txtServerName.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.Panel20)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.cmdBrowse)
        Me.GroupBox5.Controls.Add(Me.lblBackupLoc)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 392)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(668, 77)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Panel20
        '
        Me.Panel20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.cmbAutoBackup)
        Me.Panel20.Location = New System.Drawing.Point(211, 11)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(124, 29)
        Me.Panel20.TabIndex = 110
        Me.Panel20.TabStop = True
        '
        'cmbAutoBackup
        '
        Me.cmbAutoBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoBackup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoBackup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoBackup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoBackup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoBackup.FormattingEnabled = True
        Me.cmbAutoBackup.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbAutoBackup.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoBackup.MaxLength = 10
        Me.cmbAutoBackup.Name = "cmbAutoBackup"
        Me.cmbAutoBackup.Size = New System.Drawing.Size(122, 27)
        Me.cmbAutoBackup.Sorted = True
        Me.cmbAutoBackup.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(104, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 19)
        Me.Label32.TabIndex = 111
        Me.Label32.Text = "Auto backup :"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.Controls.Add(Me.Panel38)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.Panel37)
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Panel35)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Panel34)
        Me.GroupBox4.Controls.Add(Me.Panel8)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Panel33)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.Panel32)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Panel31)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Panel30)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.txtTIN)
        Me.GroupBox4.Controls.Add(Me.Panel29)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Panel7)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.Panel28)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.Panel27)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Panel26)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Panel25)
        Me.GroupBox4.Controls.Add(Me.Label39)
        Me.GroupBox4.Controls.Add(Me.Panel24)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Panel23)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Panel22)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Panel21)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.Panel19)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Panel18)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Panel17)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Panel16)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Panel15)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Panel14)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Panel13)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Panel12)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Panel11)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Panel10)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtDefaultCustomer)
        Me.GroupBox4.Controls.Add(Me.Panel9)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Panel6)
        Me.GroupBox4.Controls.Add(Me.Panel5)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(981, 386)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'Panel38
        '
        Me.Panel38.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.cmbPrintSavedAmount)
        Me.Panel38.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel38.Location = New System.Drawing.Point(556, 341)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(125, 27)
        Me.Panel38.TabIndex = 36
        Me.Panel38.TabStop = True
        '
        'cmbPrintSavedAmount
        '
        Me.cmbPrintSavedAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPrintSavedAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrintSavedAmount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrintSavedAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPrintSavedAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrintSavedAmount.FormattingEnabled = True
        Me.cmbPrintSavedAmount.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbPrintSavedAmount.Location = New System.Drawing.Point(0, 0)
        Me.cmbPrintSavedAmount.MaxLength = 5
        Me.cmbPrintSavedAmount.Name = "cmbPrintSavedAmount"
        Me.cmbPrintSavedAmount.Size = New System.Drawing.Size(123, 27)
        Me.cmbPrintSavedAmount.TabIndex = 4
        '
        'Label59
        '
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(424, 316)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(122, 19)
        Me.Label59.TabIndex = 229
        Me.Label59.Text = "Type and Search :"
        '
        'Panel37
        '
        Me.Panel37.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.cmbTypeSearch)
        Me.Panel37.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel37.Location = New System.Drawing.Point(556, 312)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(125, 27)
        Me.Panel37.TabIndex = 35
        Me.Panel37.TabStop = True
        '
        'cmbTypeSearch
        '
        Me.cmbTypeSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbTypeSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTypeSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypeSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTypeSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTypeSearch.FormattingEnabled = True
        Me.cmbTypeSearch.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbTypeSearch.Location = New System.Drawing.Point(0, 0)
        Me.cmbTypeSearch.MaxLength = 5
        Me.cmbTypeSearch.Name = "cmbTypeSearch"
        Me.cmbTypeSearch.Size = New System.Drawing.Size(123, 27)
        Me.cmbTypeSearch.TabIndex = 4
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(126, 345)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(75, 18)
        Me.Label56.TabIndex = 227
        Me.Label56.Text = "Sales POS :"
        '
        'Panel35
        '
        Me.Panel35.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.cmbSalesPOS)
        Me.Panel35.Location = New System.Drawing.Point(210, 341)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(194, 25)
        Me.Panel35.TabIndex = 34
        Me.Panel35.TabStop = True
        '
        'cmbSalesPOS
        '
        Me.cmbSalesPOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSalesPOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSalesPOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSalesPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSalesPOS.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalesPOS.FormattingEnabled = True
        Me.cmbSalesPOS.IntegralHeight = False
        Me.cmbSalesPOS.Items.AddRange(New Object() {"01-Jammu & Kashmir", "02-Himachal Pradesh", "03-Punjab", "04-Chandigarh", "05-Uttarakhand", "06-Haryana", "07-Delhi", "08-Rajasthan", "09-Uttar Pradesh", "10-Bihar", "11-Sikkim", "12-Arunachal Pradesh", "13-Nagaland", "14-Manipur", "15-Mizoram", "16-Tripura", "17-Meghalaya", "18-Assam", "19-West Bengal", "20-Jharkhand", "21-Odisha", "22-Chhattisgarh", "23-Madhya Pradesh", "24-Gujarat", "25-Daman & Diu", "26-Dadra & Nagar Haveli", "27-Maharashtra", "29-Karnataka", "30-Goa", "31-Lakshdweep", "32-Kerala", "33-Tamil Nadu", "34-Pondicherry", "35-Andaman & Nicobar Islands", "36-Telangana", "37-Andhra Pradesh", "97-Other Territory"})
        Me.cmbSalesPOS.Location = New System.Drawing.Point(0, 0)
        Me.cmbSalesPOS.MaxLength = 30
        Me.cmbSalesPOS.Name = "cmbSalesPOS"
        Me.cmbSalesPOS.Size = New System.Drawing.Size(192, 26)
        Me.cmbSalesPOS.TabIndex = 1
        Me.cmbSalesPOS.TabStop = False
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(102, 317)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(99, 18)
        Me.Label33.TabIndex = 225
        Me.Label33.Text = "Purchase POS :"
        '
        'Panel34
        '
        Me.Panel34.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.cmbPurchasePOS)
        Me.Panel34.Location = New System.Drawing.Point(210, 313)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(194, 25)
        Me.Panel34.TabIndex = 33
        Me.Panel34.TabStop = True
        '
        'cmbPurchasePOS
        '
        Me.cmbPurchasePOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPurchasePOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPurchasePOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPurchasePOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPurchasePOS.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPurchasePOS.FormattingEnabled = True
        Me.cmbPurchasePOS.IntegralHeight = False
        Me.cmbPurchasePOS.Items.AddRange(New Object() {"01-Jammu & Kashmir", "02-Himachal Pradesh", "03-Punjab", "04-Chandigarh", "05-Uttarakhand", "06-Haryana", "07-Delhi", "08-Rajasthan", "09-Uttar Pradesh", "10-Bihar", "11-Sikkim", "12-Arunachal Pradesh", "13-Nagaland", "14-Manipur", "15-Mizoram", "16-Tripura", "17-Meghalaya", "18-Assam", "19-West Bengal", "20-Jharkhand", "21-Odisha", "22-Chhattisgarh", "23-Madhya Pradesh", "24-Gujarat", "25-Daman & Diu", "26-Dadra & Nagar Haveli", "27-Maharashtra", "29-Karnataka", "30-Goa", "31-Lakshdweep", "32-Kerala", "33-Tamil Nadu", "34-Pondicherry", "35-Andaman & Nicobar Islands", "36-Telangana", "37-Andhra Pradesh", "97-Other Territory"})
        Me.cmbPurchasePOS.Location = New System.Drawing.Point(0, 0)
        Me.cmbPurchasePOS.MaxLength = 30
        Me.cmbPurchasePOS.Name = "cmbPurchasePOS"
        Me.cmbPurchasePOS.Size = New System.Drawing.Size(192, 26)
        Me.cmbPurchasePOS.TabIndex = 1
        Me.cmbPurchasePOS.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.cmbSRateDecimal)
        Me.Panel8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel8.Location = New System.Drawing.Point(840, 253)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(125, 28)
        Me.Panel8.TabIndex = 29
        Me.Panel8.TabStop = True
        '
        'cmbSRateDecimal
        '
        Me.cmbSRateDecimal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSRateDecimal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSRateDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSRateDecimal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSRateDecimal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSRateDecimal.FormattingEnabled = True
        Me.cmbSRateDecimal.Items.AddRange(New Object() {"2", "3", "4"})
        Me.cmbSRateDecimal.Location = New System.Drawing.Point(0, 0)
        Me.cmbSRateDecimal.MaxLength = 10
        Me.cmbSRateDecimal.Name = "cmbSRateDecimal"
        Me.cmbSRateDecimal.Size = New System.Drawing.Size(123, 27)
        Me.cmbSRateDecimal.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(709, 258)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 19)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = "S.Rate Decimals :"
        '
        'Panel33
        '
        Me.Panel33.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.cmbBillHeader)
        Me.Panel33.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel33.Location = New System.Drawing.Point(210, 283)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(125, 28)
        Me.Panel33.TabIndex = 30
        Me.Panel33.TabStop = True
        '
        'cmbBillHeader
        '
        Me.cmbBillHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBillHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillHeader.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBillHeader.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBillHeader.FormattingEnabled = True
        Me.cmbBillHeader.Items.AddRange(New Object() {"INVOICE", "TAX INVOICE", "BILL OF SUPPLY"})
        Me.cmbBillHeader.Location = New System.Drawing.Point(0, 0)
        Me.cmbBillHeader.MaxLength = 10
        Me.cmbBillHeader.Name = "cmbBillHeader"
        Me.cmbBillHeader.Size = New System.Drawing.Size(123, 27)
        Me.cmbBillHeader.TabIndex = 7
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(112, 287)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(89, 19)
        Me.Label54.TabIndex = 136
        Me.Label54.Text = "Bill Header :"
        '
        'Panel32
        '
        Me.Panel32.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.cmbPRateDecimal)
        Me.Panel32.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel32.Location = New System.Drawing.Point(556, 253)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(125, 28)
        Me.Panel32.TabIndex = 28
        Me.Panel32.TabStop = True
        '
        'cmbPRateDecimal
        '
        Me.cmbPRateDecimal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPRateDecimal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPRateDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPRateDecimal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPRateDecimal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPRateDecimal.FormattingEnabled = True
        Me.cmbPRateDecimal.Items.AddRange(New Object() {"2", "3", "4"})
        Me.cmbPRateDecimal.Location = New System.Drawing.Point(0, 0)
        Me.cmbPRateDecimal.MaxLength = 10
        Me.cmbPRateDecimal.Name = "cmbPRateDecimal"
        Me.cmbPRateDecimal.Size = New System.Drawing.Size(123, 27)
        Me.cmbPRateDecimal.TabIndex = 7
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(425, 258)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(121, 19)
        Me.Label53.TabIndex = 134
        Me.Label53.Text = "P.Rate Decimals :"
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label34.Location = New System.Drawing.Point(820, 354)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(145, 17)
        Me.Label34.TabIndex = 110
        Me.Label34.Text = "Note : P.C=Profit Column"
        '
        'Panel31
        '
        Me.Panel31.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.cmbDiscountPercent)
        Me.Panel31.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel31.Location = New System.Drawing.Point(210, 254)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(125, 27)
        Me.Panel31.TabIndex = 27
        Me.Panel31.TabStop = True
        '
        'cmbDiscountPercent
        '
        Me.cmbDiscountPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbDiscountPercent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDiscountPercent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDiscountPercent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDiscountPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiscountPercent.FormattingEnabled = True
        Me.cmbDiscountPercent.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbDiscountPercent.Location = New System.Drawing.Point(0, 0)
        Me.cmbDiscountPercent.MaxLength = 10
        Me.cmbDiscountPercent.Name = "cmbDiscountPercent"
        Me.cmbDiscountPercent.Size = New System.Drawing.Size(123, 27)
        Me.cmbDiscountPercent.TabIndex = 14
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(25, 258)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(176, 19)
        Me.Label45.TabIndex = 132
        Me.Label45.Text = "Item Discount In Percent :"
        '
        'Panel30
        '
        Me.Panel30.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.cmbAutoURD)
        Me.Panel30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel30.Location = New System.Drawing.Point(840, 223)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(125, 27)
        Me.Panel30.TabIndex = 26
        Me.Panel30.TabStop = True
        '
        'cmbAutoURD
        '
        Me.cmbAutoURD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoURD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoURD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoURD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoURD.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoURD.FormattingEnabled = True
        Me.cmbAutoURD.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAutoURD.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoURD.MaxLength = 10
        Me.cmbAutoURD.Name = "cmbAutoURD"
        Me.cmbAutoURD.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoURD.TabIndex = 14
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(689, 227)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(143, 19)
        Me.Label44.TabIndex = 130
        Me.Label44.Text = "Auto URD Purchase :"
        '
        'Panel29
        '
        Me.Panel29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.cmbQtyOnRate)
        Me.Panel29.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel29.Location = New System.Drawing.Point(556, 223)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(125, 27)
        Me.Panel29.TabIndex = 25
        Me.Panel29.TabStop = True
        '
        'cmbQtyOnRate
        '
        Me.cmbQtyOnRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbQtyOnRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbQtyOnRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQtyOnRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbQtyOnRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbQtyOnRate.FormattingEnabled = True
        Me.cmbQtyOnRate.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbQtyOnRate.Location = New System.Drawing.Point(0, 0)
        Me.cmbQtyOnRate.MaxLength = 10
        Me.cmbQtyOnRate.Name = "cmbQtyOnRate"
        Me.cmbQtyOnRate.Size = New System.Drawing.Size(123, 27)
        Me.cmbQtyOnRate.TabIndex = 14
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbAutoItemCode)
        Me.Panel7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(556, 283)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(125, 27)
        Me.Panel7.TabIndex = 31
        Me.Panel7.TabStop = True
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(428, 227)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(118, 19)
        Me.Label43.TabIndex = 128
        Me.Label43.Text = "Set Qty on Rate :"
        '
        'Panel28
        '
        Me.Panel28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.cmbVATBifur)
        Me.Panel28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel28.Location = New System.Drawing.Point(210, 223)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(125, 27)
        Me.Panel28.TabIndex = 24
        Me.Panel28.TabStop = True
        '
        'cmbVATBifur
        '
        Me.cmbVATBifur.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbVATBifur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVATBifur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVATBifur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVATBifur.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVATBifur.FormattingEnabled = True
        Me.cmbVATBifur.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbVATBifur.Location = New System.Drawing.Point(0, 0)
        Me.cmbVATBifur.MaxLength = 10
        Me.cmbVATBifur.Name = "cmbVATBifur"
        Me.cmbVATBifur.Size = New System.Drawing.Size(123, 27)
        Me.cmbVATBifur.TabIndex = 14
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(87, 227)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(114, 19)
        Me.Label42.TabIndex = 126
        Me.Label42.Text = "Tax Bifurcation :"
        '
        'Panel27
        '
        Me.Panel27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.cmbStockAlert)
        Me.Panel27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel27.Location = New System.Drawing.Point(840, 193)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(125, 27)
        Me.Panel27.TabIndex = 23
        Me.Panel27.TabStop = True
        '
        'cmbStockAlert
        '
        Me.cmbStockAlert.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbStockAlert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbStockAlert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStockAlert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbStockAlert.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStockAlert.FormattingEnabled = True
        Me.cmbStockAlert.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbStockAlert.Location = New System.Drawing.Point(0, 0)
        Me.cmbStockAlert.MaxLength = 10
        Me.cmbStockAlert.Name = "cmbStockAlert"
        Me.cmbStockAlert.Size = New System.Drawing.Size(123, 27)
        Me.cmbStockAlert.TabIndex = 14
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(686, 197)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(146, 19)
        Me.Label41.TabIndex = 124
        Me.Label41.Text = "Stock Alert (Invoice) :"
        '
        'Panel26
        '
        Me.Panel26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.cmbPurchaseMode)
        Me.Panel26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel26.Location = New System.Drawing.Point(556, 164)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(125, 27)
        Me.Panel26.TabIndex = 19
        Me.Panel26.TabStop = True
        '
        'cmbPurchaseMode
        '
        Me.cmbPurchaseMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPurchaseMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPurchaseMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPurchaseMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPurchaseMode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPurchaseMode.FormattingEnabled = True
        Me.cmbPurchaseMode.Items.AddRange(New Object() {"Normal", "Normal2", "Fast", "Fast2", "Agile"})
        Me.cmbPurchaseMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbPurchaseMode.MaxLength = 10
        Me.cmbPurchaseMode.Name = "cmbPurchaseMode"
        Me.cmbPurchaseMode.Size = New System.Drawing.Size(123, 27)
        Me.cmbPurchaseMode.TabIndex = 14
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(430, 168)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(116, 19)
        Me.Label40.TabIndex = 122
        Me.Label40.Text = "Purchase mode :"
        '
        'Panel25
        '
        Me.Panel25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.cmbAutoRoundOff)
        Me.Panel25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel25.Location = New System.Drawing.Point(556, 193)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(125, 27)
        Me.Panel25.TabIndex = 22
        Me.Panel25.TabStop = True
        '
        'cmbAutoRoundOff
        '
        Me.cmbAutoRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoRoundOff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoRoundOff.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoRoundOff.FormattingEnabled = True
        Me.cmbAutoRoundOff.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAutoRoundOff.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoRoundOff.MaxLength = 10
        Me.cmbAutoRoundOff.Name = "cmbAutoRoundOff"
        Me.cmbAutoRoundOff.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoRoundOff.TabIndex = 14
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(430, 198)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(116, 19)
        Me.Label39.TabIndex = 120
        Me.Label39.Text = "Auto Round Off :"
        '
        'Panel24
        '
        Me.Panel24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.cmbAutoNewInvoice)
        Me.Panel24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel24.Location = New System.Drawing.Point(210, 194)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(125, 27)
        Me.Panel24.TabIndex = 21
        Me.Panel24.TabStop = True
        '
        'cmbAutoNewInvoice
        '
        Me.cmbAutoNewInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoNewInvoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoNewInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoNewInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoNewInvoice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoNewInvoice.FormattingEnabled = True
        Me.cmbAutoNewInvoice.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAutoNewInvoice.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoNewInvoice.MaxLength = 10
        Me.cmbAutoNewInvoice.Name = "cmbAutoNewInvoice"
        Me.cmbAutoNewInvoice.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoNewInvoice.TabIndex = 14
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(71, 197)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(130, 19)
        Me.Label38.TabIndex = 118
        Me.Label38.Text = "Auto New Incoive :"
        '
        'Panel23
        '
        Me.Panel23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.cmbSOHead)
        Me.Panel23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel23.Location = New System.Drawing.Point(840, 164)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(125, 27)
        Me.Panel23.TabIndex = 20
        Me.Panel23.TabStop = True
        '
        'cmbSOHead
        '
        Me.cmbSOHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSOHead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSOHead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSOHead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSOHead.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSOHead.FormattingEnabled = True
        Me.cmbSOHead.Items.AddRange(New Object() {"JOB ORDER", "SALES ORDER"})
        Me.cmbSOHead.Location = New System.Drawing.Point(0, 0)
        Me.cmbSOHead.MaxLength = 10
        Me.cmbSOHead.Name = "cmbSOHead"
        Me.cmbSOHead.Size = New System.Drawing.Size(123, 27)
        Me.cmbSOHead.Sorted = True
        Me.cmbSOHead.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(704, 168)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(128, 19)
        Me.Label37.TabIndex = 116
        Me.Label37.Text = "Sales | Job Order :"
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbBillMode)
        Me.Panel22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(210, 164)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(125, 27)
        Me.Panel22.TabIndex = 18
        Me.Panel22.TabStop = True
        '
        'cmbBillMode
        '
        Me.cmbBillMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBillMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBillMode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBillMode.FormattingEnabled = True
        Me.cmbBillMode.Items.AddRange(New Object() {"Normal", "Normal2", "Fast", "Fast2", "Agile"})
        Me.cmbBillMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbBillMode.MaxLength = 10
        Me.cmbBillMode.Name = "cmbBillMode"
        Me.cmbBillMode.Size = New System.Drawing.Size(123, 27)
        Me.cmbBillMode.TabIndex = 14
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(123, 168)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(78, 19)
        Me.Label36.TabIndex = 114
        Me.Label36.Text = "Bill mode :"
        '
        'Panel21
        '
        Me.Panel21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.cmbShowZeroStock)
        Me.Panel21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel21.Location = New System.Drawing.Point(840, 134)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(125, 27)
        Me.Panel21.TabIndex = 17
        Me.Panel21.TabStop = True
        '
        'cmbShowZeroStock
        '
        Me.cmbShowZeroStock.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbShowZeroStock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShowZeroStock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShowZeroStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbShowZeroStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShowZeroStock.FormattingEnabled = True
        Me.cmbShowZeroStock.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbShowZeroStock.Location = New System.Drawing.Point(0, 0)
        Me.cmbShowZeroStock.MaxLength = 10
        Me.cmbShowZeroStock.Name = "cmbShowZeroStock"
        Me.cmbShowZeroStock.Size = New System.Drawing.Size(123, 27)
        Me.cmbShowZeroStock.TabIndex = 14
        '
        'Label35
        '
        Me.Label35.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(712, 137)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 19)
        Me.Label35.TabIndex = 112
        Me.Label35.Text = "Show zero stock :"
        '
        'Panel19
        '
        Me.Panel19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.cmbAutoQty)
        Me.Panel19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel19.Location = New System.Drawing.Point(556, 134)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(125, 27)
        Me.Panel19.TabIndex = 16
        Me.Panel19.TabStop = True
        '
        'cmbAutoQty
        '
        Me.cmbAutoQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoQty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoQty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoQty.FormattingEnabled = True
        Me.cmbAutoQty.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbAutoQty.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoQty.MaxLength = 10
        Me.cmbAutoQty.Name = "cmbAutoQty"
        Me.cmbAutoQty.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoQty.Sorted = True
        Me.cmbAutoQty.TabIndex = 3
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(382, 137)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(164, 19)
        Me.Label31.TabIndex = 109
        Me.Label31.Text = "Auto sales quantity (1) :"
        '
        'Panel18
        '
        Me.Panel18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.cmbEstHead)
        Me.Panel18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel18.Location = New System.Drawing.Point(210, 134)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(125, 27)
        Me.Panel18.TabIndex = 15
        Me.Panel18.TabStop = True
        '
        'cmbEstHead
        '
        Me.cmbEstHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbEstHead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbEstHead.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstHead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbEstHead.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstHead.FormattingEnabled = True
        Me.cmbEstHead.Items.AddRange(New Object() {"ESTIMATE", "QUOTATION"})
        Me.cmbEstHead.Location = New System.Drawing.Point(0, 0)
        Me.cmbEstHead.MaxLength = 10
        Me.cmbEstHead.Name = "cmbEstHead"
        Me.cmbEstHead.Size = New System.Drawing.Size(123, 27)
        Me.cmbEstHead.Sorted = True
        Me.cmbEstHead.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(47, 137)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(154, 19)
        Me.Label29.TabIndex = 107
        Me.Label29.Text = "Estimate | Quotation :"
        '
        'Panel17
        '
        Me.Panel17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.cmbAutoSaveCustomer)
        Me.Panel17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel17.Location = New System.Drawing.Point(840, 104)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(125, 28)
        Me.Panel17.TabIndex = 14
        Me.Panel17.TabStop = True
        '
        'cmbAutoSaveCustomer
        '
        Me.cmbAutoSaveCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoSaveCustomer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoSaveCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoSaveCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoSaveCustomer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoSaveCustomer.FormattingEnabled = True
        Me.cmbAutoSaveCustomer.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbAutoSaveCustomer.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoSaveCustomer.MaxLength = 10
        Me.cmbAutoSaveCustomer.Name = "cmbAutoSaveCustomer"
        Me.cmbAutoSaveCustomer.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoSaveCustomer.TabIndex = 14
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(686, 105)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(145, 19)
        Me.Label28.TabIndex = 105
        Me.Label28.Text = "Auto save customer :"
        '
        'Panel16
        '
        Me.Panel16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.cmbPaymentMode)
        Me.Panel16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel16.Location = New System.Drawing.Point(556, 104)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(125, 27)
        Me.Panel16.TabIndex = 13
        Me.Panel16.TabStop = True
        '
        'cmbPaymentMode
        '
        Me.cmbPaymentMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPaymentMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPaymentMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaymentMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPaymentMode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPaymentMode.FormattingEnabled = True
        Me.cmbPaymentMode.Items.AddRange(New Object() {"Bank", "Cash"})
        Me.cmbPaymentMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbPaymentMode.MaxLength = 10
        Me.cmbPaymentMode.Name = "cmbPaymentMode"
        Me.cmbPaymentMode.Size = New System.Drawing.Size(123, 27)
        Me.cmbPaymentMode.Sorted = True
        Me.cmbPaymentMode.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(433, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(113, 19)
        Me.Label27.TabIndex = 103
        Me.Label27.Text = "Payment mode :"
        '
        'Panel15
        '
        Me.Panel15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.cmbPricingMode)
        Me.Panel15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel15.Location = New System.Drawing.Point(210, 104)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(125, 28)
        Me.Panel15.TabIndex = 12
        Me.Panel15.TabStop = True
        '
        'cmbPricingMode
        '
        Me.cmbPricingMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPricingMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPricingMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPricingMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPricingMode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPricingMode.FormattingEnabled = True
        Me.cmbPricingMode.Items.AddRange(New Object() {"S. Rate", "MRP"})
        Me.cmbPricingMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbPricingMode.MaxLength = 10
        Me.cmbPricingMode.Name = "cmbPricingMode"
        Me.cmbPricingMode.Size = New System.Drawing.Size(123, 27)
        Me.cmbPricingMode.TabIndex = 7
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(100, 108)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(101, 19)
        Me.Label26.TabIndex = 78
        Me.Label26.Text = "Pricing mode :"
        '
        'Panel14
        '
        Me.Panel14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.cmbCess)
        Me.Panel14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel14.Location = New System.Drawing.Point(840, 74)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(125, 28)
        Me.Panel14.TabIndex = 11
        Me.Panel14.TabStop = True
        '
        'cmbCess
        '
        Me.cmbCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbCess.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCess.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCess.FormattingEnabled = True
        Me.cmbCess.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbCess.Location = New System.Drawing.Point(0, 0)
        Me.cmbCess.MaxLength = 10
        Me.cmbCess.Name = "cmbCess"
        Me.cmbCess.Size = New System.Drawing.Size(123, 27)
        Me.cmbCess.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(735, 78)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 19)
        Me.Label25.TabIndex = 76
        Me.Label25.Text = "Cess Option :"
        '
        'Panel13
        '
        Me.Panel13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.cmbProfitColumn)
        Me.Panel13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel13.Location = New System.Drawing.Point(556, 74)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(125, 28)
        Me.Panel13.TabIndex = 10
        Me.Panel13.TabStop = True
        '
        'cmbProfitColumn
        '
        Me.cmbProfitColumn.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbProfitColumn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbProfitColumn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfitColumn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbProfitColumn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProfitColumn.FormattingEnabled = True
        Me.cmbProfitColumn.Items.AddRange(New Object() {"Yes", "No"})
        Me.cmbProfitColumn.Location = New System.Drawing.Point(0, 0)
        Me.cmbProfitColumn.MaxLength = 10
        Me.cmbProfitColumn.Name = "cmbProfitColumn"
        Me.cmbProfitColumn.Size = New System.Drawing.Size(123, 27)
        Me.cmbProfitColumn.TabIndex = 7
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(417, 76)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(129, 19)
        Me.Label24.TabIndex = 74
        Me.Label24.Text = "P.C in transaction :"
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.cmbAutoAmount)
        Me.Panel12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel12.Location = New System.Drawing.Point(210, 74)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(125, 28)
        Me.Panel12.TabIndex = 9
        Me.Panel12.TabStop = True
        '
        'cmbAutoAmount
        '
        Me.cmbAutoAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbAutoAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAutoAmount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAutoAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAutoAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutoAmount.FormattingEnabled = True
        Me.cmbAutoAmount.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbAutoAmount.Location = New System.Drawing.Point(0, 0)
        Me.cmbAutoAmount.MaxLength = 10
        Me.cmbAutoAmount.Name = "cmbAutoAmount"
        Me.cmbAutoAmount.Size = New System.Drawing.Size(123, 27)
        Me.cmbAutoAmount.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(7, 78)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(194, 19)
        Me.Label23.TabIndex = 72
        Me.Label23.Text = "Auto generate amount paid :"
        '
        'Panel11
        '
        Me.Panel11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.cmbQtyDecimal)
        Me.Panel11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel11.Location = New System.Drawing.Point(840, 44)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(125, 28)
        Me.Panel11.TabIndex = 8
        Me.Panel11.TabStop = True
        '
        'cmbQtyDecimal
        '
        Me.cmbQtyDecimal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbQtyDecimal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbQtyDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQtyDecimal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbQtyDecimal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbQtyDecimal.FormattingEnabled = True
        Me.cmbQtyDecimal.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cmbQtyDecimal.Location = New System.Drawing.Point(0, 0)
        Me.cmbQtyDecimal.MaxLength = 10
        Me.cmbQtyDecimal.Name = "cmbQtyDecimal"
        Me.cmbQtyDecimal.Size = New System.Drawing.Size(123, 27)
        Me.cmbQtyDecimal.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(697, 47)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(135, 19)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "Quantity decimals :"
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cmbMinimize)
        Me.Panel10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(556, 44)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(125, 28)
        Me.Panel10.TabIndex = 7
        Me.Panel10.TabStop = True
        '
        'cmbMinimize
        '
        Me.cmbMinimize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbMinimize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMinimize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMinimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMinimize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMinimize.FormattingEnabled = True
        Me.cmbMinimize.Items.AddRange(New Object() {"No", "Yes"})
        Me.cmbMinimize.Location = New System.Drawing.Point(0, 0)
        Me.cmbMinimize.MaxLength = 10
        Me.cmbMinimize.Name = "cmbMinimize"
        Me.cmbMinimize.Size = New System.Drawing.Size(123, 27)
        Me.cmbMinimize.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(423, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(123, 19)
        Me.Label21.TabIndex = 68
        Me.Label21.Text = "Minimize screen :"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(72, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 19)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Default customer :"
        '
        'txtDefaultCustomer
        '
        Me.txtDefaultCustomer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDefaultCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDefaultCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultCustomer.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultCustomer.Location = New System.Drawing.Point(210, 44)
        Me.txtDefaultCustomer.MaxLength = 30
        Me.txtDefaultCustomer.Name = "txtDefaultCustomer"
        Me.txtDefaultCustomer.Size = New System.Drawing.Size(194, 27)
        Me.txtDefaultCustomer.TabIndex = 6
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbOutputVat)
        Me.Panel9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel9.Location = New System.Drawing.Point(556, 13)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(125, 29)
        Me.Panel9.TabIndex = 1
        Me.Panel9.TabStop = True
        '
        'cmbOutputVat
        '
        Me.cmbOutputVat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbOutputVat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbOutputVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutputVat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbOutputVat.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOutputVat.FormattingEnabled = True
        Me.cmbOutputVat.Items.AddRange(New Object() {"Inclusive", "Exclusive", "COT"})
        Me.cmbOutputVat.Location = New System.Drawing.Point(0, 0)
        Me.cmbOutputVat.MaxLength = 10
        Me.cmbOutputVat.Name = "cmbOutputVat"
        Me.cmbOutputVat.Size = New System.Drawing.Size(123, 27)
        Me.cmbOutputVat.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(414, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 19)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Sales Tax method :"
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbcur)
        Me.Panel6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(840, 13)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(124, 29)
        Me.Panel6.TabIndex = 2
        Me.Panel6.TabStop = True
        '
        'cmbcur
        '
        Me.cmbcur.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbcur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbcur.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcur.FormattingEnabled = True
        Me.cmbcur.Items.AddRange(New Object() {"$", "£", "¥", "€", "Rs", "Qr"})
        Me.cmbcur.Location = New System.Drawing.Point(0, 0)
        Me.cmbcur.MaxLength = 10
        Me.cmbcur.Name = "cmbcur"
        Me.cmbcur.Size = New System.Drawing.Size(122, 27)
        Me.cmbcur.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbInputVAT)
        Me.Panel5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(210, 12)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(125, 29)
        Me.Panel5.TabIndex = 0
        Me.Panel5.TabStop = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(758, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 19)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Currency :"
        '
        'Label60
        '
        Me.Label60.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(403, 345)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(143, 19)
        Me.Label60.TabIndex = 231
        Me.Label60.Text = "Print Saved Amount :"
        '
        'TabPrefix
        '
        Me.TabPrefix.BackColor = System.Drawing.Color.BurlyWood
        Me.TabPrefix.Controls.Add(Me.cmdSavePreFix)
        Me.TabPrefix.Controls.Add(Me.GroupBox8)
        Me.TabPrefix.Location = New System.Drawing.Point(4, 22)
        Me.TabPrefix.Name = "TabPrefix"
        Me.TabPrefix.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPrefix.Size = New System.Drawing.Size(993, 533)
        Me.TabPrefix.TabIndex = 2
        Me.TabPrefix.Text = "Prefix Settings"
        '
        'cmdSavePreFix
        '
        Me.cmdSavePreFix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSavePreFix.BackColor = System.Drawing.Color.Transparent
        Me.cmdSavePreFix.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSavePreFix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSavePreFix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePreFix.Location = New System.Drawing.Point(447, 474)
        Me.cmdSavePreFix.Name = "cmdSavePreFix"
        Me.cmdSavePreFix.Size = New System.Drawing.Size(99, 32)
        Me.cmdSavePreFix.TabIndex = 48
        Me.cmdSavePreFix.Text = "Save"
        Me.cmdSavePreFix.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtSrvPrefix)
        Me.GroupBox8.Controls.Add(Me.Label58)
        Me.GroupBox8.Controls.Add(Me.txtTfrOutPrefix)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.txtPaymentPrefix)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.txtReceiptPrefix)
        Me.GroupBox8.Controls.Add(Me.Label51)
        Me.GroupBox8.Controls.Add(Me.txtSOPrefix)
        Me.GroupBox8.Controls.Add(Me.Label50)
        Me.GroupBox8.Controls.Add(Me.txtPOPrefix)
        Me.GroupBox8.Controls.Add(Me.Label49)
        Me.GroupBox8.Controls.Add(Me.txtSRPrefix)
        Me.GroupBox8.Controls.Add(Me.Label48)
        Me.GroupBox8.Controls.Add(Me.txtEstPrefix)
        Me.GroupBox8.Controls.Add(Me.Label47)
        Me.GroupBox8.Controls.Add(Me.txtInvoicePrefix)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Location = New System.Drawing.Point(255, 19)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(476, 334)
        Me.GroupBox8.TabIndex = 47
        Me.GroupBox8.TabStop = False
        '
        'txtSrvPrefix
        '
        Me.txtSrvPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSrvPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSrvPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSrvPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSrvPrefix.Location = New System.Drawing.Point(274, 283)
        Me.txtSrvPrefix.MaxLength = 3
        Me.txtSrvPrefix.Name = "txtSrvPrefix"
        Me.txtSrvPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtSrvPrefix.TabIndex = 8
        '
        'Label58
        '
        Me.Label58.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(97, 285)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(149, 19)
        Me.Label58.TabIndex = 62
        Me.Label58.Text = "Service Intake PreFix :"
        '
        'txtTfrOutPrefix
        '
        Me.txtTfrOutPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTfrOutPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTfrOutPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTfrOutPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTfrOutPrefix.Location = New System.Drawing.Point(274, 250)
        Me.txtTfrOutPrefix.MaxLength = 3
        Me.txtTfrOutPrefix.Name = "txtTfrOutPrefix"
        Me.txtTfrOutPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtTfrOutPrefix.TabIndex = 7
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(105, 252)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(141, 19)
        Me.Label55.TabIndex = 60
        Me.Label55.Text = "Transfer Out PreFix :"
        '
        'txtPaymentPrefix
        '
        Me.txtPaymentPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPaymentPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPaymentPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaymentPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaymentPrefix.Location = New System.Drawing.Point(274, 217)
        Me.txtPaymentPrefix.MaxLength = 3
        Me.txtPaymentPrefix.Name = "txtPaymentPrefix"
        Me.txtPaymentPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtPaymentPrefix.TabIndex = 7
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(130, 219)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(116, 19)
        Me.Label52.TabIndex = 58
        Me.Label52.Text = "Payment PreFix :"
        '
        'txtReceiptPrefix
        '
        Me.txtReceiptPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtReceiptPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtReceiptPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReceiptPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptPrefix.Location = New System.Drawing.Point(274, 184)
        Me.txtReceiptPrefix.MaxLength = 3
        Me.txtReceiptPrefix.Name = "txtReceiptPrefix"
        Me.txtReceiptPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtReceiptPrefix.TabIndex = 6
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(137, 186)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(109, 19)
        Me.Label51.TabIndex = 56
        Me.Label51.Text = "Receipt PreFix :"
        '
        'txtSOPrefix
        '
        Me.txtSOPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSOPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSOPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSOPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSOPrefix.Location = New System.Drawing.Point(274, 151)
        Me.txtSOPrefix.MaxLength = 3
        Me.txtSOPrefix.Name = "txtSOPrefix"
        Me.txtSOPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtSOPrefix.TabIndex = 5
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(111, 153)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(135, 19)
        Me.Label50.TabIndex = 54
        Me.Label50.Text = "Sales Order PreFix :"
        '
        'txtPOPrefix
        '
        Me.txtPOPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPOPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPOPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPOPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPOPrefix.Location = New System.Drawing.Point(274, 118)
        Me.txtPOPrefix.MaxLength = 3
        Me.txtPOPrefix.Name = "txtPOPrefix"
        Me.txtPOPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtPOPrefix.TabIndex = 4
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(86, 120)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(160, 19)
        Me.Label49.TabIndex = 52
        Me.Label49.Text = "Purchase Order PreFix :"
        '
        'txtSRPrefix
        '
        Me.txtSRPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSRPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSRPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSRPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSRPrefix.Location = New System.Drawing.Point(274, 85)
        Me.txtSRPrefix.MaxLength = 3
        Me.txtSRPrefix.Name = "txtSRPrefix"
        Me.txtSRPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtSRPrefix.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(112, 87)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(134, 19)
        Me.Label48.TabIndex = 50
        Me.Label48.Text = "Credit Note PreFix :"
        '
        'txtEstPrefix
        '
        Me.txtEstPrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtEstPrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEstPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEstPrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEstPrefix.Location = New System.Drawing.Point(274, 52)
        Me.txtEstPrefix.MaxLength = 3
        Me.txtEstPrefix.Name = "txtEstPrefix"
        Me.txtEstPrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtEstPrefix.TabIndex = 2
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(50, 54)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(196, 19)
        Me.Label47.TabIndex = 48
        Me.Label47.Text = "Estimate / Quotation PreFix :"
        '
        'txtInvoicePrefix
        '
        Me.txtInvoicePrefix.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtInvoicePrefix.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtInvoicePrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvoicePrefix.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoicePrefix.Location = New System.Drawing.Point(274, 19)
        Me.txtInvoicePrefix.MaxLength = 3
        Me.txtInvoicePrefix.Name = "txtInvoicePrefix"
        Me.txtInvoicePrefix.Size = New System.Drawing.Size(81, 27)
        Me.txtInvoicePrefix.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(140, 21)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(106, 19)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "Invoice PreFix :"
        '
        'setbill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(999, 595)
        Me.Controls.Add(Me.TabSetting)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "setbill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SETTINGS"
        Me.TabSetting.ResumeLayout(False)
        Me.TabPS.ResumeLayout(False)
        Me.TabPS.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TabAS.ResumeLayout(False)
        Me.TabAS.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TabPrefix.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
