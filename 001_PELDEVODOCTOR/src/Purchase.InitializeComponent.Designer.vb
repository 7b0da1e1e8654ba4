Partial Class Purchase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Purchase))
        Me.lblhead = New System.Windows.Forms.Label()
        Me.cmdExportInvoice = New System.Windows.Forms.Button()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblGross = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmdPrintInvoice = New System.Windows.Forms.Button()
        Me.cmdSaveInvoice = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dgBill = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lblPurchaseNumber = New System.Windows.Forms.Label()
        Me.dtBillTime = New System.Windows.Forms.DateTimePicker()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDisc = New System.Windows.Forms.Label()
        Me.FolderExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.cmdDiscountReset = New System.Windows.Forms.Button()
        Me.chkRoundOff = New System.Windows.Forms.CheckBox()
        Me.txtDiscAllPercent = New System.Windows.Forms.TextBox()
        Me.lblDiscBar = New System.Windows.Forms.Label()
        Me.txtDiscAll = New System.Windows.Forms.TextBox()
        Me.lblGrdTotal = New System.Windows.Forms.Label()
        Me.lblGrdBar = New System.Windows.Forms.Label()
        Me.txtRoundOff = New System.Windows.Forms.TextBox()
        Me.lblDiscBar2 = New System.Windows.Forms.Label()
        Me.lbllblbar = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbVATMethod = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkIntraState = New System.Windows.Forms.RadioButton()
        Me.chkInterState = New System.Windows.Forms.RadioButton()
        Me.lblTIN = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbname = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBillNumber = New System.Windows.Forms.TextBox()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblname = New System.Windows.Forms.Label()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.txtcontact = New System.Windows.Forms.TextBox()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.dgAdd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDeduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(795, 38)
        Me.lblhead.TabIndex = 31
        Me.lblhead.Text = "PURCHASE"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExportInvoice
        '
        Me.cmdExportInvoice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdExportInvoice.BackColor = System.Drawing.Color.Transparent
        Me.cmdExportInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExportInvoice.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExportInvoice.Location = New System.Drawing.Point(439, 525)
        Me.cmdExportInvoice.Name = "cmdExportInvoice"
        Me.cmdExportInvoice.Size = New System.Drawing.Size(103, 34)
        Me.cmdExportInvoice.TabIndex = 261
        Me.cmdExportInvoice.Text = "Save && Export"
        Me.cmdExportInvoice.UseVisualStyleBackColor = False
        Me.cmdExportInvoice.Visible = False
        '
        'cmbSearch
        '
        Me.cmbSearch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmbSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSearch.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSearch.FormattingEnabled = True
        Me.cmbSearch.IntegralHeight = False
        Me.cmbSearch.Location = New System.Drawing.Point(237, 341)
        Me.cmbSearch.MaxLength = 48
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(305, 26)
        Me.cmbSearch.Sorted = True
        Me.cmbSearch.TabIndex = 260
        Me.cmbSearch.Text = "Search..."
        '
        'lblTax
        '
        Me.lblTax.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTax.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTax.ForeColor = System.Drawing.Color.White
        Me.lblTax.Location = New System.Drawing.Point(603, 277)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(88, 29)
        Me.lblTax.TabIndex = 259
        Me.lblTax.Text = "0.00"
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGross
        '
        Me.lblGross.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGross.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblGross.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGross.ForeColor = System.Drawing.Color.White
        Me.lblGross.Location = New System.Drawing.Point(489, 277)
        Me.lblGross.Name = "lblGross"
        Me.lblGross.Size = New System.Drawing.Size(88, 29)
        Me.lblGross.TabIndex = 258
        Me.lblGross.Text = "0.00"
        Me.lblGross.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.White
        Me.lblTotal.Location = New System.Drawing.Point(682, 277)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(88, 29)
        Me.lblTotal.TabIndex = 257
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(0, 277)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(795, 29)
        Me.Label15.TabIndex = 256
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPrintInvoice
        '
        Me.cmdPrintInvoice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPrintInvoice.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrintInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrintInvoice.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintInvoice.Location = New System.Drawing.Point(332, 525)
        Me.cmdPrintInvoice.Name = "cmdPrintInvoice"
        Me.cmdPrintInvoice.Size = New System.Drawing.Size(103, 34)
        Me.cmdPrintInvoice.TabIndex = 246
        Me.cmdPrintInvoice.Text = "Save && Print"
        Me.cmdPrintInvoice.UseVisualStyleBackColor = False
        '
        'cmdSaveInvoice
        '
        Me.cmdSaveInvoice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSaveInvoice.BackColor = System.Drawing.Color.Transparent
        Me.cmdSaveInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveInvoice.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveInvoice.Location = New System.Drawing.Point(237, 525)
        Me.cmdSaveInvoice.Name = "cmdSaveInvoice"
        Me.cmdSaveInvoice.Size = New System.Drawing.Size(92, 34)
        Me.cmdSaveInvoice.TabIndex = 245
        Me.cmdSaveInvoice.Text = "Save"
        Me.cmdSaveInvoice.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(541, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 19)
        Me.Label14.TabIndex = 242
        Me.Label14.Text = "Entry No. :"
        '
        'dgBill
        '
        Me.dgBill.AllowUserToAddRows = False
        Me.dgBill.AllowUserToDeleteRows = False
        Me.dgBill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgBill.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgBill.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgBill.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgBill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgBill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn7, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.Column4, Me.Column19, Me.Column1, Me.Column3, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.Column2})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgBill.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgBill.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgBill.EnableHeadersVisualStyles = False
        Me.dgBill.Location = New System.Drawing.Point(0, 123)
        Me.dgBill.Name = "dgBill"
        Me.dgBill.ReadOnly = True
        Me.dgBill.RowHeadersVisible = False
        Me.dgBill.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgBill.RowTemplate.Height = 30
        Me.dgBill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBill.Size = New System.Drawing.Size(795, 154)
        Me.dgBill.TabIndex = 114
        Me.dgBill.TabStop = False
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn7.HeaderText = "Dlt"
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Width = 30
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "Particular"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 175
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn29.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 75
        '
        'Column4
        '
        Me.Column4.HeaderText = "Unit"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 50
        '
        'Column19
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column19.HeaderText = "Rate(Rs)"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column1.HeaderText = "Discount(Rs)"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 75
        '
        'Column3
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column3.HeaderText = "Gross(Rs)"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 75
        '
        'DataGridViewTextBoxColumn30
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn30.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn30.HeaderText = "Tax(%)"
        Me.DataGridViewTextBoxColumn30.MaxInputLength = 3276
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 50
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn31.HeaderText = "Tax(Rs)"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column2.HeaderText = "Amount(Rs)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 80
        '
        'lblckey
        '
        Me.lblckey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(684, 551)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 262
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'lblPurchaseNumber
        '
        Me.lblPurchaseNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblPurchaseNumber.AutoSize = True
        Me.lblPurchaseNumber.BackColor = System.Drawing.Color.Black
        Me.lblPurchaseNumber.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchaseNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblPurchaseNumber.Location = New System.Drawing.Point(636, 11)
        Me.lblPurchaseNumber.Name = "lblPurchaseNumber"
        Me.lblPurchaseNumber.Size = New System.Drawing.Size(0, 19)
        Me.lblPurchaseNumber.TabIndex = 263
        '
        'dtBillTime
        '
        Me.dtBillTime.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dtBillTime.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBillTime.Checked = False
        Me.dtBillTime.CustomFormat = "dd MMMM yyyy"
        Me.dtBillTime.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtBillTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBillTime.Location = New System.Drawing.Point(81, 5)
        Me.dtBillTime.Name = "dtBillTime"
        Me.dtBillTime.ShowCheckBox = True
        Me.dtBillTime.Size = New System.Drawing.Size(206, 27)
        Me.dtBillTime.TabIndex = 264
        Me.dtBillTime.Value = New Date(2017, 9, 20, 0, 0, 0, 0)
        '
        'dgItem
        '
        Me.dgItem.AllowUserToAddRows = False
        Me.dgItem.AllowUserToDeleteRows = False
        Me.dgItem.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.dgItem.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgItem.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgItem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.Column5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(60, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(0, 370)
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.RowTemplate.Height = 30
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(795, 149)
        Me.dgItem.TabIndex = 265
        Me.dgItem.TabStop = False
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "Add"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Particular"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 175
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 9
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Unit"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "Rate(Rs)"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 9
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = "Discount(Rs)"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 9
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 75
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "Gross(Rs)"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tax(%)"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 5
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn7.HeaderText = "Tax(Rs)"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn8.HeaderText = "Amount(Rs)"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'lblDisc
        '
        Me.lblDisc.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDisc.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDisc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisc.ForeColor = System.Drawing.Color.White
        Me.lblDisc.Location = New System.Drawing.Point(395, 277)
        Me.lblDisc.Name = "lblDisc"
        Me.lblDisc.Size = New System.Drawing.Size(88, 29)
        Me.lblDisc.TabIndex = 266
        Me.lblDisc.Text = "0.00"
        Me.lblDisc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdDiscountReset
        '
        Me.cmdDiscountReset.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiscountReset.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiscountReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDiscountReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiscountReset.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiscountReset.Location = New System.Drawing.Point(311, 309)
        Me.cmdDiscountReset.Name = "cmdDiscountReset"
        Me.cmdDiscountReset.Size = New System.Drawing.Size(18, 27)
        Me.cmdDiscountReset.TabIndex = 277
        Me.cmdDiscountReset.TabStop = False
        Me.cmdDiscountReset.UseVisualStyleBackColor = False
        '
        'chkRoundOff
        '
        Me.chkRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkRoundOff.AutoSize = True
        Me.chkRoundOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkRoundOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRoundOff.Location = New System.Drawing.Point(345, 310)
        Me.chkRoundOff.Name = "chkRoundOff"
        Me.chkRoundOff.Size = New System.Drawing.Size(124, 23)
        Me.chkRoundOff.TabIndex = 276
        Me.chkRoundOff.TabStop = False
        Me.chkRoundOff.Text = "Round Off(Rs) :"
        Me.chkRoundOff.UseVisualStyleBackColor = False
        '
        'txtDiscAllPercent
        '
        Me.txtDiscAllPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAllPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAllPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAllPercent.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAllPercent.Location = New System.Drawing.Point(142, 309)
        Me.txtDiscAllPercent.MaxLength = 5
        Me.txtDiscAllPercent.Name = "txtDiscAllPercent"
        Me.txtDiscAllPercent.Size = New System.Drawing.Size(40, 27)
        Me.txtDiscAllPercent.TabIndex = 275
        Me.txtDiscAllPercent.TabStop = False
        Me.txtDiscAllPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscBar
        '
        Me.lblDiscBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar.AutoSize = True
        Me.lblDiscBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDiscBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar.Location = New System.Drawing.Point(184, 312)
        Me.lblDiscBar.Name = "lblDiscBar"
        Me.lblDiscBar.Size = New System.Drawing.Size(53, 19)
        Me.lblDiscBar.TabIndex = 274
        Me.lblDiscBar.Text = "Or Rs :"
        '
        'txtDiscAll
        '
        Me.txtDiscAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscAll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscAll.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscAll.ForeColor = System.Drawing.Color.Red
        Me.txtDiscAll.Location = New System.Drawing.Point(237, 309)
        Me.txtDiscAll.MaxLength = 10
        Me.txtDiscAll.Name = "txtDiscAll"
        Me.txtDiscAll.Size = New System.Drawing.Size(75, 27)
        Me.txtDiscAll.TabIndex = 269
        Me.txtDiscAll.TabStop = False
        Me.txtDiscAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrdTotal
        '
        Me.lblGrdTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblGrdTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblGrdTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrdTotal.ForeColor = System.Drawing.Color.Red
        Me.lblGrdTotal.Location = New System.Drawing.Point(660, 309)
        Me.lblGrdTotal.Name = "lblGrdTotal"
        Me.lblGrdTotal.Size = New System.Drawing.Size(110, 28)
        Me.lblGrdTotal.TabIndex = 271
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
        Me.lblGrdBar.Location = New System.Drawing.Point(543, 313)
        Me.lblGrdBar.Name = "lblGrdBar"
        Me.lblGrdBar.Size = New System.Drawing.Size(122, 19)
        Me.lblGrdBar.TabIndex = 272
        Me.lblGrdBar.Text = "Grand Total(Rs) :"
        '
        'txtRoundOff
        '
        Me.txtRoundOff.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtRoundOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRoundOff.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRoundOff.ForeColor = System.Drawing.Color.Red
        Me.txtRoundOff.Location = New System.Drawing.Point(470, 309)
        Me.txtRoundOff.MaxLength = 7
        Me.txtRoundOff.Name = "txtRoundOff"
        Me.txtRoundOff.Size = New System.Drawing.Size(72, 27)
        Me.txtRoundOff.TabIndex = 268
        Me.txtRoundOff.TabStop = False
        Me.txtRoundOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscBar2
        '
        Me.lblDiscBar2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblDiscBar2.AutoSize = True
        Me.lblDiscBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblDiscBar2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscBar2.ForeColor = System.Drawing.Color.Black
        Me.lblDiscBar2.Location = New System.Drawing.Point(35, 311)
        Me.lblDiscBar2.Name = "lblDiscBar2"
        Me.lblDiscBar2.Size = New System.Drawing.Size(97, 19)
        Me.lblDiscBar2.TabIndex = 273
        Me.lblDiscBar2.Text = "Discount : % :"
        '
        'lbllblbar
        '
        Me.lbllblbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbllblbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbllblbar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllblbar.ForeColor = System.Drawing.Color.Black
        Me.lbllblbar.Location = New System.Drawing.Point(0, 307)
        Me.lbllblbar.Name = "lbllblbar"
        Me.lbllblbar.Size = New System.Drawing.Size(795, 30)
        Me.lbllblbar.TabIndex = 270
        Me.lbllblbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbVATMethod)
        Me.Panel5.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Panel5.Location = New System.Drawing.Point(75, 10)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(76, 20)
        Me.Panel5.TabIndex = 278
        '
        'cmbVATMethod
        '
        Me.cmbVATMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbVATMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVATMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbVATMethod.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.cmbVATMethod.FormattingEnabled = True
        Me.cmbVATMethod.Items.AddRange(New Object() {"Inclusive", "Exclusive"})
        Me.cmbVATMethod.Location = New System.Drawing.Point(0, 0)
        Me.cmbVATMethod.MaxLength = 10
        Me.cmbVATMethod.Name = "cmbVATMethod"
        Me.cmbVATMethod.Size = New System.Drawing.Size(74, 21)
        Me.cmbVATMethod.TabIndex = 0
        Me.cmbVATMethod.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 8.0!)
        Me.Label8.Location = New System.Drawing.Point(10, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 279
        Me.Label8.Text = "Tax Method :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(31, 334)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 33)
        Me.GroupBox1.TabIndex = 280
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox2.Controls.Add(Me.chkIntraState)
        Me.GroupBox2.Controls.Add(Me.chkInterState)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(454, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(88, 54)
        Me.GroupBox2.TabIndex = 291
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tax Type"
        '
        'chkIntraState
        '
        Me.chkIntraState.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkIntraState.AutoSize = True
        Me.chkIntraState.Checked = True
        Me.chkIntraState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkIntraState.Location = New System.Drawing.Point(3, 15)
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
        Me.chkInterState.Location = New System.Drawing.Point(3, 31)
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
        Me.lblTIN.Location = New System.Drawing.Point(230, 71)
        Me.lblTIN.Name = "lblTIN"
        Me.lblTIN.Size = New System.Drawing.Size(85, 18)
        Me.lblTIN.TabIndex = 290
        Me.lblTIN.Text = "GSTIN :"
        Me.lblTIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbname)
        Me.Panel1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(144, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(291, 26)
        Me.Panel1.TabIndex = 281
        Me.Panel1.TabStop = True
        '
        'cmbname
        '
        Me.cmbname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbname.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbname.FormattingEnabled = True
        Me.cmbname.IntegralHeight = False
        Me.cmbname.Location = New System.Drawing.Point(0, 0)
        Me.cmbname.MaxLength = 50
        Me.cmbname.Name = "cmbname"
        Me.cmbname.Size = New System.Drawing.Size(289, 26)
        Me.cmbname.Sorted = True
        Me.cmbname.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 97)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 18)
        Me.Label9.TabIndex = 289
        Me.Label9.Text = "Invoice Number :"
        '
        'txtBillNumber
        '
        Me.txtBillNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBillNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBillNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBillNumber.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNumber.ForeColor = System.Drawing.Color.Black
        Me.txtBillNumber.Location = New System.Drawing.Point(144, 95)
        Me.txtBillNumber.MaxLength = 20
        Me.txtBillNumber.Name = "txtBillNumber"
        Me.txtBillNumber.Size = New System.Drawing.Size(118, 26)
        Me.txtBillNumber.TabIndex = 282
        Me.txtBillNumber.TabStop = False
        '
        'txtTIN
        '
        Me.txtTIN.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.Location = New System.Drawing.Point(319, 68)
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(116, 26)
        Me.txtTIN.TabIndex = 283
        Me.txtTIN.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(22, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 18)
        Me.Label10.TabIndex = 288
        Me.Label10.Text = "Contact Number :"
        '
        'lblname
        '
        Me.lblname.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblname.AutoSize = True
        Me.lblname.BackColor = System.Drawing.Color.Transparent
        Me.lblname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.Location = New System.Drawing.Point(9, 45)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(129, 18)
        Me.lblname.TabIndex = 286
        Me.lblname.Text = "*Distributor Name :"
        Me.lblname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbladd
        '
        Me.lbladd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbladd.AutoSize = True
        Me.lbladd.BackColor = System.Drawing.Color.Transparent
        Me.lbladd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladd.ForeColor = System.Drawing.Color.Black
        Me.lbladd.Location = New System.Drawing.Point(477, 43)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(65, 18)
        Me.lbladd.TabIndex = 287
        Me.lbladd.Text = "Address :"
        '
        'txtcontact
        '
        Me.txtcontact.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtcontact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcontact.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontact.Location = New System.Drawing.Point(144, 68)
        Me.txtcontact.MaxLength = 13
        Me.txtcontact.Name = "txtcontact"
        Me.txtcontact.Size = New System.Drawing.Size(118, 26)
        Me.txtcontact.TabIndex = 284
        Me.txtcontact.TabStop = False
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(545, 41)
        Me.txtadd.MaxLength = 100
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(227, 80)
        Me.txtadd.TabIndex = 285
        Me.txtadd.TabStop = False
        '
        'dgAdd
        '
        Me.dgAdd.AllowUserToAddRows = False
        Me.dgAdd.AllowUserToDeleteRows = False
        Me.dgAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAdd.BackgroundColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn11})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAdd.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgAdd.Location = New System.Drawing.Point(0, 237)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgAdd.Size = New System.Drawing.Size(348, 40)
        Me.dgAdd.TabIndex = 292
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn9.HeaderText = "Particulars"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn11.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgDeduct
        '
        Me.dgDeduct.AllowUserToAddRows = False
        Me.dgDeduct.AllowUserToDeleteRows = False
        Me.dgDeduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDeduct.BackgroundColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeduct.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgDeduct.Location = New System.Drawing.Point(446, 237)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgDeduct.Size = New System.Drawing.Size(349, 40)
        Me.dgDeduct.TabIndex = 293
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn12.HeaderText = "Particulars"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 200
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn13.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Purchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(794, 573)
        Me.Controls.Add(Me.dgAdd)
        Me.Controls.Add(Me.dgDeduct)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBillNumber)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lbladd)
        Me.Controls.Add(Me.txtcontact)
        Me.Controls.Add(Me.txtadd)
        Me.Controls.Add(Me.cmdDiscountReset)
        Me.Controls.Add(Me.chkRoundOff)
        Me.Controls.Add(Me.txtDiscAllPercent)
        Me.Controls.Add(Me.lblDiscBar)
        Me.Controls.Add(Me.txtDiscAll)
        Me.Controls.Add(Me.lblGrdTotal)
        Me.Controls.Add(Me.lblGrdBar)
        Me.Controls.Add(Me.txtRoundOff)
        Me.Controls.Add(Me.lblDiscBar2)
        Me.Controls.Add(Me.lbllblbar)
        Me.Controls.Add(Me.lblDisc)
        Me.Controls.Add(Me.dgItem)
        Me.Controls.Add(Me.dtBillTime)
        Me.Controls.Add(Me.lblPurchaseNumber)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.cmdExportInvoice)
        Me.Controls.Add(Me.cmbSearch)
        Me.Controls.Add(Me.lblTax)
        Me.Controls.Add(Me.lblGross)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmdSaveInvoice)
        Me.Controls.Add(Me.cmdPrintInvoice)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.dgBill)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTIN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(Resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Purchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PURCHASE"
        CType(Me.dgBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
