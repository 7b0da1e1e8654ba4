Partial Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgbill = New System.Windows.Forms.DataGridView()
        Me.colBillDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBillItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillSPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillGross = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillTaxAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillCessAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillPS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lblbillno = New System.Windows.Forms.Label()
        Me.lblBillType = New System.Windows.Forms.Label()
        Me.dgAdd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDeduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbllblbar = New System.Windows.Forms.Label()
        Me.txtDiscAll = New System.Windows.Forms.TextBox()
        Me.lblGrdTotal = New System.Windows.Forms.Label()
        Me.lblGrdBar = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBillNumber = New System.Windows.Forms.TextBox()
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
        Me.panMain = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.lblResale = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbPOS = New System.Windows.Forms.ComboBox()
        Me.lblCess = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkIntraState = New System.Windows.Forms.RadioButton()
        Me.chkInterState = New System.Windows.Forms.RadioButton()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.cmdDiscountReset = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbArea = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblTotRate = New System.Windows.Forms.Label()
        Me.lblDiscTotal = New System.Windows.Forms.Label()
        Me.lblVat = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuStockControlForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRe = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBarCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkRoundOff = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkURD = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNewItem = New System.Windows.Forms.CheckBox()
        Me.chkShowZeroStock = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmbItemGroup = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.cmdBulkSpec = New System.Windows.Forms.Button()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.colItemAdd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colItemItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colItemRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemSPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.colItemEPRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.cmbBillMode = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbVATMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtProfitPercent = New System.Windows.Forms.TextBox()
        Me.chkItemGroup = New System.Windows.Forms.CheckBox()
        Me.grpBulkSpec = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtBulkCess = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtBulkHSN = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtBulkDiscount = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtBulkPurchaseRate = New System.Windows.Forms.TextBox()
        Me.txtBulkSalesRate = New System.Windows.Forms.TextBox()
        Me.txtBulkMRP = New System.Windows.Forms.TextBox()
        Me.txtBulkVAT = New System.Windows.Forms.TextBox()
        Me.txtBulkUnit = New System.Windows.Forms.TextBox()
        Me.dgBulkSpec = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblBulkName = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdBulkSave = New System.Windows.Forms.Button()
        Me.cmdBulkClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListBulkSpec = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdBulkGen = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbBulkBatch = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkBulkMsg = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkBulkAddCodeSpec = New System.Windows.Forms.CheckBox()
        Me.txtBulkSpecTemp = New System.Windows.Forms.TextBox()
        Me.chkBulkQty = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnBulkFree = New System.Windows.Forms.RadioButton()
        Me.btnBulkPriced = New System.Windows.Forms.RadioButton()
        Me.cmdBulkAdd = New System.Windows.Forms.Button()
        Me.txtBulkQuantity = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbBulkSpec = New System.Windows.Forms.ComboBox()
        Me.txtBulkItemCode = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtBulkDescription = New System.Windows.Forms.TextBox()
        Me.PrintDocumentBill = New System.Drawing.Printing.PrintDocument()
        Me.contextBarcode = New System.Windows.Forms.ContextMenuStrip(Me.components)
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
        Me.panMain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpBulkSpec.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgBulkSpec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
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
        Me.dgbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBillDlt, Me.colBillItemCode, Me.colBillParticulars, Me.colBillItemSpec, Me.Column5, Me.colBillHSN, Me.colBillQty, Me.colBillUnit, Me.colBillRate, Me.colBillSPrice, Me.colBillMRP, Me.Column2, Me.colBillDiscount, Me.colBillGross, Me.colBillTax, Me.colBillTaxAmount, Me.colBillCess, Me.colBillCessAmount, Me.colBillAmount, Me.colBillValue, Me.Column1, Me.colBillPS, Me.Column7})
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
        Me.dgbill.MultiSelect = False
        Me.dgbill.Name = "dgbill"
        Me.dgbill.ReadOnly = True
        Me.dgbill.RowHeadersVisible = False
        Me.dgbill.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgbill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgbill.Size = New System.Drawing.Size(1218, 223)
        Me.dgbill.TabIndex = 1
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
        Me.colBillItemCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillItemCode.Width = 75
        '
        'colBillParticulars
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillParticulars.DefaultCellStyle = DataGridViewCellStyle2
        Me.colBillParticulars.HeaderText = "Particulars"
        Me.colBillParticulars.Name = "colBillParticulars"
        Me.colBillParticulars.ReadOnly = True
        Me.colBillParticulars.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillParticulars.Width = 150
        '
        'colBillItemSpec
        '
        Me.colBillItemSpec.HeaderText = "Specification"
        Me.colBillItemSpec.Name = "colBillItemSpec"
        Me.colBillItemSpec.ReadOnly = True
        Me.colBillItemSpec.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillItemSpec.Width = 125
        '
        'Column5
        '
        Me.Column5.HeaderText = "Batch"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'colBillHSN
        '
        Me.colBillHSN.HeaderText = "HSN"
        Me.colBillHSN.Name = "colBillHSN"
        Me.colBillHSN.ReadOnly = True
        Me.colBillHSN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillHSN.Width = 50
        '
        'colBillQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colBillQty.HeaderText = "Quantity"
        Me.colBillQty.Name = "colBillQty"
        Me.colBillQty.ReadOnly = True
        Me.colBillQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillQty.Width = 65
        '
        'colBillUnit
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillUnit.DefaultCellStyle = DataGridViewCellStyle4
        Me.colBillUnit.HeaderText = "Unit"
        Me.colBillUnit.Name = "colBillUnit"
        Me.colBillUnit.ReadOnly = True
        Me.colBillUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillUnit.Width = 40
        '
        'colBillRate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillRate.DefaultCellStyle = DataGridViewCellStyle5
        Me.colBillRate.HeaderText = "Rate(Rs)"
        Me.colBillRate.Name = "colBillRate"
        Me.colBillRate.ReadOnly = True
        Me.colBillRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillRate.Width = 75
        '
        'colBillSPrice
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillSPrice.DefaultCellStyle = DataGridViewCellStyle6
        Me.colBillSPrice.HeaderText = "S.Rate(Rs)"
        Me.colBillSPrice.Name = "colBillSPrice"
        Me.colBillSPrice.ReadOnly = True
        Me.colBillSPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillSPrice.Width = 70
        '
        'colBillMRP
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillMRP.DefaultCellStyle = DataGridViewCellStyle7
        Me.colBillMRP.HeaderText = "MRP"
        Me.colBillMRP.Name = "colBillMRP"
        Me.colBillMRP.ReadOnly = True
        Me.colBillMRP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillMRP.Width = 70
        '
        'Column2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column2.HeaderText = "Disc(%)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'colBillDiscount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillDiscount.DefaultCellStyle = DataGridViewCellStyle9
        Me.colBillDiscount.HeaderText = "Discount(Rs)"
        Me.colBillDiscount.Name = "colBillDiscount"
        Me.colBillDiscount.ReadOnly = True
        Me.colBillDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillDiscount.Width = 70
        '
        'colBillGross
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillGross.DefaultCellStyle = DataGridViewCellStyle10
        Me.colBillGross.HeaderText = "TotRate(Rs)"
        Me.colBillGross.Name = "colBillGross"
        Me.colBillGross.ReadOnly = True
        Me.colBillGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillGross.Width = 75
        '
        'colBillTax
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTax.DefaultCellStyle = DataGridViewCellStyle11
        Me.colBillTax.HeaderText = "Tax(%)"
        Me.colBillTax.Name = "colBillTax"
        Me.colBillTax.ReadOnly = True
        Me.colBillTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTax.Width = 50
        '
        'colBillTaxAmount
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillTaxAmount.DefaultCellStyle = DataGridViewCellStyle12
        Me.colBillTaxAmount.HeaderText = "VAT(Rs)"
        Me.colBillTaxAmount.Name = "colBillTaxAmount"
        Me.colBillTaxAmount.ReadOnly = True
        Me.colBillTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillTaxAmount.Width = 70
        '
        'colBillCess
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCess.DefaultCellStyle = DataGridViewCellStyle13
        Me.colBillCess.HeaderText = "Cess(%)"
        Me.colBillCess.MaxInputLength = 5
        Me.colBillCess.Name = "colBillCess"
        Me.colBillCess.ReadOnly = True
        Me.colBillCess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillCess.Width = 50
        '
        'colBillCessAmount
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillCessAmount.DefaultCellStyle = DataGridViewCellStyle14
        Me.colBillCessAmount.HeaderText = "Cess(Rs)"
        Me.colBillCessAmount.Name = "colBillCessAmount"
        Me.colBillCessAmount.ReadOnly = True
        Me.colBillCessAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillCessAmount.Width = 70
        '
        'colBillAmount
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillAmount.DefaultCellStyle = DataGridViewCellStyle15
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
        Me.colBillValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillValue.Visible = False
        Me.colBillValue.Width = 50
        '
        'Column1
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column1.HeaderText = "Resale Value"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 75
        '
        'colBillPS
        '
        Me.colBillPS.HeaderText = "P.S"
        Me.colBillPS.Name = "colBillPS"
        Me.colBillPS.ReadOnly = True
        Me.colBillPS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillPS.Width = 30
        '
        'Column7
        '
        Me.Column7.HeaderText = "I. Group"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 75
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.Location = New System.Drawing.Point(1, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(1228, 38)
        Me.lblhead.TabIndex = 15
        Me.lblhead.Text = "PURCHASE ENTRY"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(1091, 626)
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
        Me.lblbillno.Location = New System.Drawing.Point(919, 11)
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
        Me.lblBillType.Location = New System.Drawing.Point(788, 11)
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
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column19, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAdd.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgAdd.Location = New System.Drawing.Point(118, 142)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgAdd.RowHeadersVisible = False
        Me.dgAdd.Size = New System.Drawing.Size(496, 63)
        Me.dgAdd.TabIndex = 96
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn1.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'Column19
        '
        Me.Column19.HeaderText = "Batch"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle21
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
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column18, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeduct.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgDeduct.Location = New System.Drawing.Point(613, 142)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgDeduct.RowHeadersVisible = False
        Me.dgDeduct.Size = New System.Drawing.Size(472, 63)
        Me.dgDeduct.TabIndex = 97
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle25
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
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lbllblbar
        '
        Me.lbllblbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbllblbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbllblbar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllblbar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbllblbar.Location = New System.Drawing.Point(0, 379)
        Me.lbllblbar.Name = "lbllblbar"
        Me.lbllblbar.Size = New System.Drawing.Size(1229, 28)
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
        Me.txtDiscAll.Location = New System.Drawing.Point(416, 380)
        Me.txtDiscAll.MaxLength = 10
        Me.txtDiscAll.Name = "txtDiscAll"
        Me.txtDiscAll.Size = New System.Drawing.Size(76, 27)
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
        Me.lblGrdTotal.Location = New System.Drawing.Point(1026, 379)
        Me.lblGrdTotal.Name = "lblGrdTotal"
        Me.lblGrdTotal.Size = New System.Drawing.Size(184, 28)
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
        Me.lblGrdBar.Location = New System.Drawing.Point(812, 383)
        Me.lblGrdBar.Name = "lblGrdBar"
        Me.lblGrdBar.Size = New System.Drawing.Size(118, 19)
        Me.lblGrdBar.TabIndex = 101
        Me.lblGrdBar.Text = "Grand Total(Rs) :"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(185, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 18)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Invoice Number :"
        '
        'txtBillNumber
        '
        Me.txtBillNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBillNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBillNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillNumber.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNumber.ForeColor = System.Drawing.Color.Black
        Me.txtBillNumber.Location = New System.Drawing.Point(318, 121)
        Me.txtBillNumber.MaxLength = 20
        Me.txtBillNumber.Name = "txtBillNumber"
        Me.txtBillNumber.Size = New System.Drawing.Size(128, 26)
        Me.txtBillNumber.TabIndex = 1
        Me.txtBillNumber.TabStop = False
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(318, 94)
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
        Me.Label10.Location = New System.Drawing.Point(183, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 18)
        Me.Label10.TabIndex = 123
        Me.Label10.Text = "Contact Number :"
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
        Me.lbladd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladd.ForeColor = System.Drawing.Color.Black
        Me.lbladd.Location = New System.Drawing.Point(717, 67)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(65, 18)
        Me.lbladd.TabIndex = 122
        Me.lbladd.Text = "Address :"
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtadd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(791, 67)
        Me.txtadd.MaxLength = 100
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(252, 53)
        Me.txtadd.TabIndex = 2
        Me.txtadd.TabStop = False
        '
        'txtcontact
        '
        Me.txtcontact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtcontact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtcontact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcontact.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontact.Location = New System.Drawing.Point(318, 67)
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
        Me.lblname.Location = New System.Drawing.Point(170, 42)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(129, 18)
        Me.lblname.TabIndex = 120
        Me.lblname.Text = "*Distributor Name :"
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
        Me.dtDate.Location = New System.Drawing.Point(136, 5)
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
        Me.txtRoundOff.Location = New System.Drawing.Point(678, 380)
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
        Me.TabBill.Location = New System.Drawing.Point(0, 130)
        Me.TabBill.Name = "TabBill"
        Me.TabBill.SelectedIndex = 0
        Me.TabBill.Size = New System.Drawing.Size(1226, 249)
        Me.TabBill.TabIndex = 1
        Me.TabBill.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.dgAdd)
        Me.TabPage1.Controls.Add(Me.dgDeduct)
        Me.TabPage1.Controls.Add(Me.dgbill)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1218, 223)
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
        Me.TabPage3.Size = New System.Drawing.Size(1218, 223)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Note"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(210, 10)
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
        Me.Panel5.Location = New System.Drawing.Point(212, 32)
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
        Me.txtAmountPaid.Location = New System.Drawing.Point(53, 14)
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
        Me.Panel1.Location = New System.Drawing.Point(318, 40)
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
        Me.GrpAmountPaid.Location = New System.Drawing.Point(37, 585)
        Me.GrpAmountPaid.Name = "GrpAmountPaid"
        Me.GrpAmountPaid.Size = New System.Drawing.Size(529, 50)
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
        Me.lblNr.Location = New System.Drawing.Point(309, 19)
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
        Me.txtNr.Location = New System.Drawing.Point(354, 17)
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
        Me.txtBankPaid.Location = New System.Drawing.Point(205, 14)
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
        Me.Label15.Location = New System.Drawing.Point(157, 16)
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
        Me.Label12.Location = New System.Drawing.Point(4, 16)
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
        Me.chkAutoAmount.Location = New System.Drawing.Point(22, 590)
        Me.chkAutoAmount.Name = "chkAutoAmount"
        Me.chkAutoAmount.Size = New System.Drawing.Size(12, 11)
        Me.chkAutoAmount.TabIndex = 154
        Me.chkAutoAmount.TabStop = False
        Me.chkAutoAmount.UseVisualStyleBackColor = True
        '
        'grpExisting
        '
        Me.grpExisting.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpExisting.Controls.Add(Me.cmdDue)
        Me.grpExisting.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExisting.ForeColor = System.Drawing.Color.Maroon
        Me.grpExisting.Location = New System.Drawing.Point(588, 40)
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
        Me.cmdLoadContact.Location = New System.Drawing.Point(565, 67)
        Me.cmdLoadContact.Name = "cmdLoadContact"
        Me.cmdLoadContact.Size = New System.Drawing.Size(18, 26)
        Me.cmdLoadContact.TabIndex = 152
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
        Me.txtDiscAllPercent.Location = New System.Drawing.Point(280, 380)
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
        Me.lblDiscBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar.Location = New System.Drawing.Point(330, 384)
        Me.lblDiscBar.Name = "lblDiscBar"
        Me.lblDiscBar.Size = New System.Drawing.Size(53, 19)
        Me.lblDiscBar.TabIndex = 166
        Me.lblDiscBar.Text = "Or Rs :"
        '
        'lblDiscBar2
        '
        Me.lblDiscBar2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar2.AutoSize = True
        Me.lblDiscBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDiscBar2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDiscBar2.Location = New System.Drawing.Point(183, 384)
        Me.lblDiscBar2.Name = "lblDiscBar2"
        Me.lblDiscBar2.Size = New System.Drawing.Size(97, 19)
        Me.lblDiscBar2.TabIndex = 165
        Me.lblDiscBar2.Text = "Discount : % :"
        '
        'lblDgFont
        '
        Me.lblDgFont.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDgFont.AutoSize = True
        Me.lblDgFont.BackColor = System.Drawing.Color.Transparent
        Me.lblDgFont.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDgFont.Location = New System.Drawing.Point(592, 104)
        Me.lblDgFont.Name = "lblDgFont"
        Me.lblDgFont.Size = New System.Drawing.Size(49, 15)
        Me.lblDgFont.TabIndex = 178
        Me.lblDgFont.Text = "Dg Font"
        Me.lblDgFont.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(648, 104)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 15)
        Me.lblTotal.TabIndex = 182
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.Visible = False
        '
        'panMain
        '
        Me.panMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.panMain.Controls.Add(Me.Label28)
        Me.panMain.Controls.Add(Me.txtRef)
        Me.panMain.Controls.Add(Me.lblResale)
        Me.panMain.Controls.Add(Me.Label26)
        Me.panMain.Controls.Add(Me.Panel3)
        Me.panMain.Controls.Add(Me.lblCess)
        Me.panMain.Controls.Add(Me.GroupBox2)
        Me.panMain.Controls.Add(Me.lblTIN)
        Me.panMain.Controls.Add(Me.cmdDiscountReset)
        Me.panMain.Controls.Add(Me.Panel6)
        Me.panMain.Controls.Add(Me.Label7)
        Me.panMain.Controls.Add(Me.lblQty)
        Me.panMain.Controls.Add(Me.lblTotRate)
        Me.panMain.Controls.Add(Me.lblDiscTotal)
        Me.panMain.Controls.Add(Me.lblVat)
        Me.panMain.Controls.Add(Me.MenuStrip1)
        Me.panMain.Controls.Add(Me.chkRoundOff)
        Me.panMain.Controls.Add(Me.lblTotal)
        Me.panMain.Controls.Add(Me.lblDgFont)
        Me.panMain.Controls.Add(Me.chkAutoAmount)
        Me.panMain.Controls.Add(Me.lblckey)
        Me.panMain.Controls.Add(Me.txtDiscAllPercent)
        Me.panMain.Controls.Add(Me.lblDiscBar)
        Me.panMain.Controls.Add(Me.lblDiscBar2)
        Me.panMain.Controls.Add(Me.cmdLoadContact)
        Me.panMain.Controls.Add(Me.grpExisting)
        Me.panMain.Controls.Add(Me.GrpAmountPaid)
        Me.panMain.Controls.Add(Me.Panel1)
        Me.panMain.Controls.Add(Me.lblbillno)
        Me.panMain.Controls.Add(Me.lblBillType)
        Me.panMain.Controls.Add(Me.txtDiscAll)
        Me.panMain.Controls.Add(Me.txtRoundOff)
        Me.panMain.Controls.Add(Me.lblGrdTotal)
        Me.panMain.Controls.Add(Me.Label9)
        Me.panMain.Controls.Add(Me.lblGrdBar)
        Me.panMain.Controls.Add(Me.txtBillNumber)
        Me.panMain.Controls.Add(Me.txtTIN)
        Me.panMain.Controls.Add(Me.dtDate)
        Me.panMain.Controls.Add(Me.Label10)
        Me.panMain.Controls.Add(Me.lblname)
        Me.panMain.Controls.Add(Me.lbladd)
        Me.panMain.Controls.Add(Me.txtcontact)
        Me.panMain.Controls.Add(Me.txtadd)
        Me.panMain.Controls.Add(Me.lbllblbar)
        Me.panMain.Controls.Add(Me.lblhead)
        Me.panMain.Controls.Add(Me.TabBill)
        Me.panMain.Controls.Add(Me.GroupBox6)
        Me.panMain.Controls.Add(Me.GroupBox1)
        Me.panMain.Location = New System.Drawing.Point(-2, 0)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(1229, 648)
        Me.panMain.TabIndex = 183
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(446, 121)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 18)
        Me.Label28.TabIndex = 226
        Me.Label28.Text = "Ref # :"
        '
        'txtRef
        '
        Me.txtRef.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRef.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Location = New System.Drawing.Point(493, 121)
        Me.txtRef.MaxLength = 10
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(90, 26)
        Me.txtRef.TabIndex = 1
        Me.txtRef.TabStop = False
        '
        'lblResale
        '
        Me.lblResale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResale.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblResale.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblResale.Location = New System.Drawing.Point(566, 619)
        Me.lblResale.Name = "lblResale"
        Me.lblResale.Size = New System.Drawing.Size(93, 23)
        Me.lblResale.TabIndex = 224
        Me.lblResale.Text = "0.00"
        Me.lblResale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResale.Visible = False
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(741, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 18)
        Me.Label26.TabIndex = 223
        Me.Label26.Text = "POS :"
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbPOS)
        Me.Panel3.Location = New System.Drawing.Point(791, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(252, 25)
        Me.Panel3.TabIndex = 222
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
        Me.cmbPOS.Size = New System.Drawing.Size(250, 26)
        Me.cmbPOS.TabIndex = 1
        Me.cmbPOS.TabStop = False
        '
        'lblCess
        '
        Me.lblCess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblCess.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCess.Location = New System.Drawing.Point(983, 619)
        Me.lblCess.Name = "lblCess"
        Me.lblCess.Size = New System.Drawing.Size(93, 23)
        Me.lblCess.TabIndex = 221
        Me.lblCess.Text = "0.00"
        Me.lblCess.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCess.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.chkIntraState)
        Me.GroupBox2.Controls.Add(Me.chkInterState)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(45, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(99, 55)
        Me.GroupBox2.TabIndex = 211
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tax Type"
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
        'lblTIN
        '
        Me.lblTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTIN.BackColor = System.Drawing.Color.Transparent
        Me.lblTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTIN.Location = New System.Drawing.Point(212, 94)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.Size = New System.Drawing.Size(85, 18)
        Me.lblTIN.TabIndex = 210
        Me.lblTIN.Text = "TIN :"
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDiscountReset
        '
        Me.cmdDiscountReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiscountReset.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiscountReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDiscountReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiscountReset.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReset.Location = New System.Drawing.Point(491, 380)
        Me.cmdDiscountReset.Name = "cmdDiscountReset"
        Me.cmdDiscountReset.Size = New System.Drawing.Size(18, 27)
        Me.cmdDiscountReset.TabIndex = 209
        Me.cmdDiscountReset.TabStop = False
        Me.cmdDiscountReset.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbArea)
        Me.Panel6.Location = New System.Drawing.Point(791, 121)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(252, 25)
        Me.Panel6.TabIndex = 207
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
        Me.cmbArea.Size = New System.Drawing.Size(250, 26)
        Me.cmbArea.TabIndex = 1
        Me.cmbArea.TabStop = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(738, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 208
        Me.Label7.Text = "Area :"
        '
        'lblQty
        '
        Me.lblQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblQty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(625, 619)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(93, 24)
        Me.lblQty.TabIndex = 206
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
        Me.lblTotRate.Location = New System.Drawing.Point(714, 619)
        Me.lblTotRate.Name = "lblTotRate"
        Me.lblTotRate.Size = New System.Drawing.Size(93, 23)
        Me.lblTotRate.TabIndex = 205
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
        Me.lblDiscTotal.Location = New System.Drawing.Point(805, 619)
        Me.lblDiscTotal.Name = "lblDiscTotal"
        Me.lblDiscTotal.Size = New System.Drawing.Size(93, 23)
        Me.lblDiscTotal.TabIndex = 203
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
        Me.lblVat.Location = New System.Drawing.Point(894, 619)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(93, 23)
        Me.lblVat.TabIndex = 204
        Me.lblVat.Text = "0.00"
        Me.lblVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVat.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.menuPSave, Me.menuStockControlForm, Me.menuRe, Me.menuDelete, Me.menuBarCode})
        Me.MenuStrip1.Location = New System.Drawing.Point(569, 585)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(611, 27)
        Me.MenuStrip1.TabIndex = 202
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
        'menuStockControlForm
        '
        Me.menuStockControlForm.Name = "menuStockControlForm"
        Me.menuStockControlForm.Size = New System.Drawing.Size(142, 23)
        Me.menuStockControlForm.Text = "Stock Control Form"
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
        'menuBarCode
        '
        Me.menuBarCode.Name = "menuBarCode"
        Me.menuBarCode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.menuBarCode.Size = New System.Drawing.Size(108, 23)
        Me.menuBarCode.Text = "Print Barcode"
        '
        'chkRoundOff
        '
        Me.chkRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkRoundOff.AutoSize = True
        Me.chkRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRoundOff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkRoundOff.Location = New System.Drawing.Point(543, 381)
        Me.chkRoundOff.Name = "chkRoundOff"
        Me.chkRoundOff.Size = New System.Drawing.Size(124, 23)
        Me.chkRoundOff.TabIndex = 200
        Me.chkRoundOff.TabStop = False
        Me.chkRoundOff.Text = "Round Off(Rs) :"
        Me.chkRoundOff.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.chkURD)
        Me.GroupBox6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(45, 87)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(99, 37)
        Me.GroupBox6.TabIndex = 212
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox1.Controls.Add(Me.chkNewItem)
        Me.GroupBox1.Controls.Add(Me.chkShowZeroStock)
        Me.GroupBox1.Controls.Add(Me.Panel8)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.cmdBulkSpec)
        Me.GroupBox1.Controls.Add(Me.lblStock)
        Me.GroupBox1.Controls.Add(Me.dgItem)
        Me.GroupBox1.Controls.Add(Me.txtDesc)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Panel22)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtProfitPercent)
        Me.GroupBox1.Controls.Add(Me.chkItemGroup)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 406)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1228, 166)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'chkNewItem
        '
        Me.chkNewItem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkNewItem.AutoSize = True
        Me.chkNewItem.BackColor = System.Drawing.Color.Transparent
        Me.chkNewItem.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNewItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNewItem.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNewItem.ForeColor = System.Drawing.Color.Black
        Me.chkNewItem.Location = New System.Drawing.Point(423, 30)
        Me.chkNewItem.Name = "chkNewItem"
        Me.chkNewItem.Size = New System.Drawing.Size(68, 17)
        Me.chkNewItem.TabIndex = 217
        Me.chkNewItem.TabStop = False
        Me.chkNewItem.Text = "New Item"
        Me.chkNewItem.UseVisualStyleBackColor = False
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
        Me.chkShowZeroStock.Location = New System.Drawing.Point(408, 7)
        Me.chkShowZeroStock.Name = "chkShowZeroStock"
        Me.chkShowZeroStock.Size = New System.Drawing.Size(83, 17)
        Me.chkShowZeroStock.TabIndex = 215
        Me.chkShowZeroStock.TabStop = False
        Me.chkShowZeroStock.Text = "Show 0 stock"
        Me.chkShowZeroStock.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.cmbItemGroup)
        Me.Panel8.Location = New System.Drawing.Point(330, 30)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(93, 20)
        Me.Panel8.TabIndex = 198
        '
        'cmbItemGroup
        '
        Me.cmbItemGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbItemGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbItemGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbItemGroup.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.cmbItemGroup.FormattingEnabled = True
        Me.cmbItemGroup.Location = New System.Drawing.Point(0, 0)
        Me.cmbItemGroup.MaxLength = 10
        Me.cmbItemGroup.Name = "cmbItemGroup"
        Me.cmbItemGroup.Size = New System.Drawing.Size(91, 21)
        Me.cmbItemGroup.Sorted = True
        Me.cmbItemGroup.TabIndex = 5
        Me.cmbItemGroup.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbSearch)
        Me.Panel4.Location = New System.Drawing.Point(492, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(303, 25)
        Me.Panel4.TabIndex = 2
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
        Me.cmbSearch.Size = New System.Drawing.Size(301, 26)
        Me.cmbSearch.Sorted = True
        Me.cmbSearch.TabIndex = 1
        Me.cmbSearch.Text = "Search..."
        '
        'cmdBulkSpec
        '
        Me.cmdBulkSpec.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBulkSpec.BackColor = System.Drawing.Color.Transparent
        Me.cmdBulkSpec.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdBulkSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkSpec.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkSpec.Location = New System.Drawing.Point(1128, 9)
        Me.cmdBulkSpec.Name = "cmdBulkSpec"
        Me.cmdBulkSpec.Size = New System.Drawing.Size(74, 38)
        Me.cmdBulkSpec.TabIndex = 202
        Me.cmdBulkSpec.TabStop = False
        Me.cmdBulkSpec.Text = "Bulk Entry"
        Me.cmdBulkSpec.UseVisualStyleBackColor = False
        Me.cmdBulkSpec.Visible = False
        '
        'lblStock
        '
        Me.lblStock.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblStock.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStock.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.lblStock.ForeColor = System.Drawing.Color.Black
        Me.lblStock.Location = New System.Drawing.Point(492, 34)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(303, 13)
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
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemAdd, Me.colItemItemCode, Me.colItemParticulars, Me.colItemItemSpec, Me.Column4, Me.colItemHSN, Me.colItemQty, Me.colItemUnit, Me.colItemRate, Me.colItemSPrice, Me.colItemMRP, Me.Column3, Me.colItemDiscount, Me.colItemGross, Me.colItemTax, Me.colItemTaxAmount, Me.colItemCess, Me.colItemCessAmount, Me.ColItemAmount, Me.colItemValue, Me.colItemPS, Me.colItemDiscPercent, Me.colItemPRate, Me.colItemEPRate})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(3, 51)
        Me.dgItem.MultiSelect = False
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(1222, 115)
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
        Me.colItemItemCode.HeaderText = "Item Code"
        Me.colItemItemCode.MaxInputLength = 20
        Me.colItemItemCode.Name = "colItemItemCode"
        Me.colItemItemCode.ReadOnly = True
        Me.colItemItemCode.Width = 75
        '
        'colItemParticulars
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemParticulars.DefaultCellStyle = DataGridViewCellStyle28
        Me.colItemParticulars.HeaderText = "Particulars"
        Me.colItemParticulars.MaxInputLength = 50
        Me.colItemParticulars.Name = "colItemParticulars"
        Me.colItemParticulars.Width = 150
        '
        'colItemItemSpec
        '
        Me.colItemItemSpec.HeaderText = "Specification"
        Me.colItemItemSpec.MaxInputLength = 50
        Me.colItemItemSpec.Name = "colItemItemSpec"
        Me.colItemItemSpec.Width = 125
        '
        'Column4
        '
        Me.Column4.HeaderText = "Batch"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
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
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle29
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.MaxInputLength = 10
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemQty.Width = 65
        '
        'colItemUnit
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemUnit.DefaultCellStyle = DataGridViewCellStyle30
        Me.colItemUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemUnit.Width = 40
        '
        'colItemRate
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemRate.DefaultCellStyle = DataGridViewCellStyle31
        Me.colItemRate.HeaderText = "Rate(Rs)"
        Me.colItemRate.MaxInputLength = 10
        Me.colItemRate.Name = "colItemRate"
        Me.colItemRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemRate.Width = 75
        '
        'colItemSPrice
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemSPrice.DefaultCellStyle = DataGridViewCellStyle32
        Me.colItemSPrice.HeaderText = "S.Rate(Rs)"
        Me.colItemSPrice.MaxInputLength = 10
        Me.colItemSPrice.Name = "colItemSPrice"
        Me.colItemSPrice.Width = 70
        '
        'colItemMRP
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemMRP.DefaultCellStyle = DataGridViewCellStyle33
        Me.colItemMRP.HeaderText = "MRP"
        Me.colItemMRP.MaxInputLength = 10
        Me.colItemMRP.Name = "colItemMRP"
        Me.colItemMRP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemMRP.Width = 70
        '
        'Column3
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column3.HeaderText = "Disc(%)"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'colItemDiscount
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemDiscount.DefaultCellStyle = DataGridViewCellStyle35
        Me.colItemDiscount.HeaderText = "Discount(Rs)"
        Me.colItemDiscount.MaxInputLength = 10
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemDiscount.Width = 70
        '
        'colItemGross
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemGross.DefaultCellStyle = DataGridViewCellStyle36
        Me.colItemGross.HeaderText = "TotRate(Rs)"
        Me.colItemGross.MaxInputLength = 10
        Me.colItemGross.Name = "colItemGross"
        Me.colItemGross.ReadOnly = True
        Me.colItemGross.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemGross.Width = 75
        '
        'colItemTax
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colItemTax.DefaultCellStyle = DataGridViewCellStyle37
        Me.colItemTax.HeaderText = "Tax(%)"
        Me.colItemTax.MaxInputLength = 5
        Me.colItemTax.Name = "colItemTax"
        Me.colItemTax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTax.Width = 50
        '
        'colItemTaxAmount
        '
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemTaxAmount.DefaultCellStyle = DataGridViewCellStyle38
        Me.colItemTaxAmount.HeaderText = "VAT(Rs)"
        Me.colItemTaxAmount.MaxInputLength = 10
        Me.colItemTaxAmount.Name = "colItemTaxAmount"
        Me.colItemTaxAmount.ReadOnly = True
        Me.colItemTaxAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemTaxAmount.Width = 70
        '
        'colItemCess
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCess.DefaultCellStyle = DataGridViewCellStyle39
        Me.colItemCess.HeaderText = "Cess(%)"
        Me.colItemCess.MaxInputLength = 5
        Me.colItemCess.Name = "colItemCess"
        Me.colItemCess.Width = 50
        '
        'colItemCessAmount
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCessAmount.DefaultCellStyle = DataGridViewCellStyle40
        Me.colItemCessAmount.HeaderText = "Cess(Rs)"
        Me.colItemCessAmount.Name = "colItemCessAmount"
        Me.colItemCessAmount.ReadOnly = True
        Me.colItemCessAmount.Width = 70
        '
        'ColItemAmount
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColItemAmount.DefaultCellStyle = DataGridViewCellStyle41
        Me.ColItemAmount.HeaderText = "Amount(Rs)"
        Me.ColItemAmount.MaxInputLength = 10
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
        'colItemEPRate
        '
        Me.colItemEPRate.HeaderText = "EPRate"
        Me.colItemEPRate.Name = "colItemEPRate"
        Me.colItemEPRate.Visible = False
        '
        'txtDesc
        '
        Me.txtDesc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.txtDesc.Location = New System.Drawing.Point(882, 9)
        Me.txtDesc.MaxLength = 75
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(240, 37)
        Me.txtDesc.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label14.Location = New System.Drawing.Point(794, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 36)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "Item" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description :"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 201
        Me.Label2.Text = "ITEM PARTICULAR"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "SERVICE PARTICULAR"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.LightGreen
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(15, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 200
        Me.Label6.Text = "NEW PARTICULAR"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbBillMode)
        Me.Panel22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(189, 30)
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
        Me.Label36.Location = New System.Drawing.Point(133, 31)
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
        Me.Panel2.Location = New System.Drawing.Point(189, 9)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(78, 20)
        Me.Panel2.TabIndex = 206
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
        Me.Label8.Location = New System.Drawing.Point(123, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 207
        Me.Label8.Text = "TAX Method :"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(271, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "Profit (%) :"
        '
        'txtProfitPercent
        '
        Me.txtProfitPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtProfitPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtProfitPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProfitPercent.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfitPercent.Location = New System.Drawing.Point(272, 29)
        Me.txtProfitPercent.MaxLength = 5
        Me.txtProfitPercent.Name = "txtProfitPercent"
        Me.txtProfitPercent.Size = New System.Drawing.Size(51, 21)
        Me.txtProfitPercent.TabIndex = 195
        Me.txtProfitPercent.TabStop = False
        Me.txtProfitPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkItemGroup
        '
        Me.chkItemGroup.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkItemGroup.AutoSize = True
        Me.chkItemGroup.BackColor = System.Drawing.Color.Transparent
        Me.chkItemGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkItemGroup.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkItemGroup.ForeColor = System.Drawing.Color.Black
        Me.chkItemGroup.Location = New System.Drawing.Point(330, 14)
        Me.chkItemGroup.Name = "chkItemGroup"
        Me.chkItemGroup.Size = New System.Drawing.Size(81, 17)
        Me.chkItemGroup.TabIndex = 216
        Me.chkItemGroup.TabStop = False
        Me.chkItemGroup.Text = "Item Group :"
        Me.chkItemGroup.UseVisualStyleBackColor = False
        '
        'grpBulkSpec
        '
        Me.grpBulkSpec.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpBulkSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.grpBulkSpec.Controls.Add(Me.GroupBox3)
        Me.grpBulkSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpBulkSpec.Font = New System.Drawing.Font("Calibri", 9.75!)
        Me.grpBulkSpec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grpBulkSpec.Location = New System.Drawing.Point(145, 73)
        Me.grpBulkSpec.Name = "grpBulkSpec"
        Me.grpBulkSpec.Size = New System.Drawing.Size(935, 493)
        Me.grpBulkSpec.TabIndex = 184
        Me.grpBulkSpec.TabStop = False
        Me.grpBulkSpec.Text = " "
        Me.grpBulkSpec.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.BurlyWood
        Me.GroupBox3.Controls.Add(Me.txtBulkCess)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.txtBulkHSN)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtBulkDiscount)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.txtBulkPurchaseRate)
        Me.GroupBox3.Controls.Add(Me.txtBulkSalesRate)
        Me.GroupBox3.Controls.Add(Me.txtBulkMRP)
        Me.GroupBox3.Controls.Add(Me.txtBulkVAT)
        Me.GroupBox3.Controls.Add(Me.txtBulkUnit)
        Me.GroupBox3.Controls.Add(Me.dgBulkSpec)
        Me.GroupBox3.Controls.Add(Me.lblBulkName)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.cmdBulkSave)
        Me.GroupBox3.Controls.Add(Me.cmdBulkClose)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(2, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(929, 477)
        Me.GroupBox3.TabIndex = 185
        Me.GroupBox3.TabStop = False
        '
        'txtBulkCess
        '
        Me.txtBulkCess.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkCess.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkCess.Location = New System.Drawing.Point(108, 142)
        Me.txtBulkCess.MaxLength = 10
        Me.txtBulkCess.Name = "txtBulkCess"
        Me.txtBulkCess.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkCess.TabIndex = 200
        Me.txtBulkCess.TabStop = False
        Me.txtBulkCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(58, 144)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 19)
        Me.Label25.TabIndex = 205
        Me.Label25.Text = "Cess :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBulkHSN
        '
        Me.txtBulkHSN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkHSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkHSN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkHSN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkHSN.Location = New System.Drawing.Point(108, 49)
        Me.txtBulkHSN.MaxLength = 10
        Me.txtBulkHSN.Name = "txtBulkHSN"
        Me.txtBulkHSN.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkHSN.TabIndex = 204
        Me.txtBulkHSN.TabStop = False
        Me.txtBulkHSN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(67, 54)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 17)
        Me.Label13.TabIndex = 203
        Me.Label13.Text = "HSN :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBulkDiscount
        '
        Me.txtBulkDiscount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkDiscount.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkDiscount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkDiscount.Location = New System.Drawing.Point(267, 142)
        Me.txtBulkDiscount.MaxLength = 10
        Me.txtBulkDiscount.Name = "txtBulkDiscount"
        Me.txtBulkDiscount.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkDiscount.TabIndex = 202
        Me.txtBulkDiscount.TabStop = False
        Me.txtBulkDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(201, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 17)
        Me.Label24.TabIndex = 201
        Me.Label24.Text = "Discount :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBulkPurchaseRate
        '
        Me.txtBulkPurchaseRate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkPurchaseRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkPurchaseRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkPurchaseRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkPurchaseRate.Location = New System.Drawing.Point(108, 81)
        Me.txtBulkPurchaseRate.MaxLength = 10
        Me.txtBulkPurchaseRate.Name = "txtBulkPurchaseRate"
        Me.txtBulkPurchaseRate.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkPurchaseRate.TabIndex = 193
        Me.txtBulkPurchaseRate.TabStop = False
        Me.txtBulkPurchaseRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBulkSalesRate
        '
        Me.txtBulkSalesRate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkSalesRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkSalesRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkSalesRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkSalesRate.Location = New System.Drawing.Point(267, 81)
        Me.txtBulkSalesRate.MaxLength = 10
        Me.txtBulkSalesRate.Name = "txtBulkSalesRate"
        Me.txtBulkSalesRate.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkSalesRate.TabIndex = 192
        Me.txtBulkSalesRate.TabStop = False
        Me.txtBulkSalesRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBulkMRP
        '
        Me.txtBulkMRP.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkMRP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkMRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkMRP.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkMRP.Location = New System.Drawing.Point(108, 111)
        Me.txtBulkMRP.MaxLength = 10
        Me.txtBulkMRP.Name = "txtBulkMRP"
        Me.txtBulkMRP.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkMRP.TabIndex = 191
        Me.txtBulkMRP.TabStop = False
        Me.txtBulkMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBulkVAT
        '
        Me.txtBulkVAT.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkVAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkVAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkVAT.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkVAT.Location = New System.Drawing.Point(267, 111)
        Me.txtBulkVAT.MaxLength = 10
        Me.txtBulkVAT.Name = "txtBulkVAT"
        Me.txtBulkVAT.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkVAT.TabIndex = 190
        Me.txtBulkVAT.TabStop = False
        Me.txtBulkVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBulkUnit
        '
        Me.txtBulkUnit.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkUnit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkUnit.Location = New System.Drawing.Point(267, 50)
        Me.txtBulkUnit.MaxLength = 10
        Me.txtBulkUnit.Name = "txtBulkUnit"
        Me.txtBulkUnit.Size = New System.Drawing.Size(90, 27)
        Me.txtBulkUnit.TabIndex = 189
        Me.txtBulkUnit.TabStop = False
        '
        'dgBulkSpec
        '
        Me.dgBulkSpec.AllowUserToAddRows = False
        Me.dgBulkSpec.AllowUserToDeleteRows = False
        Me.dgBulkSpec.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBulkSpec.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgBulkSpec.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgBulkSpec.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgBulkSpec.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgBulkSpec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgBulkSpec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn8, Me.Column6, Me.Column17, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn17})
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Calibri", 9.75!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgBulkSpec.DefaultCellStyle = DataGridViewCellStyle42
        Me.dgBulkSpec.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgBulkSpec.EnableHeadersVisualStyles = False
        Me.dgBulkSpec.Location = New System.Drawing.Point(374, 20)
        Me.dgBulkSpec.MultiSelect = False
        Me.dgBulkSpec.Name = "dgBulkSpec"
        Me.dgBulkSpec.ReadOnly = True
        Me.dgBulkSpec.RowHeadersVisible = False
        Me.dgBulkSpec.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgBulkSpec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBulkSpec.Size = New System.Drawing.Size(549, 418)
        Me.dgBulkSpec.TabIndex = 185
        Me.dgBulkSpec.TabStop = False
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "#"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Item code"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 85
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Specification"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'Column6
        '
        Me.Column6.HeaderText = "Batch"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 50
        '
        'Column17
        '
        Me.Column17.HeaderText = "Description"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn9.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "P.S"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 30
        '
        'lblBulkName
        '
        Me.lblBulkName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBulkName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBulkName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBulkName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBulkName.Location = New System.Drawing.Point(108, 20)
        Me.lblBulkName.Name = "lblBulkName"
        Me.lblBulkName.Size = New System.Drawing.Size(249, 26)
        Me.lblBulkName.TabIndex = 188
        Me.lblBulkName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(49, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 19)
        Me.Label16.TabIndex = 123
        Me.Label16.Text = "P. Rate :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdBulkSave
        '
        Me.cmdBulkSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBulkSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdBulkSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdBulkSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkSave.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkSave.Location = New System.Drawing.Point(374, 441)
        Me.cmdBulkSave.Name = "cmdBulkSave"
        Me.cmdBulkSave.Size = New System.Drawing.Size(93, 30)
        Me.cmdBulkSave.TabIndex = 186
        Me.cmdBulkSave.TabStop = False
        Me.cmdBulkSave.Text = "Save List"
        Me.cmdBulkSave.UseVisualStyleBackColor = False
        '
        'cmdBulkClose
        '
        Me.cmdBulkClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBulkClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdBulkClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdBulkClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkClose.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkClose.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkClose.Location = New System.Drawing.Point(830, 441)
        Me.cmdBulkClose.Name = "cmdBulkClose"
        Me.cmdBulkClose.Size = New System.Drawing.Size(93, 30)
        Me.cmdBulkClose.TabIndex = 187
        Me.cmdBulkClose.TabStop = False
        Me.cmdBulkClose.Text = "Close"
        Me.cmdBulkClose.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 19)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Item name :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(209, 81)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(62, 19)
        Me.Label17.TabIndex = 124
        Me.Label17.Text = "S. Rate :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(226, 113)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 19)
        Me.Label19.TabIndex = 126
        Me.Label19.Text = "Tax :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(59, 113)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 19)
        Me.Label18.TabIndex = 125
        Me.Label18.Text = "MRP :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(222, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 19)
        Me.Label11.TabIndex = 122
        Me.Label11.Text = "Unit :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox4.BackColor = System.Drawing.Color.BurlyWood
        Me.GroupBox4.Controls.Add(Me.ListBulkSpec)
        Me.GroupBox4.Controls.Add(Me.cmdBulkGen)
        Me.GroupBox4.Controls.Add(Me.Panel7)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.chkBulkMsg)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.chkBulkAddCodeSpec)
        Me.GroupBox4.Controls.Add(Me.txtBulkSpecTemp)
        Me.GroupBox4.Controls.Add(Me.chkBulkQty)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.cmdBulkAdd)
        Me.GroupBox4.Controls.Add(Me.txtBulkQuantity)
        Me.GroupBox4.Controls.Add(Me.Panel9)
        Me.GroupBox4.Controls.Add(Me.txtBulkItemCode)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.txtBulkDescription)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(6, 175)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(364, 302)
        Me.GroupBox4.TabIndex = 200
        Me.GroupBox4.TabStop = False
        '
        'ListBulkSpec
        '
        Me.ListBulkSpec.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ListBulkSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBulkSpec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBulkSpec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.ListBulkSpec.FullRowSelect = True
        Me.ListBulkSpec.Location = New System.Drawing.Point(102, 152)
        Me.ListBulkSpec.MultiSelect = False
        Me.ListBulkSpec.Name = "ListBulkSpec"
        Me.ListBulkSpec.Size = New System.Drawing.Size(248, 110)
        Me.ListBulkSpec.TabIndex = 195
        Me.ListBulkSpec.TabStop = False
        Me.ListBulkSpec.UseCompatibleStateImageBehavior = False
        Me.ListBulkSpec.View = System.Windows.Forms.View.Details
        Me.ListBulkSpec.Visible = False
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Specification"
        Me.ColumnHeader7.Width = 104
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Item code"
        Me.ColumnHeader8.Width = 68
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Rate"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdBulkGen
        '
        Me.cmdBulkGen.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBulkGen.BackColor = System.Drawing.Color.Transparent
        Me.cmdBulkGen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdBulkGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkGen.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkGen.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkGen.Location = New System.Drawing.Point(255, 63)
        Me.cmdBulkGen.Name = "cmdBulkGen"
        Me.cmdBulkGen.Size = New System.Drawing.Size(19, 27)
        Me.cmdBulkGen.TabIndex = 209
        Me.cmdBulkGen.TabStop = False
        Me.cmdBulkGen.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbBulkBatch)
        Me.Panel7.Location = New System.Drawing.Point(102, 154)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(152, 26)
        Me.Panel7.TabIndex = 208
        '
        'cmbBulkBatch
        '
        Me.cmbBulkBatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBulkBatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBulkBatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBulkBatch.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBulkBatch.FormattingEnabled = True
        Me.cmbBulkBatch.Location = New System.Drawing.Point(0, 0)
        Me.cmbBulkBatch.MaxLength = 50
        Me.cmbBulkBatch.Name = "cmbBulkBatch"
        Me.cmbBulkBatch.Size = New System.Drawing.Size(150, 26)
        Me.cmbBulkBatch.Sorted = True
        Me.cmbBulkBatch.TabIndex = 5
        Me.cmbBulkBatch.TabStop = False
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(45, 153)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(54, 19)
        Me.Label27.TabIndex = 207
        Me.Label27.Text = "Batch :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkBulkMsg
        '
        Me.chkBulkMsg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkBulkMsg.AutoSize = True
        Me.chkBulkMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBulkMsg.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBulkMsg.ForeColor = System.Drawing.Color.Black
        Me.chkBulkMsg.Location = New System.Drawing.Point(216, 18)
        Me.chkBulkMsg.Name = "chkBulkMsg"
        Me.chkBulkMsg.Size = New System.Drawing.Size(138, 18)
        Me.chkBulkMsg.TabIndex = 206
        Me.chkBulkMsg.TabStop = False
        Me.chkBulkMsg.Text = "Don't show alert msg"
        Me.chkBulkMsg.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(9, 96)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 19)
        Me.Label21.TabIndex = 205
        Me.Label21.Text = "Spec. Temp :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkBulkAddCodeSpec
        '
        Me.chkBulkAddCodeSpec.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkBulkAddCodeSpec.AutoSize = True
        Me.chkBulkAddCodeSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBulkAddCodeSpec.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBulkAddCodeSpec.ForeColor = System.Drawing.Color.Black
        Me.chkBulkAddCodeSpec.Location = New System.Drawing.Point(216, 33)
        Me.chkBulkAddCodeSpec.Name = "chkBulkAddCodeSpec"
        Me.chkBulkAddCodeSpec.Size = New System.Drawing.Size(146, 18)
        Me.chkBulkAddCodeSpec.TabIndex = 204
        Me.chkBulkAddCodeSpec.TabStop = False
        Me.chkBulkAddCodeSpec.Text = "Add item code to spec."
        Me.chkBulkAddCodeSpec.UseVisualStyleBackColor = True
        '
        'txtBulkSpecTemp
        '
        Me.txtBulkSpecTemp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkSpecTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkSpecTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkSpecTemp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkSpecTemp.Location = New System.Drawing.Point(103, 96)
        Me.txtBulkSpecTemp.MaxLength = 15
        Me.txtBulkSpecTemp.Name = "txtBulkSpecTemp"
        Me.txtBulkSpecTemp.Size = New System.Drawing.Size(95, 27)
        Me.txtBulkSpecTemp.TabIndex = 203
        Me.txtBulkSpecTemp.TabStop = False
        '
        'chkBulkQty
        '
        Me.chkBulkQty.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkBulkQty.AutoSize = True
        Me.chkBulkQty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBulkQty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBulkQty.ForeColor = System.Drawing.Color.Black
        Me.chkBulkQty.Location = New System.Drawing.Point(10, 236)
        Me.chkBulkQty.Name = "chkBulkQty"
        Me.chkBulkQty.Size = New System.Drawing.Size(89, 23)
        Me.chkBulkQty.TabIndex = 202
        Me.chkBulkQty.TabStop = False
        Me.chkBulkQty.Text = "Quantity :"
        Me.chkBulkQty.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.btnBulkFree)
        Me.GroupBox5.Controls.Add(Me.btnBulkPriced)
        Me.GroupBox5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(106, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(107, 37)
        Me.GroupBox5.TabIndex = 201
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Product status"
        '
        'btnBulkFree
        '
        Me.btnBulkFree.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnBulkFree.AutoSize = True
        Me.btnBulkFree.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkFree.ForeColor = System.Drawing.Color.Black
        Me.btnBulkFree.Location = New System.Drawing.Point(58, 16)
        Me.btnBulkFree.Name = "btnBulkFree"
        Me.btnBulkFree.Size = New System.Drawing.Size(47, 19)
        Me.btnBulkFree.TabIndex = 5
        Me.btnBulkFree.Text = "Free"
        Me.btnBulkFree.UseVisualStyleBackColor = True
        '
        'btnBulkPriced
        '
        Me.btnBulkPriced.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnBulkPriced.AutoSize = True
        Me.btnBulkPriced.Checked = True
        Me.btnBulkPriced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBulkPriced.ForeColor = System.Drawing.Color.Black
        Me.btnBulkPriced.Location = New System.Drawing.Point(4, 16)
        Me.btnBulkPriced.Name = "btnBulkPriced"
        Me.btnBulkPriced.Size = New System.Drawing.Size(59, 19)
        Me.btnBulkPriced.TabIndex = 5
        Me.btnBulkPriced.TabStop = True
        Me.btnBulkPriced.Text = "Priced"
        Me.btnBulkPriced.UseVisualStyleBackColor = True
        '
        'cmdBulkAdd
        '
        Me.cmdBulkAdd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBulkAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdBulkAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdBulkAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBulkAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBulkAdd.ForeColor = System.Drawing.Color.Black
        Me.cmdBulkAdd.Location = New System.Drawing.Point(103, 266)
        Me.cmdBulkAdd.Name = "cmdBulkAdd"
        Me.cmdBulkAdd.Size = New System.Drawing.Size(89, 30)
        Me.cmdBulkAdd.TabIndex = 199
        Me.cmdBulkAdd.TabStop = False
        Me.cmdBulkAdd.Text = "Add"
        Me.cmdBulkAdd.UseVisualStyleBackColor = False
        '
        'txtBulkQuantity
        '
        Me.txtBulkQuantity.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkQuantity.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkQuantity.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkQuantity.Location = New System.Drawing.Point(102, 236)
        Me.txtBulkQuantity.MaxLength = 10
        Me.txtBulkQuantity.Name = "txtBulkQuantity"
        Me.txtBulkQuantity.Size = New System.Drawing.Size(91, 27)
        Me.txtBulkQuantity.TabIndex = 198
        Me.txtBulkQuantity.TabStop = False
        Me.txtBulkQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbBulkSpec)
        Me.Panel9.Location = New System.Drawing.Point(102, 125)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(249, 26)
        Me.Panel9.TabIndex = 196
        '
        'cmbBulkSpec
        '
        Me.cmbBulkSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBulkSpec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbBulkSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBulkSpec.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBulkSpec.FormattingEnabled = True
        Me.cmbBulkSpec.Location = New System.Drawing.Point(0, 0)
        Me.cmbBulkSpec.MaxLength = 50
        Me.cmbBulkSpec.Name = "cmbBulkSpec"
        Me.cmbBulkSpec.Size = New System.Drawing.Size(247, 26)
        Me.cmbBulkSpec.Sorted = True
        Me.cmbBulkSpec.TabIndex = 5
        Me.cmbBulkSpec.TabStop = False
        '
        'txtBulkItemCode
        '
        Me.txtBulkItemCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkItemCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkItemCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkItemCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkItemCode.Location = New System.Drawing.Point(103, 63)
        Me.txtBulkItemCode.MaxLength = 20
        Me.txtBulkItemCode.Name = "txtBulkItemCode"
        Me.txtBulkItemCode.Size = New System.Drawing.Size(153, 27)
        Me.txtBulkItemCode.TabIndex = 194
        Me.txtBulkItemCode.TabStop = False
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(0, 126)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(99, 19)
        Me.Label23.TabIndex = 130
        Me.Label23.Text = "Specification :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(14, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 19)
        Me.Label20.TabIndex = 127
        Me.Label20.Text = "Item Code :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 182)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 19)
        Me.Label22.TabIndex = 129
        Me.Label22.Text = "Description :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBulkDescription
        '
        Me.txtBulkDescription.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBulkDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBulkDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBulkDescription.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBulkDescription.Location = New System.Drawing.Point(102, 182)
        Me.txtBulkDescription.MaxLength = 10
        Me.txtBulkDescription.Multiline = True
        Me.txtBulkDescription.Name = "txtBulkDescription"
        Me.txtBulkDescription.Size = New System.Drawing.Size(248, 53)
        Me.txtBulkDescription.TabIndex = 197
        Me.txtBulkDescription.TabStop = False
        '
        'contextBarcode
        '
        Me.contextBarcode.Name = "contextBarcode"
        Me.contextBarcode.Size = New System.Drawing.Size(61, 4)
        Me.contextBarcode.Text = "New Item"
        '
        'PurchaseEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1226, 647)
        Me.Controls.Add(Me.grpBulkSpec)
        Me.Controls.Add(Me.panMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "PurchaseEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PURCHASE ENTRY"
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
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.grpBulkSpec.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgBulkSpec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
