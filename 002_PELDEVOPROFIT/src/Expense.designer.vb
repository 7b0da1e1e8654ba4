Partial Class Expense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgbill = New System.Windows.Forms.DataGridView()
        Me.colBillDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBillParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.cmbname = New System.Windows.Forms.ComboBox()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.lblcn = New System.Windows.Forms.Label()
        Me.txtcontact = New System.Windows.Forms.TextBox()
        Me.lblname = New System.Windows.Forms.Label()
        Me.lbllblbar = New System.Windows.Forms.Label()
        Me.txtDiscAll = New System.Windows.Forms.TextBox()
        Me.lblGrdTotal = New System.Windows.Forms.Label()
        Me.lblGrdBar = New System.Windows.Forms.Label()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grpExisting = New System.Windows.Forms.GroupBox()
        Me.cmdDue = New System.Windows.Forms.Button()
        Me.FolderExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdLoadContact = New System.Windows.Forms.Button()
        Me.lblBillType = New System.Windows.Forms.Label()
        Me.lblbillno = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.txtDiscAllPercent = New System.Windows.Forms.TextBox()
        Me.lblDiscBar = New System.Windows.Forms.Label()
        Me.lblDiscBar2 = New System.Windows.Forms.Label()
        Me.PanBill = New System.Windows.Forms.Panel()
        Me.lblDgFont = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.PrintDocumentBill = New System.Drawing.Printing.PrintDocument()
        Me.chkRoundOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbVATMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.colItemAdd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colItemParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItemAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRe = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbArea = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdDiscountReset = New System.Windows.Forms.Button()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIntraState = New System.Windows.Forms.RadioButton()
        Me.chkInterState = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbPOS = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBillNumber = New System.Windows.Forms.TextBox()
        Me.GrpAmountPaid = New System.Windows.Forms.GroupBox()
        Me.txtNr = New System.Windows.Forms.TextBox()
        Me.txtAmountPaid = New System.Windows.Forms.TextBox()
        Me.txtBankPaid = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblNr = New System.Windows.Forms.Label()
        Me.chkAutoAmount = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkURD = New System.Windows.Forms.CheckBox()
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.grpExisting.SuspendLayout()
        Me.PanBill.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GrpAmountPaid.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgbill
        '
        Me.dgbill.AllowUserToAddRows = False
        Me.dgbill.AllowUserToDeleteRows = False
        Me.dgbill.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgbill.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgbill.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgbill.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgbill.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgbill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBillDlt, Me.colBillParticulars, Me.colBillItemSpec, Me.colBillHSN, Me.colBillQty, Me.colBillUnit, Me.colBillRate, Me.Column1, Me.colBillDiscount, Me.colBillGross, Me.colBillTax, Me.colBillTaxAmount, Me.colBillAmount})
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
        Me.dgbill.Size = New System.Drawing.Size(982, 207)
        Me.dgbill.TabIndex = 2
        Me.dgbill.TabStop = False
        '
        'colBillDlt
        '
        Me.colBillDlt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colBillDlt.HeaderText = "#"
        Me.colBillDlt.Name = "colBillDlt"
        Me.colBillDlt.ReadOnly = True
        Me.colBillDlt.Width = 30
        '
        'colBillParticulars
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillParticulars.DefaultCellStyle = DataGridViewCellStyle3
        Me.colBillParticulars.HeaderText = "Particulars"
        Me.colBillParticulars.Name = "colBillParticulars"
        Me.colBillParticulars.ReadOnly = True
        Me.colBillParticulars.Width = 150
        '
        'colBillItemSpec
        '
        Me.colBillItemSpec.HeaderText = "Description"
        Me.colBillItemSpec.Name = "colBillItemSpec"
        Me.colBillItemSpec.ReadOnly = True
        Me.colBillItemSpec.Width = 150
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillQty.DefaultCellStyle = DataGridViewCellStyle9
        Me.colBillQty.HeaderText = "Quantity"
        Me.colBillQty.Name = "colBillQty"
        Me.colBillQty.ReadOnly = True
        Me.colBillQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillQty.Width = 65
        '
        'colBillUnit
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillUnit.DefaultCellStyle = DataGridViewCellStyle7
        Me.colBillUnit.HeaderText = "Unit"
        Me.colBillUnit.Name = "colBillUnit"
        Me.colBillUnit.ReadOnly = True
        Me.colBillUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillUnit.Width = 40
        '
        'colBillRate
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillRate.DefaultCellStyle = DataGridViewCellStyle8
        Me.colBillRate.HeaderText = "Rate(Rs)"
        Me.colBillRate.Name = "colBillRate"
        Me.colBillRate.ReadOnly = True
        Me.colBillRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillRate.Width = 75
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "Disc(%)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'colBillDiscount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillDiscount.DefaultCellStyle = DataGridViewCellStyle6
        Me.colBillDiscount.HeaderText = "Discount(Rs)"
        Me.colBillDiscount.Name = "colBillDiscount"
        Me.colBillDiscount.ReadOnly = True
        Me.colBillDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillDiscount.Width = 75
        '
        'colBillGross
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillGross.DefaultCellStyle = DataGridViewCellStyle11
        Me.colBillGross.HeaderText = "TotRate(Rs)"
        Me.colBillGross.Name = "colBillGross"
        Me.colBillGross.ReadOnly = True
        Me.colBillGross.Width = 75
        '
        'colBillTax
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTax.DefaultCellStyle = DataGridViewCellStyle12
        Me.colBillTax.HeaderText = "Tax(%)"
        Me.colBillTax.Name = "colBillTax"
        Me.colBillTax.ReadOnly = True
        Me.colBillTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTax.Width = 50
        '
        'colBillTaxAmount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTaxAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.colBillTaxAmount.HeaderText = "VAT(Rs)"
        Me.colBillTaxAmount.Name = "colBillTaxAmount"
        Me.colBillTaxAmount.ReadOnly = True
        Me.colBillTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTaxAmount.Width = 70
        '
        'colBillAmount
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillAmount.DefaultCellStyle = DataGridViewCellStyle2
        Me.colBillAmount.HeaderText = "Amount(Rs)"
        Me.colBillAmount.Name = "colBillAmount"
        Me.colBillAmount.ReadOnly = True
        Me.colBillAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillAmount.Width = 80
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
        Me.lblhead.Size = New System.Drawing.Size(982, 38)
        Me.lblhead.TabIndex = 15
        Me.lblhead.Text = "EXPENSE"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(875, 627)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 14
        Me.lblckey.Text = "A PELDEVO PRODUCT"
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
        Me.lbladd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbladd.AutoSize = True
        Me.lbladd.BackColor = System.Drawing.Color.Transparent
        Me.lbladd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladd.ForeColor = System.Drawing.Color.Black
        Me.lbladd.Location = New System.Drawing.Point(643, 68)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(69, 19)
        Me.lbladd.TabIndex = 62
        Me.lbladd.Text = "Address :"
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(716, 67)
        Me.txtadd.MaxLength = 100
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(243, 53)
        Me.txtadd.TabIndex = 1
        Me.txtadd.TabStop = False
        '
        'lblcn
        '
        Me.lblcn.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblcn.AutoSize = True
        Me.lblcn.BackColor = System.Drawing.Color.Transparent
        Me.lblcn.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcn.Location = New System.Drawing.Point(134, 69)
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
        Me.txtcontact.Location = New System.Drawing.Point(253, 67)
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
        Me.lblname.Size = New System.Drawing.Size(94, 18)
        Me.lblname.TabIndex = 57
        Me.lblname.Text = "*Party Name :"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllblbar
        '
        Me.lbllblbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbllblbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbllblbar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllblbar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbllblbar.Location = New System.Drawing.Point(0, 359)
        Me.lbllblbar.Name = "lbllblbar"
        Me.lbllblbar.Size = New System.Drawing.Size(982, 28)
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
        Me.txtDiscAll.Location = New System.Drawing.Point(412, 359)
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
        Me.lblGrdTotal.Location = New System.Drawing.Point(861, 359)
        Me.lblGrdTotal.Name = "lblGrdTotal"
        Me.lblGrdTotal.Size = New System.Drawing.Size(102, 28)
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
        Me.lblGrdBar.Location = New System.Drawing.Point(742, 363)
        Me.lblGrdBar.Name = "lblGrdBar"
        Me.lblGrdBar.Size = New System.Drawing.Size(118, 19)
        Me.lblGrdBar.TabIndex = 101
        Me.lblGrdBar.Text = "Grand Total(Rs) :"
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRoundOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Red
        Me.txtRoundOff.Location = New System.Drawing.Point(653, 359)
        Me.txtRoundOff.MaxLength = 7
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.Size = New System.Drawing.Size(82, 27)
        Me.txtRoundOff.TabIndex = 5
        Me.txtRoundOff.TabStop = False
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(253, 94)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(259, 26)
        Me.txtTIN.TabIndex = 1
        Me.txtTIN.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbname)
        Me.Panel2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(253, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(259, 25)
        Me.Panel2.TabIndex = 0
        Me.Panel2.TabStop = True
        '
        'grpExisting
        '
        Me.grpExisting.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpExisting.Controls.Add(Me.cmdDue)
        Me.grpExisting.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExisting.ForeColor = System.Drawing.Color.Maroon
        Me.grpExisting.Location = New System.Drawing.Point(515, 42)
        Me.grpExisting.Name = "grpExisting"
        Me.grpExisting.Size = New System.Drawing.Size(92, 57)
        Me.grpExisting.TabIndex = 147
        Me.grpExisting.TabStop = False
        Me.grpExisting.Text = "Existing A/C"
        Me.grpExisting.Visible = False
        '
        'cmdDue
        '
        Me.cmdDue.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdDue.BackColor = System.Drawing.Color.Transparent
        Me.cmdDue.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDue.ForeColor = System.Drawing.Color.Black
        Me.cmdDue.Location = New System.Drawing.Point(7, 25)
        Me.cmdDue.Name = "cmdDue"
        Me.cmdDue.Size = New System.Drawing.Size(79, 27)
        Me.cmdDue.TabIndex = 145
        Me.cmdDue.Text = "View"
        Me.cmdDue.UseVisualStyleBackColor = False
        '
        'cmdLoadContact
        '
        Me.cmdLoadContact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdLoadContact.BackColor = System.Drawing.Color.Transparent
        Me.cmdLoadContact.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdLoadContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLoadContact.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadContact.Location = New System.Drawing.Point(494, 67)
        Me.cmdLoadContact.Name = "cmdLoadContact"
        Me.cmdLoadContact.Size = New System.Drawing.Size(18, 26)
        Me.cmdLoadContact.TabIndex = 152
        Me.cmdLoadContact.TabStop = False
        Me.cmdLoadContact.UseVisualStyleBackColor = False
        '
        'lblBillType
        '
        Me.lblBillType.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBillType.AutoSize = True
        Me.lblBillType.BackColor = System.Drawing.Color.Black
        Me.lblBillType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillType.ForeColor = System.Drawing.Color.Yellow
        Me.lblBillType.Location = New System.Drawing.Point(596, 10)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.Size = New System.Drawing.Size(114, 19)
        Me.lblBillType.TabIndex = 157
        Me.lblBillType.Text = "Entry Number :"
        Me.lblBillType.Visible = False
        '
        'lblbillno
        '
        Me.lblbillno.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblbillno.AutoSize = True
        Me.lblbillno.BackColor = System.Drawing.Color.Black
        Me.lblbillno.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbillno.ForeColor = System.Drawing.Color.Yellow
        Me.lblbillno.Location = New System.Drawing.Point(716, 11)
        Me.lblbillno.Name = "lblbillno"
        Me.lblbillno.Size = New System.Drawing.Size(32, 19)
        Me.lblbillno.TabIndex = 156
        Me.lblbillno.Text = "O..."
        Me.lblbillno.Visible = False
        '
        'dtDate
        '
        Me.dtDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtDate.Checked = False
        Me.dtDate.CustomFormat = "dd MMMM yyyy"
        Me.dtDate.Enabled = False
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(104, 5)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.ShowCheckBox = True
        Me.dtDate.ShowUpDown = True
        Me.dtDate.Size = New System.Drawing.Size(193, 27)
        Me.dtDate.TabIndex = 158
        Me.dtDate.TabStop = False
        '
        'txtDiscAllPercent
        '
        Me.txtDiscAllPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAllPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiscAllPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAllPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAllPercent.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAllPercent.Location = New System.Drawing.Point(300, 359)
        Me.txtDiscAllPercent.MaxLength = 5
        Me.txtDiscAllPercent.Name = "txtDiscAllPercent"
        Me.txtDiscAllPercent.Size = New System.Drawing.Size(44, 27)
        Me.txtDiscAllPercent.TabIndex = 164
        Me.txtDiscAllPercent.TabStop = False
        Me.txtDiscAllPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscBar
        '
        Me.lblDiscBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar.AutoSize = True
        Me.lblDiscBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar.Location = New System.Drawing.Point(359, 363)
        Me.lblDiscBar.Name = "lblDiscBar"
        Me.lblDiscBar.Size = New System.Drawing.Size(53, 19)
        Me.lblDiscBar.TabIndex = 163
        Me.lblDiscBar.Text = "Or Rs :"
        '
        'lblDiscBar2
        '
        Me.lblDiscBar2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar2.AutoSize = True
        Me.lblDiscBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar2.Location = New System.Drawing.Point(204, 363)
        Me.lblDiscBar2.Name = "lblDiscBar2"
        Me.lblDiscBar2.Size = New System.Drawing.Size(97, 19)
        Me.lblDiscBar2.TabIndex = 162
        Me.lblDiscBar2.Text = "Discount : % :"
        '
        'PanBill
        '
        Me.PanBill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.PanBill.Controls.Add(Me.dgbill)
        Me.PanBill.Location = New System.Drawing.Point(0, 151)
        Me.PanBill.Name = "PanBill"
        Me.PanBill.Size = New System.Drawing.Size(982, 207)
        Me.PanBill.TabIndex = 170
        '
        'lblDgFont
        '
        Me.lblDgFont.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDgFont.AutoSize = True
        Me.lblDgFont.BackColor = System.Drawing.Color.Transparent
        Me.lblDgFont.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDgFont.ForeColor = System.Drawing.Color.Black
        Me.lblDgFont.Location = New System.Drawing.Point(661, 105)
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
        Me.lblTotal.Location = New System.Drawing.Point(628, 105)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 15)
        Me.lblTotal.TabIndex = 178
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.Visible = False
        '
        'chkRoundOff
        '
        Me.chkRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkRoundOff.AutoSize = True
        Me.chkRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRoundOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkRoundOff.Location = New System.Drawing.Point(527, 361)
        Me.chkRoundOff.Name = "chkRoundOff"
        Me.chkRoundOff.Size = New System.Drawing.Size(124, 23)
        Me.chkRoundOff.TabIndex = 198
        Me.chkRoundOff.TabStop = False
        Me.chkRoundOff.Text = "Round Off(Rs) :"
        Me.chkRoundOff.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.Panel5)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Controls.Add(Me.dgItem)
        Me.GroupBox4.Location = New System.Drawing.Point(0, 385)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(982, 165)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbVATMethod)
        Me.Panel5.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Panel5.Location = New System.Drawing.Point(266, 9)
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
        Me.Label8.Location = New System.Drawing.Point(195, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 208
        Me.Label8.Text = "TAX Method :"
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbSearch)
        Me.Panel4.Location = New System.Drawing.Point(412, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(323, 25)
        Me.Panel4.TabIndex = 1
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
        Me.cmbSearch.Size = New System.Drawing.Size(321, 26)
        Me.cmbSearch.Sorted = True
        Me.cmbSearch.TabIndex = 1
        Me.cmbSearch.Text = "Search..."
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
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemAdd, Me.colItemParticulars, Me.colItemItemSpec, Me.colItemHSN, Me.colItemQty, Me.colItemUnit, Me.colItemRate, Me.Column2, Me.colItemDiscount, Me.colItemGross, Me.colItemTax, Me.colItemTaxAmount, Me.ColItemAmount})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(3, 38)
        Me.dgItem.MultiSelect = False
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(976, 123)
        Me.dgItem.TabIndex = 17
        Me.dgItem.TabStop = False
        '
        'colItemAdd
        '
        Me.colItemAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemAdd.HeaderText = "Add"
        Me.colItemAdd.Name = "colItemAdd"
        Me.colItemAdd.ReadOnly = True
        Me.colItemAdd.Width = 30
        '
        'colItemParticulars
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemParticulars.DefaultCellStyle = DataGridViewCellStyle21
        Me.colItemParticulars.HeaderText = "Particulars"
        Me.colItemParticulars.Name = "colItemParticulars"
        Me.colItemParticulars.ReadOnly = True
        Me.colItemParticulars.Width = 150
        '
        'colItemItemSpec
        '
        Me.colItemItemSpec.HeaderText = "Description"
        Me.colItemItemSpec.Name = "colItemItemSpec"
        Me.colItemItemSpec.ReadOnly = True
        Me.colItemItemSpec.Width = 150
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle14
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemQty.Width = 65
        '
        'colItemUnit
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemUnit.DefaultCellStyle = DataGridViewCellStyle20
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemUnit.Width = 40
        '
        'colItemRate
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemRate.DefaultCellStyle = DataGridViewCellStyle13
        Me.colItemRate.HeaderText = "Rate(Rs)"
        Me.colItemRate.Name = "colItemRate"
        Me.colItemRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemRate.Width = 75
        '
        'Column2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column2.HeaderText = "Disc(%)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'colItemDiscount
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemDiscount.DefaultCellStyle = DataGridViewCellStyle16
        Me.colItemDiscount.HeaderText = "Discount(Rs)"
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemDiscount.Width = 75
        '
        'colItemGross
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemGross.DefaultCellStyle = DataGridViewCellStyle17
        Me.colItemGross.HeaderText = "TotRate(Rs)"
        Me.colItemGross.Name = "colItemGross"
        Me.colItemGross.ReadOnly = True
        Me.colItemGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemGross.Width = 75
        '
        'colItemTax
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colItemTax.DefaultCellStyle = DataGridViewCellStyle18
        Me.colItemTax.HeaderText = "Tax(%)"
        Me.colItemTax.Name = "colItemTax"
        Me.colItemTax.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTax.Width = 50
        '
        'colItemTaxAmount
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemTaxAmount.DefaultCellStyle = DataGridViewCellStyle19
        Me.colItemTaxAmount.HeaderText = "VAT(Rs)"
        Me.colItemTaxAmount.Name = "colItemTaxAmount"
        Me.colItemTaxAmount.ReadOnly = True
        Me.colItemTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTaxAmount.Width = 70
        '
        'ColItemAmount
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColItemAmount.DefaultCellStyle = DataGridViewCellStyle22
        Me.ColItemAmount.HeaderText = "Amount(Rs)"
        Me.ColItemAmount.Name = "ColItemAmount"
        Me.ColItemAmount.ReadOnly = True
        Me.ColItemAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColItemAmount.Width = 80
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.menuPSave, Me.menuExport, Me.menuRe, Me.menuDelete})
        Me.MenuStrip1.Location = New System.Drawing.Point(412, 574)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(459, 27)
        Me.MenuStrip1.TabIndex = 200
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
        Me.menuPSave.Enabled = False
        Me.menuPSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuPSave.Name = "menuPSave"
        Me.menuPSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuPSave.Size = New System.Drawing.Size(100, 23)
        Me.menuPSave.Text = "Save && Print"
        '
        'menuExport
        '
        Me.menuExport.Enabled = False
        Me.menuExport.Name = "menuExport"
        Me.menuExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menuExport.Size = New System.Drawing.Size(111, 23)
        Me.menuExport.Text = "Save && Export"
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
        Me.menuDelete.Name = "menuDelete"
        Me.menuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menuDelete.Size = New System.Drawing.Size(102, 23)
        Me.menuDelete.Text = "Cancel Entry"
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbArea)
        Me.Panel6.Location = New System.Drawing.Point(716, 121)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(243, 25)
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
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(668, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 203
        Me.Label6.Text = "Area :"
        '
        'cmdDiscountReset
        '
        Me.cmdDiscountReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiscountReset.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiscountReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDiscountReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiscountReset.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReset.Location = New System.Drawing.Point(490, 359)
        Me.cmdDiscountReset.Name = "cmdDiscountReset"
        Me.cmdDiscountReset.Size = New System.Drawing.Size(18, 27)
        Me.cmdDiscountReset.TabIndex = 204
        Me.cmdDiscountReset.TabStop = False
        Me.cmdDiscountReset.UseVisualStyleBackColor = False
        '
        'lblTIN
        '
        Me.lblTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTIN.BackColor = System.Drawing.Color.Transparent
        Me.lblTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIN.Location = New System.Drawing.Point(183, 96)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.Size = New System.Drawing.Size(67, 18)
        Me.lblTIN.TabIndex = 205
        Me.lblTIN.Text = "TIN :"
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.chkIntraState)
        Me.GroupBox1.Controls.Add(Me.chkInterState)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(25, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox1.TabIndex = 207
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tax Type"
        '
        'chkIntraState
        '
        Me.chkIntraState.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkIntraState.AutoSize = True
        Me.chkIntraState.Checked = True
        Me.chkIntraState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIntraState.Location = New System.Drawing.Point(6, 16)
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
        Me.chkInterState.Location = New System.Drawing.Point(6, 32)
        Me.chkInterState.Name = "chkInterState"
        Me.chkInterState.Size = New System.Drawing.Size(81, 19)
        Me.chkInterState.TabIndex = 5
        Me.chkInterState.Text = "Inter-State"
        Me.chkInterState.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(210, 122)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 18)
        Me.Label24.TabIndex = 209
        Me.Label24.Text = "POS :"
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbPOS)
        Me.Panel9.Location = New System.Drawing.Point(253, 121)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(259, 25)
        Me.Panel9.TabIndex = 208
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
        Me.cmbPOS.Size = New System.Drawing.Size(257, 26)
        Me.cmbPOS.TabIndex = 1
        Me.cmbPOS.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(640, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 18)
        Me.Label9.TabIndex = 211
        Me.Label9.Text = "Invoice # :"
        '
        'txtBillNumber
        '
        Me.txtBillNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBillNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBillNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillNumber.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNumber.ForeColor = System.Drawing.Color.Black
        Me.txtBillNumber.Location = New System.Drawing.Point(716, 40)
        Me.txtBillNumber.MaxLength = 20
        Me.txtBillNumber.Name = "txtBillNumber"
        Me.txtBillNumber.Size = New System.Drawing.Size(128, 26)
        Me.txtBillNumber.TabIndex = 210
        Me.txtBillNumber.TabStop = False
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
        Me.GrpAmountPaid.Location = New System.Drawing.Point(31, 559)
        Me.GrpAmountPaid.Name = "GrpAmountPaid"
        Me.GrpAmountPaid.Size = New System.Drawing.Size(313, 76)
        Me.GrpAmountPaid.TabIndex = 212
        Me.GrpAmountPaid.TabStop = False
        Me.GrpAmountPaid.Text = "Amount Paid"
        '
        'txtNr
        '
        Me.txtNr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.txtNr.Location = New System.Drawing.Point(73, 44)
        Me.txtNr.MaxLength = 50
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(220, 27)
        Me.txtNr.TabIndex = 25
        '
        'txtAmountPaid
        '
        Me.txtAmountPaid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtAmountPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmountPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountPaid.Location = New System.Drawing.Point(73, 15)
        Me.txtAmountPaid.MaxLength = 10
        Me.txtAmountPaid.Name = "txtAmountPaid"
        Me.txtAmountPaid.Size = New System.Drawing.Size(80, 27)
        Me.txtAmountPaid.TabIndex = 1
        Me.txtAmountPaid.Text = "0.00"
        Me.txtAmountPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBankPaid
        '
        Me.txtBankPaid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBankPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBankPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankPaid.Location = New System.Drawing.Point(213, 15)
        Me.txtBankPaid.MaxLength = 10
        Me.txtBankPaid.Name = "txtBankPaid"
        Me.txtBankPaid.Size = New System.Drawing.Size(80, 27)
        Me.txtBankPaid.TabIndex = 2
        Me.txtBankPaid.Text = "0.00"
        Me.txtBankPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(162, 19)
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
        Me.Label12.Location = New System.Drawing.Point(22, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 19)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Cash :"
        '
        'lblNr
        '
        Me.lblNr.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblNr.AutoSize = True
        Me.lblNr.BackColor = System.Drawing.Color.Transparent
        Me.lblNr.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblNr.Location = New System.Drawing.Point(17, 48)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(54, 19)
        Me.lblNr.TabIndex = 26
        Me.lblNr.Text = "Nrrtn. :"
        '
        'chkAutoAmount
        '
        Me.chkAutoAmount.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkAutoAmount.AutoSize = True
        Me.chkAutoAmount.Checked = True
        Me.chkAutoAmount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAutoAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAmount.Location = New System.Drawing.Point(16, 559)
        Me.chkAutoAmount.Name = "chkAutoAmount"
        Me.chkAutoAmount.Size = New System.Drawing.Size(12, 11)
        Me.chkAutoAmount.TabIndex = 213
        Me.chkAutoAmount.TabStop = False
        Me.chkAutoAmount.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.chkURD)
        Me.GroupBox6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(25, 91)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(99, 37)
        Me.GroupBox6.TabIndex = 214
        Me.GroupBox6.TabStop = False
        '
        'chkURD
        '
        Me.chkURD.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkURD.AutoCheck = False
        Me.chkURD.AutoSize = True
        Me.chkURD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkURD.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.chkURD.Location = New System.Drawing.Point(8, 13)
        Me.chkURD.Name = "chkURD"
        Me.chkURD.Size = New System.Drawing.Size(49, 19)
        Me.chkURD.TabIndex = 155
        Me.chkURD.TabStop = False
        Me.chkURD.Text = "URD "
        Me.chkURD.UseVisualStyleBackColor = True
        '
        'Expense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(982, 647)
        Me.Controls.Add(Me.GrpAmountPaid)
        Me.Controls.Add(Me.chkAutoAmount)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBillNumber)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTIN)
        Me.Controls.Add(Me.cmdDiscountReset)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.chkRoundOff)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblDgFont)
        Me.Controls.Add(Me.PanBill)
        Me.Controls.Add(Me.txtDiscAllPercent)
        Me.Controls.Add(Me.lblDiscBar)
        Me.Controls.Add(Me.lblDiscBar2)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblBillType)
        Me.Controls.Add(Me.lblbillno)
        Me.Controls.Add(Me.cmdLoadContact)
        Me.Controls.Add(Me.grpExisting)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtadd)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.txtRoundOff)
        Me.Controls.Add(Me.lblGrdBar)
        Me.Controls.Add(Me.lblGrdTotal)
        Me.Controls.Add(Me.txtDiscAll)
        Me.Controls.Add(Me.lbllblbar)
        Me.Controls.Add(Me.lbladd)
        Me.Controls.Add(Me.lblcn)
        Me.Controls.Add(Me.txtcontact)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.PELDEVO_PROFIT.My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Expense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EXPENSE"
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.grpExisting.ResumeLayout(False)
        Me.PanBill.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.GrpAmountPaid.ResumeLayout(False)
        Me.GrpAmountPaid.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
