Partial Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle134 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle133 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgbill = New System.Windows.Forms.DataGridView()
        Me.colBillDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBillItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lblbillno = New System.Windows.Forms.Label()
        Me.lblBillType = New System.Windows.Forms.Label()
        Me.dgAdd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDeduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbllblbar = New System.Windows.Forms.Label()
        Me.txtDiscAll = New System.Windows.Forms.TextBox()
        Me.lblGrdTotal = New System.Windows.Forms.Label()
        Me.lblGrdBar = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbname = New System.Windows.Forms.ComboBox()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.txtcontact = New System.Windows.Forms.TextBox()
        Me.lblname = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.TabBill = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbTopic = New System.Windows.Forms.ComboBox()
        Me.txtAmountPaid = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrpAmountPaid = New System.Windows.Forms.GroupBox()
        Me.lblNr = New System.Windows.Forms.Label()
        Me.txtNr = New System.Windows.Forms.TextBox()
        Me.txtBankPaid = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkAutoAmount = New System.Windows.Forms.CheckBox()
        Me.grpExisting = New System.Windows.Forms.GroupBox()
        Me.cmdDue = New System.Windows.Forms.Button()
        Me.cmdLoadContact = New System.Windows.Forms.Button()
        Me.txtDiscAllPercent = New System.Windows.Forms.TextBox()
        Me.lblDiscBar = New System.Windows.Forms.Label()
        Me.lblDiscBar2 = New System.Windows.Forms.Label()
        Me.lblDgFont = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.PrintDocumentBill = New System.Drawing.Printing.PrintDocument()
        Me.chkRoundOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkShowZeroStock = New System.Windows.Forms.CheckBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.cmbBillMode = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbVATMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.colItemAdd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colItemItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colItemRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColItemAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPS = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colItemDiscPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuPSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRe = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbArea = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdDiscountReset = New System.Windows.Forms.Button()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblTotRate = New System.Windows.Forms.Label()
        Me.lblDiscTotal = New System.Windows.Forms.Label()
        Me.lblVat = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBillNumber = New System.Windows.Forms.TextBox()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIntraState = New System.Windows.Forms.RadioButton()
        Me.chkInterState = New System.Windows.Forms.RadioButton()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkURD = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbPOS = New System.Windows.Forms.ComboBox()
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabBill.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GrpAmountPaid.SuspendLayout()
        Me.grpExisting.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel9.SuspendLayout()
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
        Me.dgbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBillDlt, Me.colBillItemCode, Me.colBillParticulars, Me.colBillItemSpec, Me.Column4, Me.colBillHSN, Me.colBillQty, Me.colBillUnit, Me.colBillRate, Me.Column1, Me.colBillDiscount, Me.colBillGross, Me.colBillTax, Me.colBillTaxAmount, Me.colBillCess, Me.colBillCessAmount, Me.colBillAmount, Me.colBillValue, Me.colBillPS})
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgbill.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgbill.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgbill.EnableHeadersVisualStyles = False
        Me.dgbill.Location = New System.Drawing.Point(0, 0)
        Me.dgbill.Name = "dgbill"
        Me.dgbill.ReadOnly = True
        Me.dgbill.RowHeadersVisible = False
        Me.dgbill.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgbill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgbill.Size = New System.Drawing.Size(1163, 223)
        Me.dgbill.TabIndex = 16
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
        'colBillItemCode
        '
        Me.colBillItemCode.HeaderText = "Item code"
        Me.colBillItemCode.Name = "colBillItemCode"
        Me.colBillItemCode.ReadOnly = True
        Me.colBillItemCode.Width = 75
        '
        'colBillParticulars
        '
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillParticulars.DefaultCellStyle = DataGridViewCellStyle79
        Me.colBillParticulars.HeaderText = "Particulars"
        Me.colBillParticulars.Name = "colBillParticulars"
        Me.colBillParticulars.ReadOnly = True
        Me.colBillParticulars.Width = 150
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
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillQty.DefaultCellStyle = DataGridViewCellStyle73
        Me.colBillQty.HeaderText = "Quantity"
        Me.colBillQty.Name = "colBillQty"
        Me.colBillQty.ReadOnly = True
        Me.colBillQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillQty.Width = 75
        '
        'colBillUnit
        '
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillUnit.DefaultCellStyle = DataGridViewCellStyle75
        Me.colBillUnit.HeaderText = "Unit"
        Me.colBillUnit.Name = "colBillUnit"
        Me.colBillUnit.ReadOnly = True
        Me.colBillUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillUnit.Width = 40
        '
        'colBillRate
        '
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillRate.DefaultCellStyle = DataGridViewCellStyle76
        Me.colBillRate.HeaderText = "Rate(Rs)"
        Me.colBillRate.Name = "colBillRate"
        Me.colBillRate.ReadOnly = True
        Me.colBillRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillRate.Width = 75
        '
        'Column1
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle55
        Me.Column1.HeaderText = "Disc(%)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'colBillDiscount
        '
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillDiscount.DefaultCellStyle = DataGridViewCellStyle56
        Me.colBillDiscount.HeaderText = "Discount(Rs)"
        Me.colBillDiscount.Name = "colBillDiscount"
        Me.colBillDiscount.ReadOnly = True
        Me.colBillDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillDiscount.Width = 75
        '
        'colBillGross
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillGross.DefaultCellStyle = DataGridViewCellStyle66
        Me.colBillGross.HeaderText = "TotRate(Rs)"
        Me.colBillGross.Name = "colBillGross"
        Me.colBillGross.ReadOnly = True
        Me.colBillGross.Width = 75
        '
        'colBillTax
        '
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTax.DefaultCellStyle = DataGridViewCellStyle80
        Me.colBillTax.HeaderText = "Tax(%)"
        Me.colBillTax.Name = "colBillTax"
        Me.colBillTax.ReadOnly = True
        Me.colBillTax.Width = 50
        '
        'colBillTaxAmount
        '
        DataGridViewCellStyle132.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTaxAmount.DefaultCellStyle = DataGridViewCellStyle132
        Me.colBillTaxAmount.HeaderText = "VAT(Rs)"
        Me.colBillTaxAmount.Name = "colBillTaxAmount"
        Me.colBillTaxAmount.ReadOnly = True
        Me.colBillTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTaxAmount.Width = 75
        '
        'colBillCess
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCess.DefaultCellStyle = DataGridViewCellStyle59
        Me.colBillCess.HeaderText = "Cess(%)"
        Me.colBillCess.Name = "colBillCess"
        Me.colBillCess.ReadOnly = True
        Me.colBillCess.Width = 50
        '
        'colBillCessAmount
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCessAmount.DefaultCellStyle = DataGridViewCellStyle60
        Me.colBillCessAmount.HeaderText = "Cess(Rs)"
        Me.colBillCessAmount.Name = "colBillCessAmount"
        Me.colBillCessAmount.ReadOnly = True
        Me.colBillCessAmount.Width = 70
        '
        'colBillAmount
        '
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillAmount.DefaultCellStyle = DataGridViewCellStyle61
        Me.colBillAmount.HeaderText = "Amount(Rs)"
        Me.colBillAmount.Name = "colBillAmount"
        Me.colBillAmount.ReadOnly = True
        Me.colBillAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillAmount.Width = 80
        '
        'colBillValue
        '
        Me.colBillValue.HeaderText = "Value"
        Me.colBillValue.Name = "colBillValue"
        Me.colBillValue.ReadOnly = True
        Me.colBillValue.Visible = False
        Me.colBillValue.Width = 50
        '
        'colBillPS
        '
        Me.colBillPS.HeaderText = "P.S"
        Me.colBillPS.Name = "colBillPS"
        Me.colBillPS.ReadOnly = True
        Me.colBillPS.Width = 30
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
        Me.lblhead.Size = New System.Drawing.Size(1169, 38)
        Me.lblhead.TabIndex = 15
        Me.lblhead.Text = "DEBIT NOTE"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(971, 625)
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
        Me.lblbillno.Location = New System.Drawing.Point(901, 11)
        Me.lblbillno.Name = "lblbillno"
        Me.lblbillno.Size = New System.Drawing.Size(32, 19)
        Me.lblbillno.TabIndex = 36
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
        Me.lblBillType.Location = New System.Drawing.Point(770, 11)
        Me.lblBillType.Name = "lblBillType"
        Me.lblBillType.Size = New System.Drawing.Size(114, 19)
        Me.lblBillType.TabIndex = 37
        Me.lblBillType.Text = "Entry Number :"
        Me.lblBillType.Visible = False
        '
        'dgAdd
        '
        Me.dgAdd.AllowUserToAddRows = False
        Me.dgAdd.AllowUserToDeleteRows = False
        Me.dgAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAdd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column17, Me.DataGridViewTextBoxColumn3})
        Me.dgAdd.Location = New System.Drawing.Point(89, 136)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        Me.dgAdd.RowHeadersVisible = False
        Me.dgAdd.Size = New System.Drawing.Size(493, 87)
        Me.dgAdd.TabIndex = 96
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle62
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
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewTextBoxColumn3.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgDeduct
        '
        Me.dgDeduct.AllowUserToAddRows = False
        Me.dgDeduct.AllowUserToDeleteRows = False
        Me.dgDeduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDeduct.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column18, Me.DataGridViewTextBoxColumn4})
        Me.dgDeduct.Location = New System.Drawing.Point(580, 136)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        Me.dgDeduct.RowHeadersVisible = False
        Me.dgDeduct.Size = New System.Drawing.Size(476, 87)
        Me.dgDeduct.TabIndex = 97
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle64
        Me.DataGridViewTextBoxColumn2.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'Column18
        '
        Me.Column18.HeaderText = "Batch"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle65
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lbllblbar
        '
        Me.lbllblbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbllblbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbllblbar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllblbar.ForeColor = System.Drawing.Color.Black
        Me.lbllblbar.Location = New System.Drawing.Point(0, 377)
        Me.lbllblbar.Name = "lbllblbar"
        Me.lbllblbar.Size = New System.Drawing.Size(1168, 28)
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
        Me.txtDiscAll.Location = New System.Drawing.Point(404, 377)
        Me.txtDiscAll.MaxLength = 10
        Me.txtDiscAll.Name = "txtDiscAll"
        Me.txtDiscAll.Size = New System.Drawing.Size(75, 27)
        Me.txtDiscAll.TabIndex = 5
        Me.txtDiscAll.TabStop = False
        Me.txtDiscAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrdTotal
        '
        Me.lblGrdTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrdTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblGrdTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrdTotal.ForeColor = System.Drawing.Color.Red
        Me.lblGrdTotal.Location = New System.Drawing.Point(874, 377)
        Me.lblGrdTotal.Name = "lblGrdTotal"
        Me.lblGrdTotal.Size = New System.Drawing.Size(189, 28)
        Me.lblGrdTotal.TabIndex = 100
        Me.lblGrdTotal.Text = "0.00"
        Me.lblGrdTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGrdBar
        '
        Me.lblGrdBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrdBar.AutoSize = True
        Me.lblGrdBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblGrdBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrdBar.ForeColor = System.Drawing.Color.Black
        Me.lblGrdBar.Location = New System.Drawing.Point(738, 381)
        Me.lblGrdBar.Name = "lblGrdBar"
        Me.lblGrdBar.Size = New System.Drawing.Size(122, 19)
        Me.lblGrdBar.TabIndex = 101
        Me.lblGrdBar.Text = "Grand Total(Rs) :"
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(319, 94)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(265, 26)
        Me.txtTIN.TabIndex = 1
        Me.txtTIN.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(199, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 18)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "Contact number :"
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
        Me.cmbname.Size = New System.Drawing.Size(263, 26)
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
        Me.lbladd.Location = New System.Drawing.Point(694, 68)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(69, 19)
        Me.lbladd.TabIndex = 122
        Me.lbladd.Text = "Address :"
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(772, 67)
        Me.txtadd.MaxLength = 100
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(243, 53)
        Me.txtadd.TabIndex = 1
        Me.txtadd.TabStop = False
        '
        'txtcontact
        '
        Me.txtcontact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtcontact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtcontact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcontact.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontact.Location = New System.Drawing.Point(319, 67)
        Me.txtcontact.MaxLength = 13
        Me.txtcontact.Name = "txtcontact"
        Me.txtcontact.Size = New System.Drawing.Size(248, 26)
        Me.txtcontact.TabIndex = 1
        Me.txtcontact.TabStop = False
        '
        'lblname
        '
        Me.lblname.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblname.AutoSize = True
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.Location = New System.Drawing.Point(186, 44)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(127, 18)
        Me.lblname.TabIndex = 120
        Me.lblname.Text = "*Distributor name :"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.dtDate.Location = New System.Drawing.Point(122, 5)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.ShowCheckBox = True
        Me.dtDate.Size = New System.Drawing.Size(219, 27)
        Me.dtDate.TabIndex = 116
        Me.dtDate.TabStop = False
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRoundOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Red
        Me.txtRoundOff.Location = New System.Drawing.Point(644, 377)
        Me.txtRoundOff.MaxLength = 7
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.Size = New System.Drawing.Size(82, 27)
        Me.txtRoundOff.TabIndex = 5
        Me.txtRoundOff.TabStop = False
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabBill
        '
        Me.TabBill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabBill.Controls.Add(Me.TabPage1)
        Me.TabBill.Controls.Add(Me.TabPage3)
        Me.TabBill.Location = New System.Drawing.Point(-2, 128)
        Me.TabBill.Name = "TabBill"
        Me.TabBill.SelectedIndex = 0
        Me.TabBill.Size = New System.Drawing.Size(1171, 249)
        Me.TabBill.TabIndex = 1
        Me.TabBill.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.dgDeduct)
        Me.TabPage1.Controls.Add(Me.dgAdd)
        Me.TabPage1.Controls.Add(Me.dgbill)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1163, 223)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Particulars"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Panel5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1163, 223)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Note"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(313, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 19)
        Me.Label1.TabIndex = 133
        Me.Label1.Text = "Topic :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbTopic)
        Me.Panel5.Location = New System.Drawing.Point(315, 47)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(267, 28)
        Me.Panel5.TabIndex = 132
        '
        'cmbTopic
        '
        Me.cmbTopic.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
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
        'txtAmountPaid
        '
        Me.txtAmountPaid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAmountPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAmountPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountPaid.Location = New System.Drawing.Point(57, 17)
        Me.txtAmountPaid.MaxLength = 10
        Me.txtAmountPaid.Name = "txtAmountPaid"
        Me.txtAmountPaid.Size = New System.Drawing.Size(100, 27)
        Me.txtAmountPaid.TabIndex = 1
        Me.txtAmountPaid.Text = "0.00"
        Me.txtAmountPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbname)
        Me.Panel1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(319, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(265, 26)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'GrpAmountPaid
        '
        Me.GrpAmountPaid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GrpAmountPaid.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GrpAmountPaid.Controls.Add(Me.lblNr)
        Me.GrpAmountPaid.Controls.Add(Me.txtNr)
        Me.GrpAmountPaid.Controls.Add(Me.txtBankPaid)
        Me.GrpAmountPaid.Controls.Add(Me.Label15)
        Me.GrpAmountPaid.Controls.Add(Me.Label12)
        Me.GrpAmountPaid.Controls.Add(Me.txtAmountPaid)
        Me.GrpAmountPaid.Location = New System.Drawing.Point(117, 569)
        Me.GrpAmountPaid.Name = "GrpAmountPaid"
        Me.GrpAmountPaid.Size = New System.Drawing.Size(542, 50)
        Me.GrpAmountPaid.TabIndex = 3
        Me.GrpAmountPaid.TabStop = False
        Me.GrpAmountPaid.Text = "Amount Paid"
        '
        'lblNr
        '
        Me.lblNr.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblNr.AutoSize = True
        Me.lblNr.BackColor = System.Drawing.Color.Transparent
        Me.lblNr.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNr.Location = New System.Drawing.Point(318, 22)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(45, 15)
        Me.lblNr.TabIndex = 28
        Me.lblNr.Text = "Nrrtn. :"
        '
        'txtNr
        '
        Me.txtNr.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNr.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNr.Location = New System.Drawing.Point(363, 20)
        Me.txtNr.MaxLength = 50
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(167, 23)
        Me.txtNr.TabIndex = 27
        '
        'txtBankPaid
        '
        Me.txtBankPaid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtBankPaid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBankPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBankPaid.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBankPaid.Location = New System.Drawing.Point(214, 17)
        Me.txtBankPaid.MaxLength = 10
        Me.txtBankPaid.Name = "txtBankPaid"
        Me.txtBankPaid.Size = New System.Drawing.Size(100, 27)
        Me.txtBankPaid.TabIndex = 2
        Me.txtBankPaid.Text = "0.00"
        Me.txtBankPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(163, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 19)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Bank :"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 19)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Cash :"
        '
        'chkAutoAmount
        '
        Me.chkAutoAmount.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkAutoAmount.AutoSize = True
        Me.chkAutoAmount.Checked = True
        Me.chkAutoAmount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoAmount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAutoAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoAmount.Location = New System.Drawing.Point(105, 576)
        Me.chkAutoAmount.Name = "chkAutoAmount"
        Me.chkAutoAmount.Size = New System.Drawing.Size(12, 11)
        Me.chkAutoAmount.TabIndex = 169
        Me.chkAutoAmount.TabStop = False
        Me.chkAutoAmount.UseVisualStyleBackColor = True
        '
        'grpExisting
        '
        Me.grpExisting.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpExisting.Controls.Add(Me.cmdDue)
        Me.grpExisting.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExisting.ForeColor = System.Drawing.Color.Maroon
        Me.grpExisting.Location = New System.Drawing.Point(589, 40)
        Me.grpExisting.Name = "grpExisting"
        Me.grpExisting.Size = New System.Drawing.Size(92, 57)
        Me.grpExisting.TabIndex = 148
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
        Me.cmdDue.Location = New System.Drawing.Point(6, 22)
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
        Me.cmdLoadContact.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLoadContact.Location = New System.Drawing.Point(566, 67)
        Me.cmdLoadContact.Name = "cmdLoadContact"
        Me.cmdLoadContact.Size = New System.Drawing.Size(18, 26)
        Me.cmdLoadContact.TabIndex = 153
        Me.cmdLoadContact.TabStop = False
        Me.cmdLoadContact.UseVisualStyleBackColor = False
        '
        'txtDiscAllPercent
        '
        Me.txtDiscAllPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAllPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiscAllPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAllPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAllPercent.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAllPercent.Location = New System.Drawing.Point(298, 377)
        Me.txtDiscAllPercent.MaxLength = 5
        Me.txtDiscAllPercent.Name = "txtDiscAllPercent"
        Me.txtDiscAllPercent.Size = New System.Drawing.Size(44, 27)
        Me.txtDiscAllPercent.TabIndex = 167
        Me.txtDiscAllPercent.TabStop = False
        Me.txtDiscAllPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscBar
        '
        Me.lblDiscBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar.AutoSize = True
        Me.lblDiscBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDiscBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar.Location = New System.Drawing.Point(345, 381)
        Me.lblDiscBar.Name = "lblDiscBar"
        Me.lblDiscBar.Size = New System.Drawing.Size(53, 19)
        Me.lblDiscBar.TabIndex = 166
        Me.lblDiscBar.Text = "Or Rs :"
        '
        'lblDiscBar2
        '
        Me.lblDiscBar2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar2.AutoSize = True
        Me.lblDiscBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDiscBar2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar2.ForeColor = System.Drawing.Color.Black
        Me.lblDiscBar2.Location = New System.Drawing.Point(198, 381)
        Me.lblDiscBar2.Name = "lblDiscBar2"
        Me.lblDiscBar2.Size = New System.Drawing.Size(97, 19)
        Me.lblDiscBar2.TabIndex = 165
        Me.lblDiscBar2.Text = "Discount : % :"
        '
        'lblDgFont
        '
        Me.lblDgFont.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDgFont.AutoSize = True
        Me.lblDgFont.BackColor = System.Drawing.Color.Transparent
        Me.lblDgFont.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDgFont.Location = New System.Drawing.Point(592, 99)
        Me.lblDgFont.Name = "lblDgFont"
        Me.lblDgFont.Size = New System.Drawing.Size(49, 15)
        Me.lblDgFont.TabIndex = 178
        Me.lblDgFont.Text = "Dg Font"
        Me.lblDgFont.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(650, 100)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 15)
        Me.lblTotal.TabIndex = 182
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.Visible = False
        '
        'chkRoundOff
        '
        Me.chkRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkRoundOff.AutoSize = True
        Me.chkRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRoundOff.Location = New System.Drawing.Point(510, 379)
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
        Me.GroupBox4.Controls.Add(Me.chkShowZeroStock)
        Me.GroupBox4.Controls.Add(Me.Panel22)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Controls.Add(Me.lblStock)
        Me.GroupBox4.Controls.Add(Me.dgItem)
        Me.GroupBox4.Controls.Add(Me.txtDesc)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(-1, 404)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1170, 160)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'chkShowZeroStock
        '
        Me.chkShowZeroStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkShowZeroStock.AutoSize = True
        Me.chkShowZeroStock.BackColor = System.Drawing.Color.BurlyWood
        Me.chkShowZeroStock.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowZeroStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowZeroStock.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowZeroStock.ForeColor = System.Drawing.Color.Black
        Me.chkShowZeroStock.Location = New System.Drawing.Point(317, 9)
        Me.chkShowZeroStock.Name = "chkShowZeroStock"
        Me.chkShowZeroStock.Size = New System.Drawing.Size(83, 17)
        Me.chkShowZeroStock.TabIndex = 216
        Me.chkShowZeroStock.TabStop = False
        Me.chkShowZeroStock.Text = "Show 0 stock"
        Me.chkShowZeroStock.UseVisualStyleBackColor = False
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbBillMode)
        Me.Panel22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(239, 29)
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
        Me.Label36.Location = New System.Drawing.Point(181, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 214
        Me.Label36.Text = "Bill mode :"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbVATMethod)
        Me.Panel2.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Panel2.Location = New System.Drawing.Point(239, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(78, 20)
        Me.Panel2.TabIndex = 207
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
        Me.Label8.Location = New System.Drawing.Point(171, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 208
        Me.Label8.Text = "TAX Method :"
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbSearch)
        Me.Panel4.Location = New System.Drawing.Point(405, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(322, 25)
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
        Me.cmbSearch.Size = New System.Drawing.Size(320, 26)
        Me.cmbSearch.Sorted = True
        Me.cmbSearch.TabIndex = 1
        Me.cmbSearch.Text = "Search..."
        '
        'lblStock
        '
        Me.lblStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblStock.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStock.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.lblStock.ForeColor = System.Drawing.Color.Black
        Me.lblStock.Location = New System.Drawing.Point(405, 33)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(322, 13)
        Me.lblStock.TabIndex = 136
        Me.lblStock.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemAdd, Me.colItemItemCode, Me.colItemParticulars, Me.colItemItemSpec, Me.Column3, Me.colItemHSN, Me.colItemQty, Me.colItemUnit, Me.colItemRate, Me.Column2, Me.colItemDiscount, Me.colItemGross, Me.colItemTax, Me.colItemTaxAmount, Me.colItemCess, Me.colItemCessAmount, Me.ColItemAmount, Me.colItemValue, Me.colItemPS, Me.colItemDiscPercent, Me.colItemPRate})
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle67.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle67
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(1, 50)
        Me.dgItem.MultiSelect = False
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(1168, 108)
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
        'colItemItemCode
        '
        Me.colItemItemCode.HeaderText = "Item code"
        Me.colItemItemCode.Name = "colItemItemCode"
        Me.colItemItemCode.ReadOnly = True
        Me.colItemItemCode.Width = 75
        '
        'colItemParticulars
        '
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemParticulars.DefaultCellStyle = DataGridViewCellStyle68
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
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle72
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemQty.Width = 75
        '
        'colItemUnit
        '
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemUnit.DefaultCellStyle = DataGridViewCellStyle74
        Me.colItemUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemUnit.Width = 40
        '
        'colItemRate
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemRate.DefaultCellStyle = DataGridViewCellStyle77
        Me.colItemRate.HeaderText = "Rate(Rs)"
        Me.colItemRate.Name = "colItemRate"
        Me.colItemRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemRate.Width = 75
        '
        'Column2
        '
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle78
        Me.Column2.HeaderText = "Disc(%)"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'colItemDiscount
        '
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemDiscount.DefaultCellStyle = DataGridViewCellStyle57
        Me.colItemDiscount.HeaderText = "Discount(Rs)"
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemDiscount.Width = 75
        '
        'colItemGross
        '
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemGross.DefaultCellStyle = DataGridViewCellStyle58
        Me.colItemGross.HeaderText = "TotRate(Rs)"
        Me.colItemGross.Name = "colItemGross"
        Me.colItemGross.ReadOnly = True
        Me.colItemGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemGross.Width = 75
        '
        'colItemTax
        '
        DataGridViewCellStyle134.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle134.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colItemTax.DefaultCellStyle = DataGridViewCellStyle134
        Me.colItemTax.HeaderText = "Tax(%)"
        Me.colItemTax.Name = "colItemTax"
        Me.colItemTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTax.Width = 50
        '
        'colItemTaxAmount
        '
        DataGridViewCellStyle133.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle133.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemTaxAmount.DefaultCellStyle = DataGridViewCellStyle133
        Me.colItemTaxAmount.HeaderText = "VAT(Rs)"
        Me.colItemTaxAmount.Name = "colItemTaxAmount"
        Me.colItemTaxAmount.ReadOnly = True
        Me.colItemTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTaxAmount.Width = 75
        '
        'colItemCess
        '
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCess.DefaultCellStyle = DataGridViewCellStyle69
        Me.colItemCess.HeaderText = "Cess(%)"
        Me.colItemCess.MaxInputLength = 5
        Me.colItemCess.Name = "colItemCess"
        Me.colItemCess.Width = 50
        '
        'colItemCessAmount
        '
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCessAmount.DefaultCellStyle = DataGridViewCellStyle70
        Me.colItemCessAmount.HeaderText = "Cess(Rs)"
        Me.colItemCessAmount.Name = "colItemCessAmount"
        Me.colItemCessAmount.ReadOnly = True
        Me.colItemCessAmount.Width = 70
        '
        'ColItemAmount
        '
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColItemAmount.DefaultCellStyle = DataGridViewCellStyle71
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
        'colItemPS
        '
        Me.colItemPS.HeaderText = "Free"
        Me.colItemPS.Name = "colItemPS"
        Me.colItemPS.ReadOnly = True
        Me.colItemPS.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemPS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colItemPS.Width = 30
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
        'txtDesc
        '
        Me.txtDesc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.txtDesc.Location = New System.Drawing.Point(868, 9)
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
        Me.Label14.Location = New System.Drawing.Point(782, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 36)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "Item" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description :"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(13, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 201
        Me.Label3.Text = "ITEM PARTICULAR"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(13, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "SERVICE PARTICULAR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.LightGreen
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 200
        Me.Label4.Text = "CUSTOM PARTICULAR"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'menuSave
        '
        Me.menuSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuSave.Name = "menuSave"
        Me.menuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuSave.Size = New System.Drawing.Size(51, 23)
        Me.menuSave.Text = "Save"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.menuPSave, Me.menuRe, Me.menuDelete})
        Me.MenuStrip1.Location = New System.Drawing.Point(694, 576)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(361, 27)
        Me.MenuStrip1.TabIndex = 201
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuPSave
        '
        Me.menuPSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuPSave.Name = "menuPSave"
        Me.menuPSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuPSave.Size = New System.Drawing.Size(113, 23)
        Me.menuPSave.Text = "Save and Print"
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
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbArea)
        Me.Panel6.Location = New System.Drawing.Point(772, 121)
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
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(719, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 210
        Me.Label7.Text = "Area :"
        '
        'cmdDiscountReset
        '
        Me.cmdDiscountReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiscountReset.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiscountReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDiscountReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiscountReset.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReset.Location = New System.Drawing.Point(478, 377)
        Me.cmdDiscountReset.Name = "cmdDiscountReset"
        Me.cmdDiscountReset.Size = New System.Drawing.Size(18, 27)
        Me.cmdDiscountReset.TabIndex = 211
        Me.cmdDiscountReset.TabStop = False
        Me.cmdDiscountReset.UseVisualStyleBackColor = False
        '
        'lblQty
        '
        Me.lblQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblQty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(342, 622)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(93, 24)
        Me.lblQty.TabIndex = 215
        Me.lblQty.Text = "0.000"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQty.Visible = False
        '
        'lblTotRate
        '
        Me.lblTotRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTotRate.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotRate.Location = New System.Drawing.Point(439, 622)
        Me.lblTotRate.Name = "lblTotRate"
        Me.lblTotRate.Size = New System.Drawing.Size(93, 23)
        Me.lblTotRate.TabIndex = 214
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
        Me.lblDiscTotal.Location = New System.Drawing.Point(541, 622)
        Me.lblDiscTotal.Name = "lblDiscTotal"
        Me.lblDiscTotal.Size = New System.Drawing.Size(93, 23)
        Me.lblDiscTotal.TabIndex = 212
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
        Me.lblVat.Location = New System.Drawing.Point(640, 622)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(93, 23)
        Me.lblVat.TabIndex = 213
        Me.lblVat.Text = "0.00"
        Me.lblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVat.Visible = False
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(222, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 18)
        Me.Label9.TabIndex = 217
        Me.Label9.Text = "Ref. number :"
        '
        'txtBillNumber
        '
        Me.txtBillNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBillNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBillNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillNumber.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNumber.ForeColor = System.Drawing.Color.Black
        Me.txtBillNumber.Location = New System.Drawing.Point(319, 121)
        Me.txtBillNumber.MaxLength = 20
        Me.txtBillNumber.Name = "txtBillNumber"
        Me.txtBillNumber.Size = New System.Drawing.Size(266, 26)
        Me.txtBillNumber.TabIndex = 216
        Me.txtBillNumber.TabStop = False
        '
        'lblTIN
        '
        Me.lblTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTIN.BackColor = System.Drawing.Color.Transparent
        Me.lblTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIN.Location = New System.Drawing.Point(228, 94)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.Size = New System.Drawing.Size(85, 18)
        Me.lblTIN.TabIndex = 218
        Me.lblTIN.Text = "TIN :"
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox1.Controls.Add(Me.chkIntraState)
        Me.GroupBox1.Controls.Add(Me.chkInterState)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(74, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox1.TabIndex = 219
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
        'lblCess
        '
        Me.lblCess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCess.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCess.Location = New System.Drawing.Point(739, 622)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(93, 23)
        Me.lblCess.TabIndex = 220
        Me.lblCess.Text = "0.00"
        Me.lblCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCess.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.chkURD)
        Me.GroupBox6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(74, 87)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(99, 37)
        Me.GroupBox6.TabIndex = 221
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
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(723, 44)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 18)
        Me.Label24.TabIndex = 223
        Me.Label24.Text = "POS :"
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbPOS)
        Me.Panel9.Location = New System.Drawing.Point(772, 40)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(243, 25)
        Me.Panel9.TabIndex = 222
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
        'ReturnPurchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1169, 647)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.lblCess)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTIN)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBillNumber)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblTotRate)
        Me.Controls.Add(Me.lblDiscTotal)
        Me.Controls.Add(Me.lblVat)
        Me.Controls.Add(Me.cmdDiscountReset)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.chkRoundOff)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblDgFont)
        Me.Controls.Add(Me.chkAutoAmount)
        Me.Controls.Add(Me.txtDiscAllPercent)
        Me.Controls.Add(Me.lblDiscBar)
        Me.Controls.Add(Me.lblDiscBar2)
        Me.Controls.Add(Me.cmdLoadContact)
        Me.Controls.Add(Me.grpExisting)
        Me.Controls.Add(Me.GrpAmountPaid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRoundOff)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lbladd)
        Me.Controls.Add(Me.txtadd)
        Me.Controls.Add(Me.txtcontact)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblGrdBar)
        Me.Controls.Add(Me.lblGrdTotal)
        Me.Controls.Add(Me.txtDiscAll)
        Me.Controls.Add(Me.lbllblbar)
        Me.Controls.Add(Me.lblBillType)
        Me.Controls.Add(Me.lblbillno)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.TabBill)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ReturnPurchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DEBIT NOTE"
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabBill.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GrpAmountPaid.ResumeLayout(False)
        Me.GrpAmountPaid.PerformLayout()
        Me.grpExisting.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
