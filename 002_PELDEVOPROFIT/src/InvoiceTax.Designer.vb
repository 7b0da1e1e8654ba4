Partial Class InvoiceTax
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgbill = New System.Windows.Forms.DataGridView()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lblbillno = New System.Windows.Forms.Label()
        Me.lblBillType = New System.Windows.Forms.Label()
        Me.cmbname = New System.Windows.Forms.ComboBox()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.lblcn = New System.Windows.Forms.Label()
        Me.txtcontact = New System.Windows.Forms.TextBox()
        Me.lblname = New System.Windows.Forms.Label()
        Me.cmbdc = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAmountPaid = New System.Windows.Forms.TextBox()
        Me.dgAdd = New System.Windows.Forms.DataGridView()
        Me.dgDeduct = New System.Windows.Forms.DataGridView()
        Me.lbllblbar = New System.Windows.Forms.Label()
        Me.txtDiscAll = New System.Windows.Forms.TextBox()
        Me.lblGrdTotal = New System.Windows.Forms.Label()
        Me.lblGrdBar = New System.Windows.Forms.Label()
        Me.lblDiscBar2 = New System.Windows.Forms.Label()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.chkCust = New System.Windows.Forms.CheckBox()
        Me.TabBill = New System.Windows.Forms.TabControl()
        Me.TbBill = New System.Windows.Forms.TabPage()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ChkSendSMS = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GrpAmountPaid = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBankPaid = New System.Windows.Forms.TextBox()
        Me.chkSendOwner = New System.Windows.Forms.CheckBox()
        Me.cmdDue = New System.Windows.Forms.Button()
        Me.grpExisting = New System.Windows.Forms.GroupBox()
        Me.FolderExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtRefNumber = New System.Windows.Forms.TextBox()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblNr = New System.Windows.Forms.Label()
        Me.txtNr = New System.Windows.Forms.TextBox()
        Me.cmdLoadContact = New System.Windows.Forms.Button()
        Me.lblDiscBar = New System.Windows.Forms.Label()
        Me.txtDiscAllPercent = New System.Windows.Forms.TextBox()
        Me.cmdProfit = New System.Windows.Forms.Button()
        Me.chkAutoAmount = New System.Windows.Forms.CheckBox()
        Me.lblDgFont = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.colItemTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItemAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPS = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colItemDiscPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemSRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmbPriceMode = New System.Windows.Forms.ComboBox()
        Me.lblTotRate = New System.Windows.Forms.Label()
        Me.lblDiscTotal = New System.Windows.Forms.Label()
        Me.lblVat = New System.Windows.Forms.Label()
        Me.lblPAmount = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbTopic = New System.Windows.Forms.ComboBox()
        Me.PrintDocumentBill = New System.Drawing.Printing.PrintDocument()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grpMembership = New System.Windows.Forms.GroupBox()
        Me.txtMembership = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmdViewCardPoints = New System.Windows.Forms.Button()
        Me.txtRedeem = New System.Windows.Forms.TextBox()
        Me.chkRedeem = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPointsStock = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblRedeem = New System.Windows.Forms.Label()
        Me.cmdGenContact = New System.Windows.Forms.Button()
        Me.chkRoundOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRe = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbVATMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.cmbBillMode = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbArea = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkShowZeroStock = New System.Windows.Forms.CheckBox()
        Me.cmdDiscountReset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIntraState = New System.Windows.Forms.RadioButton()
        Me.chkInterState = New System.Windows.Forms.RadioButton()
        Me.tabAddressBilling = New System.Windows.Forms.TabControl()
        Me.TabBillingAddress = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtShipAddress = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbShipArea = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmbShipName = New System.Windows.Forms.ComboBox()
        Me.txtShipContact = New System.Windows.Forms.TextBox()
        Me.txtShipTIN = New System.Windows.Forms.TextBox()
        Me.cmdShipLoadContact = New System.Windows.Forms.Button()
        Me.txtShipVehicle = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnShipRoad = New System.Windows.Forms.RadioButton()
        Me.btnShipAir = New System.Windows.Forms.RadioButton()
        Me.btnShipSea = New System.Windows.Forms.RadioButton()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbPOS = New System.Windows.Forms.ComboBox()
        Me.lblReturnBillNumber = New System.Windows.Forms.Label()
        Me.lblReturns = New System.Windows.Forms.Label()
        Me.lblLessReturn = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrderNumber = New System.Windows.Forms.TextBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BWSMSSender1 = New System.ComponentModel.BackgroundWorker()
        Me.BWSMSSender2 = New System.ComponentModel.BackgroundWorker()
        Me.BWSMSSender3 = New System.ComponentModel.BackgroundWorker()
        Me.colBillDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBillItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillParticular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillPAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colItemItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colItemRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBill.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GrpAmountPaid.SuspendLayout()
        Me.grpExisting.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.grpMembership.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.tabAddressBilling.SuspendLayout()
        Me.TabBillingAddress.SuspendLayout()
        Me.TbBill.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgbill
        '
        Me.dgbill.AllowUserToAddRows = False
        Me.dgbill.AllowUserToDeleteRows = False
        Me.dgbill.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgbill.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgbill.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgbill.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgbill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBillDlt, Me.colBillItemCode, Me.colBillParticular, Me.colBillItemSpec, Me.Column4, Me.colBillHSN, Me.colBillQty, Me.colBillUnit, Me.colBillRate, Me.colBillMRP, Me.Column1, Me.colBillDiscount, Me.colBillGross, Me.colBillTax, Me.colBillTaxAmount, Me.colBillCess, Me.colBillCessAmount, Me.colBillAmount, Me.colBillValue, Me.colBillPAmount, Me.colBillPS})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgbill.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgbill.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgbill.EnableHeadersVisualStyles = False
        Me.dgbill.Location = New System.Drawing.Point(0, 0)
        Me.dgbill.Name = "dgbill"
        Me.dgbill.ReadOnly = True
        Me.dgbill.RowHeadersVisible = False
        Me.dgbill.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgbill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgbill.Size = New System.Drawing.Size(1183, 219)
        Me.dgbill.TabIndex = 2
        Me.dgbill.TabStop = False
        Me.dgbill.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.lblhead.Size = New System.Drawing.Size(1189, 38)
        Me.lblhead.TabIndex = 15
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(1052, 653)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 14
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'lblbillno
        '
        Me.lblbillno.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblbillno.AutoSize = True
        Me.lblbillno.BackColor = System.Drawing.Color.Black
        Me.lblbillno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbillno.ForeColor = System.Drawing.Color.Yellow
        Me.lblbillno.Location = New System.Drawing.Point(959, 11)
        Me.lblbillno.Name = "lblbillno"
        Me.lblbillno.Size = New System.Drawing.Size(32, 19)
        Me.lblbillno.TabIndex = 156
        Me.lblbillno.Text = "O..."
        Me.lblbillno.Visible = False
        '
        'lblBillType
        '
        Me.lblBillType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBillType.AutoSize = True
        Me.lblBillType.BackColor = System.Drawing.Color.Black
        Me.lblBillType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillType.ForeColor = System.Drawing.Color.Yellow
        Me.lblBillType.Location = New System.Drawing.Point(818, 11)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.Size = New System.Drawing.Size(96, 19)
        Me.lblBillType.TabIndex = 157
        Me.lblBillType.Text = "SO Number :"
        Me.lblBillType.Visible = False
        '
        'cmbname
        '
        Me.cmbname.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbname.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbname.FormattingEnabled = True
        Me.cmbname.IntegralHeight = False
        Me.cmbname.Location = New System.Drawing.Point(0, 0)
        Me.cmbname.MaxLength = 50
        Me.cmbname.Name = "cmbname"
        Me.cmbname.Size = New System.Drawing.Size(257, 26)
        Me.cmbname.Sorted = True
        Me.cmbname.TabIndex = 0
        '
        'lbladd
        '
        Me.lbladd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbladd.AutoSize = True
        Me.lbladd.BackColor = System.Drawing.Color.Transparent
        Me.lbladd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladd.ForeColor = System.Drawing.Color.Black
        Me.lbladd.Location = New System.Drawing.Point(17, 31)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(65, 18)
        Me.lbladd.TabIndex = 62
        Me.lbladd.Text = "Address :"
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(85, 30)
        Me.txtadd.MaxLength = 100
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(252, 45)
        Me.txtadd.TabIndex = 1
        Me.txtadd.TabStop = False
        '
        'lblcn
        '
        Me.lblcn.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblcn.AutoSize = True
        Me.lblcn.BackColor = System.Drawing.Color.Transparent
        Me.lblcn.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcn.Location = New System.Drawing.Point(162, 68)
        Me.lblcn.Name = "lblcn"
        Me.lblcn.Size = New System.Drawing.Size(116, 18)
        Me.lblcn.TabIndex = 60
        Me.lblcn.Text = "Contact Number :"
        '
        'txtcontact
        '
        Me.txtcontact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtcontact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtcontact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcontact.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontact.Location = New System.Drawing.Point(284, 66)
        Me.txtcontact.MaxLength = 13
        Me.txtcontact.Name = "txtcontact"
        Me.txtcontact.Size = New System.Drawing.Size(242, 26)
        Me.txtcontact.TabIndex = 1
        Me.txtcontact.TabStop = False
        '
        'lblname
        '
        Me.lblname.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblname.AutoSize = True
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.Location = New System.Drawing.Point(156, 41)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(122, 18)
        Me.lblname.TabIndex = 57
        Me.lblname.Text = "*Customer Name :"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbdc
        '
        Me.cmbdc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbdc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbdc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbdc.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdc.FormattingEnabled = True
        Me.cmbdc.Location = New System.Drawing.Point(0, 0)
        Me.cmbdc.MaxLength = 30
        Me.cmbdc.Name = "cmbdc"
        Me.cmbdc.Size = New System.Drawing.Size(257, 26)
        Me.cmbdc.TabIndex = 1
        Me.cmbdc.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(188, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 18)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "Referred By :"
        '
        'txtAmountPaid
        '
        Me.txtAmountPaid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtAmountPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmountPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountPaid.Location = New System.Drawing.Point(55, 16)
        Me.txtAmountPaid.MaxLength = 10
        Me.txtAmountPaid.Name = "txtAmountPaid"
        Me.txtAmountPaid.Size = New System.Drawing.Size(100, 27)
        Me.txtAmountPaid.TabIndex = 1
        Me.txtAmountPaid.Text = "0.00"
        Me.txtAmountPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dgAdd
        '
        Me.dgAdd.AllowUserToAddRows = False
        Me.dgAdd.AllowUserToDeleteRows = False
        Me.dgAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAdd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column16, Me.DataGridViewTextBoxColumn3})
        Me.dgAdd.Location = New System.Drawing.Point(103, 148)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        Me.dgAdd.RowHeadersVisible = False
        Me.dgAdd.Size = New System.Drawing.Size(491, 69)
        Me.dgAdd.TabIndex = 96
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'dgDeduct
        '
        Me.dgDeduct.AllowUserToAddRows = False
        Me.dgDeduct.AllowUserToDeleteRows = False
        Me.dgDeduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDeduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column17, Me.DataGridViewTextBoxColumn4})
        Me.dgDeduct.Location = New System.Drawing.Point(595, 148)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        Me.dgDeduct.RowHeadersVisible = False
        Me.dgDeduct.Size = New System.Drawing.Size(472, 69)
        Me.dgDeduct.TabIndex = 97
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'lbllblbar
        '
        Me.lbllblbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbllblbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbllblbar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllblbar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbllblbar.Location = New System.Drawing.Point(0, 414)
        Me.lbllblbar.Name = "lbllblbar"
        Me.lbllblbar.Size = New System.Drawing.Size(1191, 28)
        Me.lbllblbar.TabIndex = 98
        Me.lbllblbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDiscAll
        '
        Me.txtDiscAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiscAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAll.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAll.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAll.Location = New System.Drawing.Point(346, 415)
        Me.txtDiscAll.MaxLength = 10
        Me.txtDiscAll.Name = "txtDiscAll"
        Me.txtDiscAll.Size = New System.Drawing.Size(79, 27)
        Me.txtDiscAll.TabIndex = 5
        Me.txtDiscAll.TabStop = False
        Me.txtDiscAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrdTotal
        '
        Me.lblGrdTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrdTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblGrdTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrdTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGrdTotal.Location = New System.Drawing.Point(954, 414)
        Me.lblGrdTotal.Name = "lblGrdTotal"
        Me.lblGrdTotal.Size = New System.Drawing.Size(142, 28)
        Me.lblGrdTotal.TabIndex = 100
        Me.lblGrdTotal.Text = "0.00"
        Me.lblGrdTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGrdBar
        '
        Me.lblGrdBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrdBar.AutoSize = True
        Me.lblGrdBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblGrdBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrdBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGrdBar.Location = New System.Drawing.Point(830, 418)
        Me.lblGrdBar.Name = "lblGrdBar"
        Me.lblGrdBar.Size = New System.Drawing.Size(118, 19)
        Me.lblGrdBar.TabIndex = 101
        Me.lblGrdBar.Text = "Grand Total(Rs) :"
        '
        'lblDiscBar2
        '
        Me.lblDiscBar2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar2.AutoSize = True
        Me.lblDiscBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar2.Location = New System.Drawing.Point(142, 419)
        Me.lblDiscBar2.Name = "lblDiscBar2"
        Me.lblDiscBar2.Size = New System.Drawing.Size(97, 19)
        Me.lblDiscBar2.TabIndex = 162
        Me.lblDiscBar2.Text = "Discount : % :"
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRoundOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Red
        Me.txtRoundOff.Location = New System.Drawing.Point(582, 415)
        Me.txtRoundOff.MaxLength = 7
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.Size = New System.Drawing.Size(82, 27)
        Me.txtRoundOff.TabIndex = 5
        Me.txtRoundOff.TabStop = False
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTIN
        '
        Me.lblTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTIN.BackColor = System.Drawing.Color.Transparent
        Me.lblTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIN.Location = New System.Drawing.Point(191, 93)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.Size = New System.Drawing.Size(85, 18)
        Me.lblTIN.TabIndex = 212
        Me.lblTIN.Text = "TIN :"
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(284, 93)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(259, 26)
        Me.txtTIN.TabIndex = 1
        Me.txtTIN.TabStop = False
        '
        'chkCust
        '
        Me.chkCust.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chkCust.AutoSize = True
        Me.chkCust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCust.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCust.Location = New System.Drawing.Point(350, 5)
        Me.chkCust.Name = "chkCust"
        Me.chkCust.Size = New System.Drawing.Size(116, 22)
        Me.chkCust.TabIndex = 2
        Me.chkCust.TabStop = False
        Me.chkCust.Text = "Save Customer"
        Me.chkCust.UseVisualStyleBackColor = True
        '
        'TabBill
        '
        Me.TabBill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabBill.Controls.Add(Me.TbBill)
        Me.TabBill.Controls.Add(Me.TabPage3)
        Me.TabBill.Controls.Add(Me.TabPage4)
        Me.TabBill.Location = New System.Drawing.Point(0, 167)
        Me.TabBill.Name = "TabBill"
        Me.TabBill.SelectedIndex = 0
        Me.TabBill.Size = New System.Drawing.Size(1191, 245)
        Me.TabBill.TabIndex = 2
        Me.TabBill.TabStop = False
        '
        'txtDesc
        '
        Me.txtDesc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.txtDesc.Location = New System.Drawing.Point(898, 10)
        Me.txtDesc.MaxLength = 75
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(240, 34)
        Me.txtDesc.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(778, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 18)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "Item Description :"
        '
        'ChkSendSMS
        '
        Me.ChkSendSMS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ChkSendSMS.AutoSize = True
        Me.ChkSendSMS.Enabled = False
        Me.ChkSendSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkSendSMS.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkSendSMS.Location = New System.Drawing.Point(12, 98)
        Me.ChkSendSMS.Name = "ChkSendSMS"
        Me.ChkSendSMS.Size = New System.Drawing.Size(75, 19)
        Me.ChkSendSMS.TabIndex = 2
        Me.ChkSendSMS.TabStop = False
        Me.ChkSendSMS.Text = "Send SMS"
        Me.ChkSendSMS.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbname)
        Me.Panel1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(284, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 25)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmbTopic)
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(600, 34)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(267, 28)
        Me.Panel2.TabIndex = 0
        Me.Panel2.TabStop = True
        '
        'GrpAmountPaid
        '
        Me.GrpAmountPaid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GrpAmountPaid.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GrpAmountPaid.Controls.Add(Me.txtNr)
        Me.GrpAmountPaid.Controls.Add(Me.txtAmountPaid)
        Me.GrpAmountPaid.Controls.Add(Me.txtBankPaid)
        Me.GrpAmountPaid.Controls.Add(Me.Label15)
        Me.GrpAmountPaid.Controls.Add(Me.Label12)
        Me.GrpAmountPaid.Controls.Add(Me.lblNr)
        Me.GrpAmountPaid.Location = New System.Drawing.Point(39, 604)
        Me.GrpAmountPaid.Name = "GrpAmountPaid"
        Me.GrpAmountPaid.Size = New System.Drawing.Size(542, 50)
        Me.GrpAmountPaid.TabIndex = 3
        Me.GrpAmountPaid.TabStop = False
        Me.GrpAmountPaid.Text = "Amount Paid"
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(156, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 19)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Bank :"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 19)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Cash :"
        '
        'txtBankPaid
        '
        Me.txtBankPaid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBankPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBankPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankPaid.Location = New System.Drawing.Point(207, 16)
        Me.txtBankPaid.MaxLength = 10
        Me.txtBankPaid.Name = "txtBankPaid"
        Me.txtBankPaid.Size = New System.Drawing.Size(100, 27)
        Me.txtBankPaid.TabIndex = 2
        Me.txtBankPaid.Text = "0.00"
        Me.txtBankPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSendOwner
        '
        Me.chkSendOwner.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkSendOwner.AutoSize = True
        Me.chkSendOwner.Enabled = False
        Me.chkSendOwner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSendOwner.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendOwner.Location = New System.Drawing.Point(12, 119)
        Me.chkSendOwner.Name = "chkSendOwner"
        Me.chkSendOwner.Size = New System.Drawing.Size(128, 19)
        Me.chkSendOwner.TabIndex = 2
        Me.chkSendOwner.TabStop = False
        Me.chkSendOwner.Text = "Send SMS to Owner"
        Me.chkSendOwner.UseVisualStyleBackColor = True
        '
        'cmdDue
        '
        Me.cmdDue.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdDue.BackColor = System.Drawing.Color.Transparent
        Me.cmdDue.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDue.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDue.ForeColor = System.Drawing.Color.Black
        Me.cmdDue.Location = New System.Drawing.Point(11, 25)
        Me.cmdDue.Name = "cmdDue"
        Me.cmdDue.Size = New System.Drawing.Size(79, 27)
        Me.cmdDue.TabIndex = 145
        Me.cmdDue.Text = "View"
        Me.cmdDue.UseVisualStyleBackColor = False
        '
        'grpExisting
        '
        Me.grpExisting.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpExisting.Controls.Add(Me.cmdDue)
        Me.grpExisting.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExisting.ForeColor = System.Drawing.Color.Maroon
        Me.grpExisting.Location = New System.Drawing.Point(546, 41)
        Me.grpExisting.Name = "grpExisting"
        Me.grpExisting.Size = New System.Drawing.Size(103, 57)
        Me.grpExisting.TabIndex = 147
        Me.grpExisting.TabStop = False
        Me.grpExisting.Text = "Existing A/C"
        Me.grpExisting.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.txtRefNumber)
        Me.TabPage3.Controls.Add(Me.txtOrderNumber)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Panel2)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.txtNote)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1183, 219)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Note"
        '
        'txtNote
        '
        Me.txtNote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(225, 117)
        Me.txtNote.MaxLength = 150
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(717, 50)
        Me.txtNote.TabIndex = 4
        Me.txtNote.TabStop = False
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(222, 95)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 19)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "Note :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = False
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(223, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(300, 15)
        Me.Label17.TabIndex = 124
        Me.Label17.Text = "*The note will join Footer in the print copy."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(221, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 19)
        Me.Label18.TabIndex = 125
        Me.Label18.Text = "Ref. No. :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtRefNumber
        '
        Me.txtRefNumber.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtRefNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRefNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRefNumber.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRefNumber.ForeColor = System.Drawing.Color.Black
        Me.txtRefNumber.Location = New System.Drawing.Point(225, 34)
        Me.txtRefNumber.MaxLength = 10
        Me.txtRefNumber.Name = "txtRefNumber"
        Me.txtRefNumber.Size = New System.Drawing.Size(163, 27)
        Me.txtRefNumber.TabIndex = 127
        Me.txtRefNumber.TabStop = False
        '
        'dtDate
        '
        Me.dtDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtDate.Checked = False
        Me.dtDate.CustomFormat = "dd MMMM yyyy hh:mm:ss tt"
        Me.dtDate.Enabled = False
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(133, 6)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.ShowCheckBox = True
        Me.dtDate.ShowUpDown = True
        Me.dtDate.Size = New System.Drawing.Size(280, 27)
        Me.dtDate.TabIndex = 158
        Me.dtDate.TabStop = False
        '
        'lblNr
        '
        Me.lblNr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNr.AutoSize = True
        Me.lblNr.BackColor = System.Drawing.Color.Transparent
        Me.lblNr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblNr.Location = New System.Drawing.Point(313, 20)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(54, 19)
        Me.lblNr.TabIndex = 26
        Me.lblNr.Text = "Nrrtn. :"
        '
        'txtNr
        '
        Me.txtNr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.txtNr.Location = New System.Drawing.Point(369, 16)
        Me.txtNr.MaxLength = 50
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(167, 27)
        Me.txtNr.TabIndex = 25
        '
        'cmdLoadContact
        '
        Me.cmdLoadContact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdLoadContact.BackColor = System.Drawing.Color.Transparent
        Me.cmdLoadContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdLoadContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoadContact.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadContact.Location = New System.Drawing.Point(525, 66)
        Me.cmdLoadContact.Name = "cmdLoadContact"
        Me.cmdLoadContact.Size = New System.Drawing.Size(18, 26)
        Me.cmdLoadContact.TabIndex = 152
        Me.cmdLoadContact.TabStop = False
        Me.cmdLoadContact.UseVisualStyleBackColor = False
        '
        'lblDiscBar
        '
        Me.lblDiscBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar.AutoSize = True
        Me.lblDiscBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar.Location = New System.Drawing.Point(286, 419)
        Me.lblDiscBar.Name = "lblDiscBar"
        Me.lblDiscBar.Size = New System.Drawing.Size(53, 19)
        Me.lblDiscBar.TabIndex = 163
        Me.lblDiscBar.Text = "Or Rs :"
        '
        'txtDiscAllPercent
        '
        Me.txtDiscAllPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAllPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiscAllPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAllPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAllPercent.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAllPercent.Location = New System.Drawing.Point(241, 415)
        Me.txtDiscAllPercent.MaxLength = 5
        Me.txtDiscAllPercent.Name = "txtDiscAllPercent"
        Me.txtDiscAllPercent.Size = New System.Drawing.Size(44, 27)
        Me.txtDiscAllPercent.TabIndex = 164
        Me.txtDiscAllPercent.TabStop = False
        Me.txtDiscAllPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdProfit
        '
        Me.cmdProfit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdProfit.BackColor = System.Drawing.Color.Transparent
        Me.cmdProfit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdProfit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdProfit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProfit.ForeColor = System.Drawing.Color.Black
        Me.cmdProfit.Location = New System.Drawing.Point(1100, 414)
        Me.cmdProfit.Name = "cmdProfit"
        Me.cmdProfit.Size = New System.Drawing.Size(57, 28)
        Me.cmdProfit.TabIndex = 168
        Me.cmdProfit.TabStop = False
        Me.cmdProfit.Text = "Profit"
        Me.cmdProfit.UseVisualStyleBackColor = False
        '
        'chkAutoAmount
        '
        Me.chkAutoAmount.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkAutoAmount.AutoSize = True
        Me.chkAutoAmount.Checked = True
        Me.chkAutoAmount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAutoAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAmount.Location = New System.Drawing.Point(21, 605)
        Me.chkAutoAmount.Name = "chkAutoAmount"
        Me.chkAutoAmount.Size = New System.Drawing.Size(12, 11)
        Me.chkAutoAmount.TabIndex = 200
        Me.chkAutoAmount.TabStop = False
        Me.chkAutoAmount.UseVisualStyleBackColor = True
        '
        'lblDgFont
        '
        Me.lblDgFont.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDgFont.AutoSize = True
        Me.lblDgFont.BackColor = System.Drawing.Color.Transparent
        Me.lblDgFont.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDgFont.ForeColor = System.Drawing.Color.Black
        Me.lblDgFont.Location = New System.Drawing.Point(1055, 66)
        Me.lblDgFont.Name = "lblDgFont"
        Me.lblDgFont.Size = New System.Drawing.Size(49, 15)
        Me.lblDgFont.TabIndex = 177
        Me.lblDgFont.Text = "Dg Font"
        Me.lblDgFont.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.Location = New System.Drawing.Point(1077, 79)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 15)
        Me.lblTotal.TabIndex = 178
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.Visible = False
        '
        'lblQty
        '
        Me.lblQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblQty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(787, 617)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(93, 24)
        Me.lblQty.TabIndex = 201
        Me.lblQty.Text = "0.000"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQty.Visible = False
        '
        'colItemTaxAmount
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemTaxAmount.DefaultCellStyle = DataGridViewCellStyle2
        Me.colItemTaxAmount.HeaderText = "VAT(Rs)"
        Me.colItemTaxAmount.Name = "colItemTaxAmount"
        Me.colItemTaxAmount.ReadOnly = True
        Me.colItemTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTaxAmount.Width = 70
        '
        'colItemCess
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCess.DefaultCellStyle = DataGridViewCellStyle3
        Me.colItemCess.HeaderText = "Cess(%)"
        Me.colItemCess.MaxInputLength = 5
        Me.colItemCess.Name = "colItemCess"
        Me.colItemCess.Width = 50
        '
        'colItemCessAmount
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCessAmount.DefaultCellStyle = DataGridViewCellStyle4
        Me.colItemCessAmount.HeaderText = "Cess(Rs)"
        Me.colItemCessAmount.Name = "colItemCessAmount"
        Me.colItemCessAmount.ReadOnly = True
        Me.colItemCessAmount.Width = 70
        '
        'ColItemAmount
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColItemAmount.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColItemAmount.HeaderText = "Amount(Rs)"
        Me.ColItemAmount.Name = "ColItemAmount"
        Me.ColItemAmount.ReadOnly = True
        Me.ColItemAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColItemAmount.Width = 80
        '
        'colItemValue
        '
        Me.colItemValue.HeaderText = "Value"
        Me.colItemValue.Name = "colItemValue"
        Me.colItemValue.ReadOnly = True
        Me.colItemValue.Visible = False
        Me.colItemValue.Width = 50
        '
        'colItemPAmount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemPAmount.DefaultCellStyle = DataGridViewCellStyle6
        Me.colItemPAmount.HeaderText = "P.Amount(Rs)"
        Me.colItemPAmount.Name = "colItemPAmount"
        Me.colItemPAmount.ReadOnly = True
        Me.colItemPAmount.Width = 70
        '
        'colItemPS
        '
        Me.colItemPS.HeaderText = "Free"
        Me.colItemPS.Name = "colItemPS"
        Me.colItemPS.ReadOnly = True
        Me.colItemPS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemPS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colItemPS.Width = 35
        '
        'colItemDiscPercent
        '
        Me.colItemDiscPercent.HeaderText = "DiscPercent"
        Me.colItemDiscPercent.Name = "colItemDiscPercent"
        Me.colItemDiscPercent.Visible = False
        '
        'colItemPRate
        '
        Me.colItemPRate.HeaderText = "PRate"
        Me.colItemPRate.Name = "colItemPRate"
        Me.colItemPRate.Visible = False
        '
        'colItemSRate
        '
        Me.colItemSRate.HeaderText = "SRate"
        Me.colItemSRate.Name = "colItemSRate"
        Me.colItemSRate.Visible = False
        '
        'Column5
        '
        Me.Column5.HeaderText = "VatPercent"
        Me.Column5.Name = "Column5"
        Me.Column5.Visible = False
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cmbPriceMode)
        Me.Panel10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(12, 15)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(79, 20)
        Me.Panel10.TabIndex = 213
        '
        'cmbPriceMode
        '
        Me.cmbPriceMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPriceMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPriceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriceMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPriceMode.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.cmbPriceMode.FormattingEnabled = True
        Me.cmbPriceMode.Items.AddRange(New Object() {"S. Rate", "MRP", "WS. Rate"})
        Me.cmbPriceMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbPriceMode.MaxLength = 10
        Me.cmbPriceMode.Name = "cmbPriceMode"
        Me.cmbPriceMode.Size = New System.Drawing.Size(77, 21)
        Me.cmbPriceMode.TabIndex = 14
        Me.cmbPriceMode.TabStop = False
        '
        'lblTotRate
        '
        Me.lblTotRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTotRate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotRate.Location = New System.Drawing.Point(69, 586)
        Me.lblTotRate.Name = "lblTotRate"
        Me.lblTotRate.Size = New System.Drawing.Size(93, 28)
        Me.lblTotRate.TabIndex = 200
        Me.lblTotRate.Text = "0.00"
        Me.lblTotRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotRate.Visible = False
        '
        'lblDiscTotal
        '
        Me.lblDiscTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDiscTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscTotal.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDiscTotal.Location = New System.Drawing.Point(69, 615)
        Me.lblDiscTotal.Name = "lblDiscTotal"
        Me.lblDiscTotal.Size = New System.Drawing.Size(93, 28)
        Me.lblDiscTotal.TabIndex = 198
        Me.lblDiscTotal.Text = "0.00"
        Me.lblDiscTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscTotal.Visible = False
        '
        'lblVat
        '
        Me.lblVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblVat.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblVat.Location = New System.Drawing.Point(359, 586)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(93, 28)
        Me.lblVat.TabIndex = 199
        Me.lblVat.Text = "0.00"
        Me.lblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVat.Visible = False
        '
        'lblPAmount
        '
        Me.lblPAmount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPAmount.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPAmount.Location = New System.Drawing.Point(359, 615)
        Me.lblPAmount.Name = "lblPAmount"
        Me.lblPAmount.Size = New System.Drawing.Size(93, 28)
        Me.lblPAmount.TabIndex = 202
        Me.lblPAmount.Text = "0.00"
        Me.lblPAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPAmount.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox3.Controls.Add(Me.Panel10)
        Me.GroupBox3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(546, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(103, 39)
        Me.GroupBox3.TabIndex = 188
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Pricing Mode"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(600, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "Topic :"
        Me.Label1.Visible = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbdc)
        Me.Panel3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(284, 120)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(259, 25)
        Me.Panel3.TabIndex = 1
        '
        'cmbTopic
        '
        Me.cmbTopic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTopic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTopic.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTopic.FormattingEnabled = True
        Me.cmbTopic.IntegralHeight = False
        Me.cmbTopic.Location = New System.Drawing.Point(0, 0)
        Me.cmbTopic.MaxLength = 50
        Me.cmbTopic.Name = "cmbTopic"
        Me.cmbTopic.Size = New System.Drawing.Size(265, 27)
        Me.cmbTopic.Sorted = True
        Me.cmbTopic.TabIndex = 0
        '
        'PrintDocumentBill
        '

        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.grpMembership)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1183, 219)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Membership"
        '
        'grpMembership
        '
        Me.grpMembership.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpMembership.Controls.Add(Me.cmdGenContact)
        Me.grpMembership.Controls.Add(Me.lblPointsStock)
        Me.grpMembership.Controls.Add(Me.Label20)
        Me.grpMembership.Controls.Add(Me.chkRedeem)
        Me.grpMembership.Controls.Add(Me.txtRedeem)
        Me.grpMembership.Controls.Add(Me.cmdViewCardPoints)
        Me.grpMembership.Controls.Add(Me.txtMembership)
        Me.grpMembership.Controls.Add(Me.Label19)
        Me.grpMembership.Location = New System.Drawing.Point(225, 9)
        Me.grpMembership.Name = "grpMembership"
        Me.grpMembership.Size = New System.Drawing.Size(406, 204)
        Me.grpMembership.TabIndex = 133
        Me.grpMembership.TabStop = False
        '
        'txtMembership
        '
        Me.txtMembership.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtMembership.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMembership.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMembership.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMembership.ForeColor = System.Drawing.Color.Black
        Me.txtMembership.Location = New System.Drawing.Point(71, 38)
        Me.txtMembership.MaxLength = 20
        Me.txtMembership.Name = "txtMembership"
        Me.txtMembership.Size = New System.Drawing.Size(234, 27)
        Me.txtMembership.TabIndex = 130
        Me.txtMembership.TabStop = False
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(71, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 19)
        Me.Label19.TabIndex = 131
        Me.Label19.Text = "Card number :"
        '
        'cmdViewCardPoints
        '
        Me.cmdViewCardPoints.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdViewCardPoints.BackColor = System.Drawing.Color.Transparent
        Me.cmdViewCardPoints.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdViewCardPoints.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdViewCardPoints.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewCardPoints.ForeColor = System.Drawing.Color.Black
        Me.cmdViewCardPoints.Location = New System.Drawing.Point(71, 71)
        Me.cmdViewCardPoints.Name = "cmdViewCardPoints"
        Me.cmdViewCardPoints.Size = New System.Drawing.Size(111, 34)
        Me.cmdViewCardPoints.TabIndex = 146
        Me.cmdViewCardPoints.Text = "View"
        Me.cmdViewCardPoints.UseVisualStyleBackColor = False
        Me.cmdViewCardPoints.Visible = False
        '
        'txtRedeem
        '
        Me.txtRedeem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtRedeem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRedeem.Enabled = False
        Me.txtRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRedeem.Location = New System.Drawing.Point(214, 173)
        Me.txtRedeem.MaxLength = 10
        Me.txtRedeem.Name = "txtRedeem"
        Me.txtRedeem.Size = New System.Drawing.Size(111, 27)
        Me.txtRedeem.TabIndex = 147
        Me.txtRedeem.TabStop = False
        Me.txtRedeem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRedeem.Visible = False
        '
        'chkRedeem
        '
        Me.chkRedeem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkRedeem.AutoSize = True
        Me.chkRedeem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRedeem.Location = New System.Drawing.Point(214, 150)
        Me.chkRedeem.Name = "chkRedeem"
        Me.chkRedeem.Size = New System.Drawing.Size(78, 23)
        Me.chkRedeem.TabIndex = 156
        Me.chkRedeem.TabStop = False
        Me.chkRedeem.Text = "Redeem"
        Me.chkRedeem.UseVisualStyleBackColor = True
        Me.chkRedeem.Visible = False
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(67, 149)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(111, 19)
        Me.Label20.TabIndex = 132
        Me.Label20.Text = "Points in stock :"
        '
        'lblPointsStock
        '
        Me.lblPointsStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPointsStock.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPointsStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPointsStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsStock.Location = New System.Drawing.Point(71, 171)
        Me.lblPointsStock.Name = "lblPointsStock"
        Me.lblPointsStock.Size = New System.Drawing.Size(111, 27)
        Me.lblPointsStock.TabIndex = 157
        Me.lblPointsStock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(668, 419)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(74, 19)
        Me.Label21.TabIndex = 191
        Me.Label21.Text = "M.Points :"
        '
        'lblRedeem
        '
        Me.lblRedeem.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblRedeem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRedeem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRedeem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRedeem.ForeColor = System.Drawing.Color.Red
        Me.lblRedeem.Location = New System.Drawing.Point(739, 415)
        Me.lblRedeem.Name = "lblRedeem"
        Me.lblRedeem.Size = New System.Drawing.Size(85, 27)
        Me.lblRedeem.TabIndex = 192
        Me.lblRedeem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdGenContact
        '
        Me.cmdGenContact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdGenContact.BackColor = System.Drawing.Color.Transparent
        Me.cmdGenContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdGenContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGenContact.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGenContact.ForeColor = System.Drawing.Color.Black
        Me.cmdGenContact.Location = New System.Drawing.Point(304, 38)
        Me.cmdGenContact.Name = "cmdGenContact"
        Me.cmdGenContact.Size = New System.Drawing.Size(21, 27)
        Me.cmdGenContact.TabIndex = 158
        Me.cmdGenContact.UseVisualStyleBackColor = False
        '
        'chkRoundOff
        '
        Me.chkRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkRoundOff.AutoSize = True
        Me.chkRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRoundOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkRoundOff.Location = New System.Drawing.Point(455, 417)
        Me.chkRoundOff.Name = "chkRoundOff"
        Me.chkRoundOff.Size = New System.Drawing.Size(124, 23)
        Me.chkRoundOff.TabIndex = 205
        Me.chkRoundOff.TabStop = False
        Me.chkRoundOff.Text = "Round Off(Rs) :"
        Me.chkRoundOff.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.chkShowZeroStock)
        Me.GroupBox4.Controls.Add(Me.Panel22)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Controls.Add(Me.lblStock)
        Me.GroupBox4.Controls.Add(Me.dgItem)
        Me.GroupBox4.Controls.Add(Me.txtDesc)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Panel5)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 440)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1191, 160)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'dgItem
        '
        Me.dgItem.AllowUserToAddRows = False
        Me.dgItem.AllowUserToDeleteRows = False
        Me.dgItem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dgItem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgItem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgItem.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgItem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemDlt, Me.colItemItemCode, Me.colItemParticulars, Me.colItemItemSpec, Me.Column3, Me.colItemHSN, Me.colItemQty, Me.colItemUnit, Me.colItemRate, Me.colItemMRP, Me.Column2, Me.colItemDiscount, Me.colItemGross, Me.colItemTax, Me.colItemTaxAmount, Me.colItemCess, Me.colItemCessAmount, Me.ColItemAmount, Me.colItemValue, Me.colItemPAmount, Me.colItemPS, Me.colItemDiscPercent, Me.colItemPRate, Me.colItemSRate, Me.Column5})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(1, 51)
        Me.dgItem.MultiSelect = False
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(1189, 107)
        Me.dgItem.TabIndex = 17
        Me.dgItem.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.menuPSave, Me.menuExport, Me.menuRe, Me.menuDelete})
        Me.MenuStrip1.Location = New System.Drawing.Point(590, 609)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(591, 27)
        Me.MenuStrip1.TabIndex = 207
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuSave
        '
        Me.menuSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuSave.Name = "menuSave"
        Me.menuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuSave.Size = New System.Drawing.Size(51, 23)
        Me.menuSave.Text = "Save"
        '
        'menuPSave
        '
        Me.menuPSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuPSave.Name = "menuPSave"
        Me.menuPSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuPSave.Size = New System.Drawing.Size(113, 23)
        Me.menuPSave.Text = "Save and Print"
        '
        'menuExport
        '
        Me.menuExport.Name = "menuExport"
        Me.menuExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menuExport.Size = New System.Drawing.Size(124, 23)
        Me.menuExport.Text = "Save and Export"
        '
        'menuRe
        '
        Me.menuRe.Name = "menuRe"
        Me.menuRe.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuRe.Size = New System.Drawing.Size(87, 23)
        Me.menuRe.Text = "New Entry"
        '
        'menuDelete
        '
        Me.menuDelete.Enabled = False
        Me.menuDelete.Name = "menuDelete"
        Me.menuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menuDelete.Size = New System.Drawing.Size(102, 23)
        Me.menuDelete.Text = "Cancel Entry"
        '
        'lblStock
        '
        Me.lblStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblStock.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStock.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.lblStock.ForeColor = System.Drawing.Color.Black
        Me.lblStock.Location = New System.Drawing.Point(423, 33)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(337, 13)
        Me.lblStock.TabIndex = 136
        Me.lblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.LightGreen
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 200
        Me.Label2.Text = "CUSTOM PARTICULAR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "ITEM PARTICULAR"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(12, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 13)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "SERVICE PARTICULAR"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbSearch)
        Me.Panel4.Location = New System.Drawing.Point(423, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(337, 25)
        Me.Panel4.TabIndex = 2
        Me.Panel4.TabStop = True
        '
        'cmbSearch
        '
        Me.cmbSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSearch.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSearch.FormattingEnabled = True
        Me.cmbSearch.IntegralHeight = False
        Me.cmbSearch.Location = New System.Drawing.Point(0, 0)
        Me.cmbSearch.MaxLength = 48
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(335, 26)
        Me.cmbSearch.Sorted = True
        Me.cmbSearch.TabIndex = 1
        Me.cmbSearch.Text = "Search..."
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbVATMethod)
        Me.Panel5.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Panel5.Location = New System.Drawing.Point(251, 9)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(78, 20)
        Me.Panel5.TabIndex = 207
        '
        'cmbVATMethod
        '
        Me.cmbVATMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbVATMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVATMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVATMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVATMethod.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.cmbVATMethod.FormattingEnabled = True
        Me.cmbVATMethod.Items.AddRange(New Object() {"Inclusive", "Exclusive", "COT"})
        Me.cmbVATMethod.Location = New System.Drawing.Point(0, 0)
        Me.cmbVATMethod.MaxLength = 10
        Me.cmbVATMethod.Name = "cmbVATMethod"
        Me.cmbVATMethod.Size = New System.Drawing.Size(76, 21)
        Me.cmbVATMethod.TabIndex = 0
        Me.cmbVATMethod.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(186, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 208
        Me.Label8.Text = "TAX Method :"
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbBillMode)
        Me.Panel22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(251, 30)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(78, 20)
        Me.Panel22.TabIndex = 213
        '
        'cmbBillMode
        '
        Me.cmbBillMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBillMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBillMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBillMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBillMode.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.cmbBillMode.FormattingEnabled = True
        Me.cmbBillMode.Items.AddRange(New Object() {"Normal", "Normal2", "Fast", "Fast2", "Agile"})
        Me.cmbBillMode.Location = New System.Drawing.Point(0, 0)
        Me.cmbBillMode.MaxLength = 10
        Me.cmbBillMode.Name = "cmbBillMode"
        Me.cmbBillMode.Size = New System.Drawing.Size(76, 21)
        Me.cmbBillMode.TabIndex = 14
        Me.cmbBillMode.TabStop = False
        '
        'Label36
        '
        Me.Label36.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label36.Location = New System.Drawing.Point(196, 31)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 214
        Me.Label36.Text = "Bill mode :"
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbArea)
        Me.Panel6.Location = New System.Drawing.Point(85, 78)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(252, 25)
        Me.Panel6.TabIndex = 1
        '
        'cmbArea
        '
        Me.cmbArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbArea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbArea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbArea.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbArea.FormattingEnabled = True
        Me.cmbArea.IntegralHeight = False
        Me.cmbArea.Location = New System.Drawing.Point(0, 0)
        Me.cmbArea.MaxLength = 30
        Me.cmbArea.Name = "cmbArea"
        Me.cmbArea.Size = New System.Drawing.Size(241, 26)
        Me.cmbArea.TabIndex = 1
        Me.cmbArea.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(38, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 209
        Me.Label6.Text = "Area :"
        '
        'chkShowZeroStock
        '
        Me.chkShowZeroStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkShowZeroStock.AutoSize = True
        Me.chkShowZeroStock.BackColor = System.Drawing.Color.Transparent
        Me.chkShowZeroStock.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowZeroStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowZeroStock.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowZeroStock.ForeColor = System.Drawing.Color.Black
        Me.chkShowZeroStock.Location = New System.Drawing.Point(334, 9)
        Me.chkShowZeroStock.Name = "chkShowZeroStock"
        Me.chkShowZeroStock.Size = New System.Drawing.Size(83, 17)
        Me.chkShowZeroStock.TabIndex = 216
        Me.chkShowZeroStock.TabStop = False
        Me.chkShowZeroStock.Text = "Show 0 stock"
        Me.chkShowZeroStock.UseVisualStyleBackColor = False
        '
        'cmdDiscountReset
        '
        Me.cmdDiscountReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiscountReset.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiscountReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDiscountReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiscountReset.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReset.Location = New System.Drawing.Point(425, 415)
        Me.cmdDiscountReset.Name = "cmdDiscountReset"
        Me.cmdDiscountReset.Size = New System.Drawing.Size(18, 27)
        Me.cmdDiscountReset.TabIndex = 210
        Me.cmdDiscountReset.TabStop = False
        Me.cmdDiscountReset.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.chkIntraState)
        Me.GroupBox1.Controls.Add(Me.chkInterState)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(25, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox1.TabIndex = 213
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tax Type"
        '
        'chkIntraState
        '
        Me.chkIntraState.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkIntraState.AutoSize = True
        Me.chkIntraState.Checked = True
        Me.chkIntraState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIntraState.Location = New System.Drawing.Point(8, 15)
        Me.chkIntraState.Name = "chkIntraState"
        Me.chkIntraState.Size = New System.Drawing.Size(82, 19)
        Me.chkIntraState.TabIndex = 5
        Me.chkIntraState.TabStop = True
        Me.chkIntraState.Text = "Intra-State"
        Me.chkIntraState.UseVisualStyleBackColor = True
        '
        'chkInterState
        '
        Me.chkInterState.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkInterState.AutoSize = True
        Me.chkInterState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInterState.Location = New System.Drawing.Point(8, 31)
        Me.chkInterState.Name = "chkInterState"
        Me.chkInterState.Size = New System.Drawing.Size(81, 19)
        Me.chkInterState.TabIndex = 5
        Me.chkInterState.Text = "Inter-State"
        Me.chkInterState.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.txtShipContact)
        Me.TabPage2.Controls.Add(Me.cmdShipLoadContact)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtShipTIN)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Panel7)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtShipVehicle)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtShipAddress)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(527, 104)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Shipping Address"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(45, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox2.TabIndex = 211
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tax Type"
        Me.GroupBox2.Visible = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 208
        Me.Label7.Text = "Area :"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 18)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "Contact :"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.cmbShipArea)
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(75, 81)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(175, 25)
        Me.Panel7.TabIndex = 208
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(258, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 19)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Address :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(262, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 17)
        Me.Label13.TabIndex = 203
        Me.Label13.Text = "Vehicle :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(20, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 19)
        Me.Label22.TabIndex = 129
        Me.Label22.Text = "Name :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.cmbShipName)
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(75, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(175, 25)
        Me.Panel8.TabIndex = 198
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(14, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(99, 19)
        Me.Label23.TabIndex = 130
        Me.Label23.Text = "GSTIN :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnShipRoad)
        Me.GroupBox5.Controls.Add(Me.btnShipAir)
        Me.GroupBox5.Controls.Add(Me.btnShipSea)
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(260, 74)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(260, 30)
        Me.GroupBox5.TabIndex = 201
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Route"
        '
        'lblCess
        '
        Me.lblCess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCess.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCess.Location = New System.Drawing.Point(458, 619)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(93, 24)
        Me.lblCess.TabIndex = 214
        Me.lblCess.Text = "0.00"
        Me.lblCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCess.Visible = False
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(40, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 18)
        Me.Label24.TabIndex = 216
        Me.Label24.Text = "POS :"
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbPOS)
        Me.Panel9.Location = New System.Drawing.Point(85, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(252, 25)
        Me.Panel9.TabIndex = 215
        '
        'cmbPOS
        '
        Me.cmbPOS.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbPOS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPOS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPOS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPOS.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPOS.FormattingEnabled = True
        Me.cmbPOS.IntegralHeight = False
        Me.cmbPOS.Items.AddRange(New Object() {"01-Jammu & Kashmir", "02-Himachal Pradesh", "03-Punjab", "04-Chandigarh", "05-Uttarakhand", "06-Haryana", "07-Delhi", "08-Rajasthan", "09-Uttar Pradesh", "10-Bihar", "11-Sikkim", "12-Arunachal Pradesh", "13-Nagaland", "14-Manipur", "15-Mizoram", "16-Tripura", "17-Meghalaya", "18-Assam", "19-West Bengal", "20-Jharkhand", "21-Odisha", "22-Chhattisgarh", "23-Madhya Pradesh", "24-Gujarat", "25-Daman & Diu", "26-Dadra & Nagar Haveli", "27-Maharashtra", "29-Karnataka", "30-Goa", "31-Lakshdweep", "32-Kerala", "33-Tamil Nadu", "34-Pondicherry", "35-Andaman & Nicobar Islands", "36-Telangana", "37-Andhra Pradesh", "97-Other Territory"})
        Me.cmbPOS.Location = New System.Drawing.Point(0, 0)
        Me.cmbPOS.MaxLength = 30
        Me.cmbPOS.Name = "cmbPOS"
        Me.cmbPOS.Size = New System.Drawing.Size(241, 26)
        Me.cmbPOS.TabIndex = 1
        Me.cmbPOS.TabStop = False
        '
        'lblReturnBillNumber
        '
        Me.lblReturnBillNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblReturnBillNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblReturnBillNumber.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnBillNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReturnBillNumber.Location = New System.Drawing.Point(1083, 66)
        Me.lblReturnBillNumber.Name = "lblReturnBillNumber"
        Me.lblReturnBillNumber.Size = New System.Drawing.Size(65, 21)
        Me.lblReturnBillNumber.TabIndex = 225
        Me.lblReturnBillNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblReturnBillNumber.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.Location = New System.Drawing.Point(391, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 200
        Me.Label4.Text = "Order No. :"
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn1.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'Column17
        '
        Me.Column17.HeaderText = "Batch"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn3.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'Column16
        '
        Me.Column16.HeaderText = "Spec"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colBillDlt
        '
        Me.colBillDlt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colBillDlt.HeaderText = "#"
        Me.colBillDlt.Name = "colBillDlt"
        Me.colBillDlt.ReadOnly = True
        Me.colBillDlt.Width = 30
        '
        'colBillItemCode
        '
        Me.colBillItemCode.HeaderText = "Item code"
        Me.colBillItemCode.Name = "colBillItemCode"
        Me.colBillItemCode.ReadOnly = True
        Me.colBillItemCode.Width = 75
        '
        'colBillParticular
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillParticular.DefaultCellStyle = DataGridViewCellStyle13
        Me.colBillParticular.HeaderText = "Particulars"
        Me.colBillParticular.Name = "colBillParticulars"
        Me.colBillParticular.ReadOnly = True
        Me.colBillParticular.Width = 150
        '
        'colBillItemSpec
        '
        Me.colBillItemSpec.HeaderText = "Specification"
        Me.colBillItemSpec.Name = "colBillItemSpec"
        Me.colBillItemSpec.ReadOnly = True
        Me.colBillItemSpec.Width = 150
        '
        'Column4
        '
        Me.Column4.HeaderText = "Batch"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        '
        'colBillHSN
        '
        Me.colBillHSN.HeaderText = "HSN"
        Me.colBillHSN.Name = "colBillHSN"
        Me.colBillHSN.ReadOnly = True
        Me.colBillHSN.Width = 50
        '
        'colBillQty
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillQty.DefaultCellStyle = DataGridViewCellStyle14
        Me.colBillQty.HeaderText = "Quantity"
        Me.colBillQty.Name = "colBillQty"
        Me.colBillQty.ReadOnly = True
        Me.colBillQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillQty.Width = 65
        '
        'colBillUnit
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillUnit.DefaultCellStyle = DataGridViewCellStyle15
        Me.colBillUnit.HeaderText = "Unit"
        Me.colBillUnit.Name = "colBillUnit"
        Me.colBillUnit.ReadOnly = True
        Me.colBillUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillUnit.Width = 40
        '
        'colBillRate
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillRate.DefaultCellStyle = DataGridViewCellStyle16
        Me.colBillRate.HeaderText = "Rate(Rs)"
        Me.colBillRate.Name = "colBillRate"
        Me.colBillRate.ReadOnly = True
        Me.colBillRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillRate.Width = 75
        '
        'colBillMRP
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillMRP.DefaultCellStyle = DataGridViewCellStyle17
        Me.colBillMRP.HeaderText = "MRP(Rs)"
        Me.colBillMRP.Name = "colBillMRP"
        Me.colBillMRP.ReadOnly = True
        Me.colBillMRP.Width = 70
        '
        'Column1
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column1.HeaderText = "Disc(%)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'colBillDiscount
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillDiscount.DefaultCellStyle = DataGridViewCellStyle19
        Me.colBillDiscount.HeaderText = "Discount(Rs)"
        Me.colBillDiscount.Name = "colBillDiscount"
        Me.colBillDiscount.ReadOnly = True
        Me.colBillDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillDiscount.Width = 75
        '
        'colBillGross
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillGross.DefaultCellStyle = DataGridViewCellStyle20
        Me.colBillGross.HeaderText = "TotRate(Rs)"
        Me.colBillGross.Name = "colBillGross"
        Me.colBillGross.ReadOnly = True
        Me.colBillGross.Width = 75
        '
        'colBillTax
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTax.DefaultCellStyle = DataGridViewCellStyle21
        Me.colBillTax.HeaderText = "Tax(%)"
        Me.colBillTax.Name = "colBillTax"
        Me.colBillTax.ReadOnly = True
        Me.colBillTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTax.Width = 50
        '
        'colBillTaxAmount
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTaxAmount.DefaultCellStyle = DataGridViewCellStyle22
        Me.colBillTaxAmount.HeaderText = "VAT(Rs)"
        Me.colBillTaxAmount.Name = "colBillTaxAmount"
        Me.colBillTaxAmount.ReadOnly = True
        Me.colBillTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTaxAmount.Width = 70
        '
        'colBillCess
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCess.DefaultCellStyle = DataGridViewCellStyle23
        Me.colBillCess.HeaderText = "Cess(%)"
        Me.colBillCess.Name = "colBillCess"
        Me.colBillCess.ReadOnly = True
        Me.colBillCess.Width = 50
        '
        'colBillCessAmount
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCessAmount.DefaultCellStyle = DataGridViewCellStyle24
        Me.colBillCessAmount.HeaderText = "Cess(Rs)"
        Me.colBillCessAmount.Name = "colBillCessAmount"
        Me.colBillCessAmount.ReadOnly = True
        Me.colBillCessAmount.Width = 70
        '
        'colBillAmount
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillAmount.DefaultCellStyle = DataGridViewCellStyle25
        Me.colBillAmount.HeaderText = "Amount"
        Me.colBillAmount.Name = "colBillAmount"
        Me.colBillAmount.ReadOnly = True
        Me.colBillAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillAmount.Width = 80
        '
        'colBillValue
        '
        Me.colBillValue.HeaderText = "Value(Rs)"
        Me.colBillValue.Name = "colBillValue"
        Me.colBillValue.ReadOnly = True
        Me.colBillValue.Visible = False
        '
        'colBillPAmount
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillPAmount.DefaultCellStyle = DataGridViewCellStyle26
        Me.colBillPAmount.HeaderText = "P.Amount(Rs)"
        Me.colBillPAmount.Name = "colBillPAmount"
        Me.colBillPAmount.ReadOnly = True
        Me.colBillPAmount.Width = 70
        '
        'colBillPS
        '
        Me.colBillPS.HeaderText = "P.S"
        Me.colBillPS.Name = "colBillPS"
        Me.colBillPS.ReadOnly = True
        Me.colBillPS.Width = 30
        '
        'colItemDlt
        '
        Me.colItemDlt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemDlt.HeaderText = "Add"
        Me.colItemDlt.Name = "colItemAdd"
        Me.colItemDlt.ReadOnly = True
        Me.colItemDlt.Width = 30
        '
        'colItemItemCode
        '
        Me.colItemItemCode.HeaderText = "Item code"
        Me.colItemItemCode.Name = "colItemItemCode"
        Me.colItemItemCode.ReadOnly = True
        Me.colItemItemCode.Width = 75
        '
        'colItemParticulars
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemParticulars.DefaultCellStyle = DataGridViewCellStyle27
        Me.colItemParticulars.HeaderText = "Particulars"
        Me.colItemParticulars.Name = "colItemParticulars"
        Me.colItemParticulars.ReadOnly = True
        Me.colItemParticulars.Width = 150
        '
        'colItemItemSpec
        '
        Me.colItemItemSpec.HeaderText = "Specification"
        Me.colItemItemSpec.Name = "colItemItemSpec"
        Me.colItemItemSpec.ReadOnly = True
        Me.colItemItemSpec.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Batch"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 50
        '
        'colItemHSN
        '
        Me.colItemHSN.HeaderText = "HSN"
        Me.colItemHSN.MaxInputLength = 8
        Me.colItemHSN.Name = "colItemHSN"
        Me.colItemHSN.Width = 50
        '
        'colItemQty
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle28
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemQty.Width = 65
        '
        'colItemUnit
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemUnit.DefaultCellStyle = DataGridViewCellStyle29
        Me.colItemUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemUnit.Width = 40
        '
        'colItemRate
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemRate.DefaultCellStyle = DataGridViewCellStyle30
        Me.colItemRate.HeaderText = "Rate(Rs)"
        Me.colItemRate.Name = "colItemRate"
        Me.colItemRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemRate.Width = 75
        '
        'colItemMRP
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemMRP.DefaultCellStyle = DataGridViewCellStyle31
        Me.colItemMRP.HeaderText = "MRP(Rs)"
        Me.colItemMRP.Name = "colItemMRP"
        Me.colItemMRP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemMRP.Width = 70
        '
        'Column2
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column2.HeaderText = "Disc(%)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'colItemDiscount
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemDiscount.DefaultCellStyle = DataGridViewCellStyle33
        Me.colItemDiscount.HeaderText = "Discount(Rs)"
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemDiscount.Width = 75
        '
        'colItemGross
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemGross.DefaultCellStyle = DataGridViewCellStyle34
        Me.colItemGross.HeaderText = "TotRate(Rs)"
        Me.colItemGross.Name = "colItemGross"
        Me.colItemGross.ReadOnly = True
        Me.colItemGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemGross.Width = 75
        '
        'colItemTax
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colItemTax.DefaultCellStyle = DataGridViewCellStyle35
        Me.colItemTax.HeaderText = "Tax(%)"
        Me.colItemTax.Name = "colItemTax"
        Me.colItemTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTax.Width = 50
        '
        'tabAddressBilling
        '
        Me.tabAddressBilling.Controls.Add(Me.TabBillingAddress)
        Me.tabAddressBilling.Controls.Add(Me.TabPage2)
        Me.tabAddressBilling.Name = "tabAddressBilling"
        Me.tabAddressBilling.Location = New System.Drawing.Point(655, 38)
        Me.tabAddressBilling.Size = New System.Drawing.Size(535, 130)
        Me.tabAddressBilling.TabStop = False
        '
        'TabBillingAddress
        '
        Me.TabBillingAddress.Controls.Add(Me.Label24)
        Me.TabBillingAddress.Controls.Add(Me.Panel9)
        Me.TabBillingAddress.Controls.Add(Me.lbladd)
        Me.TabBillingAddress.Controls.Add(Me.txtadd)
        Me.TabBillingAddress.Controls.Add(Me.Label6)
        Me.TabBillingAddress.Controls.Add(Me.Panel6)
        Me.TabBillingAddress.Controls.Add(Me.chkCust)
        Me.TabBillingAddress.Name = "TabBillingAddress"
        Me.TabBillingAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabBillingAddress.Location = New System.Drawing.Point(4, 22)
        Me.TabBillingAddress.Size = New System.Drawing.Size(527, 104)
        Me.TabBillingAddress.Text = "Billing Address"
        '
        'cmbShipName
        '
        Me.cmbShipName.Name = "cmbShipName"
        Me.cmbShipName.Location = New System.Drawing.Point(0, 0)
        Me.cmbShipName.Size = New System.Drawing.Size(173, 26)
        '
        'txtShipContact
        '
        Me.txtShipContact.Name = "txtShipContact"
        Me.txtShipContact.Location = New System.Drawing.Point(75, 29)
        Me.txtShipContact.Size = New System.Drawing.Size(155, 26)
        '
        'cmdShipLoadContact
        '
        Me.cmdShipLoadContact.Name = "cmdShipLoadContact"
        Me.cmdShipLoadContact.Location = New System.Drawing.Point(230, 29)
        Me.cmdShipLoadContact.Size = New System.Drawing.Size(20, 26)
        '
        'txtShipTIN
        '
        Me.txtShipTIN.Name = "txtShipTIN"
        Me.txtShipTIN.Location = New System.Drawing.Point(75, 55)
        Me.txtShipTIN.Size = New System.Drawing.Size(175, 26)
        '
        'cmbShipArea
        '
        Me.cmbShipArea.Name = "cmbShipArea"
        Me.cmbShipArea.Location = New System.Drawing.Point(0, 0)
        Me.cmbShipArea.Size = New System.Drawing.Size(173, 26)
        '
        'txtShipVehicle
        '
        Me.txtShipVehicle.Name = "txtShipVehicle"
        Me.txtShipVehicle.Location = New System.Drawing.Point(330, 3)
        Me.txtShipVehicle.Size = New System.Drawing.Size(190, 26)
        '
        'txtShipAddress
        '
        Me.txtShipAddress.Name = "txtShipAddress"
        Me.txtShipAddress.Location = New System.Drawing.Point(330, 29)
        Me.txtShipAddress.Size = New System.Drawing.Size(190, 45)
        Me.txtShipAddress.Multiline = True
        '
        'btnShipRoad
        '
        Me.btnShipRoad.Name = "btnShipRoad"
        Me.btnShipRoad.Location = New System.Drawing.Point(10, 10)
        Me.btnShipRoad.Size = New System.Drawing.Size(70, 18)
        Me.btnShipRoad.Text = "Road"
        Me.btnShipRoad.Checked = True
        '
        'btnShipAir
        '
        Me.btnShipAir.Name = "btnShipAir"
        Me.btnShipAir.Location = New System.Drawing.Point(90, 10)
        Me.btnShipAir.Size = New System.Drawing.Size(70, 18)
        Me.btnShipAir.Text = "Air"
        '
        'btnShipSea
        '
        Me.btnShipSea.Name = "btnShipSea"
        Me.btnShipSea.Location = New System.Drawing.Point(170, 10)
        Me.btnShipSea.Size = New System.Drawing.Size(70, 18)
        Me.btnShipSea.Text = "Sea"
        '
        'TbBill
        '
        Me.TbBill.Controls.Add(Me.dgAdd)
        Me.TbBill.Controls.Add(Me.dgDeduct)
        Me.TbBill.Controls.Add(Me.dgbill)
        Me.TbBill.Name = "TbBill"
        Me.TbBill.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TbBill.Location = New System.Drawing.Point(4, 22)
        Me.TbBill.Size = New System.Drawing.Size(1183, 219)
        Me.TbBill.Text = "Particulars"
        Me.TbBill.Padding = New System.Windows.Forms.Padding(3)
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.Location = New System.Drawing.Point(395, 34)
        Me.txtOrderNumber.Size = New System.Drawing.Size(163, 27)
        Me.txtOrderNumber.MaxLength = 10
        Me.txtOrderNumber.Anchor = System.Windows.Forms.AnchorStyles.None
        '
        'lblReturns
        '
        Me.lblReturns.Name = "lblReturns"
        Me.lblReturns.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblReturns.AutoSize = True
        Me.lblReturns.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblReturns.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturns.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblReturns.Location = New System.Drawing.Point(2, 419)
        '
        'lblLessReturn
        '
        Me.lblLessReturn.Name = "lblLessReturn"
        Me.lblLessReturn.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblLessReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblLessReturn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLessReturn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblLessReturn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLessReturn.Location = New System.Drawing.Point(72, 414)
        Me.lblLessReturn.Size = New System.Drawing.Size(68, 28)
        '
        'InvoiceTax
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1191, 673)
        Me.Controls.Add(Me.lblCess)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTIN)
        Me.Controls.Add(Me.cmdDiscountReset)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.chkRoundOff)
        Me.Controls.Add(Me.lblPAmount)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblTotRate)
        Me.Controls.Add(Me.lblDiscTotal)
        Me.Controls.Add(Me.lblVat)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblDgFont)
        Me.Controls.Add(Me.cmdProfit)
        Me.Controls.Add(Me.txtDiscAllPercent)
        Me.Controls.Add(Me.lblDiscBar)
        Me.Controls.Add(Me.lblDiscBar2)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblBillType)
        Me.Controls.Add(Me.lblbillno)
        Me.Controls.Add(Me.cmdLoadContact)
        Me.Controls.Add(Me.grpExisting)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.txtRoundOff)
        Me.Controls.Add(Me.lblGrdBar)
        Me.Controls.Add(Me.lblGrdTotal)
        Me.Controls.Add(Me.txtDiscAll)
        Me.Controls.Add(Me.lblRedeem)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblLessReturn)
        Me.Controls.Add(Me.lblReturns)
        Me.Controls.Add(Me.lbllblbar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblcn)
        Me.Controls.Add(Me.txtcontact)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.PELDEVO_PROFIT.My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "InvoiceTax"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TAX INVOICE"
        Me.Controls.Add(Me.TabBill)
        Me.Controls.Add(Me.ChkSendSMS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GrpAmountPaid)
        Me.Controls.Add(Me.chkSendOwner)
        Me.Controls.Add(Me.chkAutoAmount)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblReturnBillNumber)
        Me.Controls.Add(Me.tabAddressBilling)
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TbBill.ResumeLayout(False)
        Me.TbBill.PerformLayout()
        Me.TabBillingAddress.ResumeLayout(False)
        Me.TabBillingAddress.PerformLayout()
        Me.tabAddressBilling.ResumeLayout(False)
        Me.tabAddressBilling.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpMembership.ResumeLayout(False)
        Me.grpMembership.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.grpExisting.ResumeLayout(False)
        Me.grpExisting.PerformLayout()
        Me.GrpAmountPaid.ResumeLayout(False)
        Me.GrpAmountPaid.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabBill.ResumeLayout(False)
        Me.TabBill.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTotRate As System.Windows.Forms.Label
    Friend WithEvents lblDiscTotal As System.Windows.Forms.Label
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents lblPAmount As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbTopic As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grpMembership As System.Windows.Forms.GroupBox
    Friend WithEvents txtMembership As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdViewCardPoints As System.Windows.Forms.Button
    Friend WithEvents txtRedeem As System.Windows.Forms.TextBox
    Friend WithEvents chkRedeem As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblPointsStock As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblRedeem As System.Windows.Forms.Label
    Friend WithEvents cmdGenContact As System.Windows.Forms.Button
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbVATMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDiscountReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents tabAddressBilling As System.Windows.Forms.TabControl
    Friend WithEvents TabBillingAddress As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtShipAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
End Class
