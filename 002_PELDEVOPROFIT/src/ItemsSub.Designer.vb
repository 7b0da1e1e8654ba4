<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsSub
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle120 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.dgitem = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cmdadd = New System.Windows.Forms.Button()
        Me.lblRtSales = New System.Windows.Forms.Label()
        Me.txtSalesPrice = New System.Windows.Forms.TextBox()
        Me.txtItemCode = New System.Windows.Forms.TextBox()
        Me.lblRtPurchase = New System.Windows.Forms.Label()
        Me.txtPurchasePrice = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStock = New System.Windows.Forms.TextBox()
        Me.lbltotbar = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.txtDiscPercent = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.cmbSpec = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpGroup = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbGoodsType = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtWSPrice = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBarCode = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtBatch = New System.Windows.Forms.TextBox()
        Me.chkUnit = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtOpRate = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbUnit = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMOQ = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtOpStock = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbName = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCess = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHSN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVAT = New System.Windows.Forms.TextBox()
        Me.lblMRP = New System.Windows.Forms.Label()
        Me.txtMRP = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkItemCode = New System.Windows.Forms.CheckBox()
        Me.chkShowZeroStock = New System.Windows.Forms.CheckBox()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdRemovedList = New System.Windows.Forms.Button()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        CType(Me.dgitem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGroup.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.lblhead.Size = New System.Drawing.Size(1098, 38)
        Me.lblhead.TabIndex = 11
        Me.lblhead.Text = "NEW ITEM"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgitem
        '
        Me.dgitem.AllowUserToAddRows = False
        Me.dgitem.AllowUserToDeleteRows = False
        Me.dgitem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgitem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgitem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgitem.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgitem.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgitem.ColumnHeadersHeight = 32
        Me.dgitem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgitem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column9, Me.Column3, Me.Column20, Me.Column18, Me.Column12, Me.Column11, Me.Column13, Me.Column15, Me.Column19, Me.Column7, Me.Column17, Me.Column16, Me.Column8, Me.Column5, Me.Column6, Me.Column23, Me.Column10, Me.Column21, Me.Column24, Me.Column25, Me.Column4, Me.Column14, Me.Column22})
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle118.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle118.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle118.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle118.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle118.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle118.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgitem.DefaultCellStyle = DataGridViewCellStyle118
        Me.dgitem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgitem.EnableHeadersVisualStyles = False
        Me.dgitem.Location = New System.Drawing.Point(-1, 37)
        Me.dgitem.Name = "dgitem"
        Me.dgitem.ReadOnly = True
        Me.dgitem.RowHeadersVisible = False
        Me.dgitem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgitem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgitem.Size = New System.Drawing.Size(1099, 335)
        Me.dgitem.TabIndex = 57
        Me.dgitem.TabStop = False
        '
        'Column1
        '
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "Edit"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column2.HeaderText = "Remove"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 50
        '
        'Column9
        '
        Me.Column9.HeaderText = "Item Code"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 75
        '
        'Column3
        '
        Me.Column3.HeaderText = "Item Specification"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 125
        '
        'Column20
        '
        Me.Column20.HeaderText = "Batch"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 75
        '
        'Column18
        '
        Me.Column18.HeaderText = "Group"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 75
        '
        'Column12
        '
        Me.Column12.HeaderText = "HSN"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 75
        '
        'Column11
        '
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle119
        Me.Column11.HeaderText = "TAX(%)"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 50
        '
        'Column13
        '
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle121
        Me.Column13.HeaderText = "Cess(%)"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 50
        '
        'Column15
        '
        DataGridViewCellStyle120.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle120
        Me.Column15.HeaderText = "Opening Stock"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 75
        '
        'Column19
        '
        DataGridViewCellStyle122.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column19.DefaultCellStyle = DataGridViewCellStyle122
        Me.Column19.HeaderText = "Op. Stock Rate"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 75
        '
        'Column7
        '
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle126
        Me.Column7.HeaderText = "In Stock"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 75
        '
        'Column17
        '
        Me.Column17.HeaderText = "Unit"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 50
        '
        'Column16
        '
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle123
        Me.Column16.HeaderText = "Min. Order Qty"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 75
        '
        'Column8
        '
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle124
        Me.Column8.HeaderText = "P. Price(Rs)"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 75
        '
        'Column5
        '
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle125
        Me.Column5.HeaderText = "S. Price(Rs)"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 75
        '
        'Column6
        '
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle127
        Me.Column6.HeaderText = "MRP(Rs)"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 75
        '
        'Column23
        '
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column23.DefaultCellStyle = DataGridViewCellStyle128
        Me.Column23.HeaderText = "WS. Price(Rs)"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 75
        '
        'Column10
        '
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle129
        Me.Column10.HeaderText = "Disc.(%)"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 50
        '
        'Column21
        '
        Me.Column21.HeaderText = "Bar Code"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 75
        '
        'Column24
        '
        Me.Column24.HeaderText = "Goods Type"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.HeaderText = "Note"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column4.HeaderText = "Transctn."
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        '
        'Column14
        '
        Me.Column14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column14.HeaderText = "Unit Conv."
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column14.Width = 60
        '
        'Column22
        '
        Me.Column22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column22.HeaderText = "Rename"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column22.Width = 50
        '
        'cmdadd
        '
        Me.cmdadd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdadd.BackColor = System.Drawing.Color.Transparent
        Me.cmdadd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdadd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.Location = New System.Drawing.Point(928, 99)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(133, 56)
        Me.cmdadd.TabIndex = 19
        Me.cmdadd.Text = "Add Item"
        Me.cmdadd.UseVisualStyleBackColor = False
        '
        'lblRtSales
        '
        Me.lblRtSales.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblRtSales.AutoSize = True
        Me.lblRtSales.BackColor = System.Drawing.Color.Transparent
        Me.lblRtSales.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRtSales.Location = New System.Drawing.Point(567, 102)
        Me.lblRtSales.Name = "lblRtSales"
        Me.lblRtSales.Size = New System.Drawing.Size(64, 19)
        Me.lblRtSales.TabIndex = 68
        Me.lblRtSales.Text = "S. Price :"
        '
        'txtSalesPrice
        '
        Me.txtSalesPrice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtSalesPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSalesPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSalesPrice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesPrice.Location = New System.Drawing.Point(637, 99)
        Me.txtSalesPrice.MaxLength = 12
        Me.txtSalesPrice.Name = "txtSalesPrice"
        Me.txtSalesPrice.Size = New System.Drawing.Size(89, 27)
        Me.txtSalesPrice.TabIndex = 14
        Me.txtSalesPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtItemCode
        '
        Me.txtItemCode.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtItemCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtItemCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemCode.Location = New System.Drawing.Point(121, 13)
        Me.txtItemCode.MaxLength = 20
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Size = New System.Drawing.Size(221, 27)
        Me.txtItemCode.TabIndex = 0
        '
        'lblRtPurchase
        '
        Me.lblRtPurchase.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblRtPurchase.AutoSize = True
        Me.lblRtPurchase.BackColor = System.Drawing.Color.Transparent
        Me.lblRtPurchase.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRtPurchase.Location = New System.Drawing.Point(568, 74)
        Me.lblRtPurchase.Name = "lblRtPurchase"
        Me.lblRtPurchase.Size = New System.Drawing.Size(63, 19)
        Me.lblRtPurchase.TabIndex = 73
        Me.lblRtPurchase.Text = "P. Price :"
        '
        'txtPurchasePrice
        '
        Me.txtPurchasePrice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtPurchasePrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPurchasePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPurchasePrice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPurchasePrice.Location = New System.Drawing.Point(637, 70)
        Me.txtPurchasePrice.MaxLength = 12
        Me.txtPurchasePrice.Name = "txtPurchasePrice"
        Me.txtPurchasePrice.Size = New System.Drawing.Size(89, 27)
        Me.txtPurchasePrice.TabIndex = 13
        Me.txtPurchasePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(359, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 19)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "In Stock :"
        '
        'txtStock
        '
        Me.txtStock.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtStock.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStock.Enabled = False
        Me.txtStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStock.Location = New System.Drawing.Point(427, 71)
        Me.txtStock.MaxLength = 12
        Me.txtStock.Name = "txtStock"
        Me.txtStock.Size = New System.Drawing.Size(81, 27)
        Me.txtStock.TabIndex = 8
        Me.txtStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltotbar
        '
        Me.lbltotbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbltotbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.lbltotbar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotbar.ForeColor = System.Drawing.Color.White
        Me.lbltotbar.Location = New System.Drawing.Point(0, 562)
        Me.lbltotbar.Name = "lbltotbar"
        Me.lbltotbar.Size = New System.Drawing.Size(1098, 28)
        Me.lbltotbar.TabIndex = 94
        Me.lbltotbar.Text = "Note : P.=Purchase,  S.=Sales,  Disc.= Discount"
        Me.lbltotbar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(980, 570)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 95
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'txtDiscPercent
        '
        Me.txtDiscPercent.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiscPercent.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDiscPercent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiscPercent.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscPercent.Location = New System.Drawing.Point(828, 41)
        Me.txtDiscPercent.MaxLength = 5
        Me.txtDiscPercent.Name = "txtDiscPercent"
        Me.txtDiscPercent.Size = New System.Drawing.Size(89, 27)
        Me.txtDiscPercent.TabIndex = 17
        Me.txtDiscPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(754, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 19)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Disc.(%) :"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Location = New System.Drawing.Point(967, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(85, 38)
        Me.cmdRefresh.TabIndex = 108
        Me.cmdRefresh.TabStop = False
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'cmbSpec
        '
        Me.cmbSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbSpec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbSpec.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSpec.FormattingEnabled = True
        Me.cmbSpec.Location = New System.Drawing.Point(0, 0)
        Me.cmbSpec.MaxLength = 50
        Me.cmbSpec.Name = "cmbSpec"
        Me.cmbSpec.Size = New System.Drawing.Size(219, 27)
        Me.cmbSpec.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 19)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "*Specification :"
        '
        'grpGroup
        '
        Me.grpGroup.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.grpGroup.Controls.Add(Me.Label17)
        Me.grpGroup.Controls.Add(Me.txtNote)
        Me.grpGroup.Controls.Add(Me.Panel5)
        Me.grpGroup.Controls.Add(Me.Label16)
        Me.grpGroup.Controls.Add(Me.txtWSPrice)
        Me.grpGroup.Controls.Add(Me.Label15)
        Me.grpGroup.Controls.Add(Me.Label9)
        Me.grpGroup.Controls.Add(Me.txtBarCode)
        Me.grpGroup.Controls.Add(Me.Label14)
        Me.grpGroup.Controls.Add(Me.txtBatch)
        Me.grpGroup.Controls.Add(Me.chkUnit)
        Me.grpGroup.Controls.Add(Me.Label13)
        Me.grpGroup.Controls.Add(Me.txtOpRate)
        Me.grpGroup.Controls.Add(Me.Panel4)
        Me.grpGroup.Controls.Add(Me.Label12)
        Me.grpGroup.Controls.Add(Me.Panel3)
        Me.grpGroup.Controls.Add(Me.Label11)
        Me.grpGroup.Controls.Add(Me.txtMOQ)
        Me.grpGroup.Controls.Add(Me.Label10)
        Me.grpGroup.Controls.Add(Me.txtOpStock)
        Me.grpGroup.Controls.Add(Me.Panel2)
        Me.grpGroup.Controls.Add(Me.Label8)
        Me.grpGroup.Controls.Add(Me.Label7)
        Me.grpGroup.Controls.Add(Me.txtCess)
        Me.grpGroup.Controls.Add(Me.Label4)
        Me.grpGroup.Controls.Add(Me.txtHSN)
        Me.grpGroup.Controls.Add(Me.Label1)
        Me.grpGroup.Controls.Add(Me.txtVAT)
        Me.grpGroup.Controls.Add(Me.lblMRP)
        Me.grpGroup.Controls.Add(Me.txtMRP)
        Me.grpGroup.Controls.Add(Me.Panel1)
        Me.grpGroup.Controls.Add(Me.Label2)
        Me.grpGroup.Controls.Add(Me.txtDiscPercent)
        Me.grpGroup.Controls.Add(Me.Label5)
        Me.grpGroup.Controls.Add(Me.cmdadd)
        Me.grpGroup.Controls.Add(Me.Label6)
        Me.grpGroup.Controls.Add(Me.txtStock)
        Me.grpGroup.Controls.Add(Me.lblRtPurchase)
        Me.grpGroup.Controls.Add(Me.txtPurchasePrice)
        Me.grpGroup.Controls.Add(Me.txtItemCode)
        Me.grpGroup.Controls.Add(Me.lblRtSales)
        Me.grpGroup.Controls.Add(Me.txtSalesPrice)
        Me.grpGroup.Controls.Add(Me.chkItemCode)
        Me.grpGroup.Enabled = False
        Me.grpGroup.Location = New System.Drawing.Point(12, 398)
        Me.grpGroup.Name = "grpGroup"
        Me.grpGroup.Size = New System.Drawing.Size(1074, 161)
        Me.grpGroup.TabIndex = 113
        Me.grpGroup.TabStop = False
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(924, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 19)
        Me.Label17.TabIndex = 229
        Me.Label17.Text = "Note :"
        '
        'txtNote
        '
        Me.txtNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(928, 41)
        Me.txtNote.MaxLength = 50
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(133, 56)
        Me.txtNote.TabIndex = 228
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbGoodsType)
        Me.Panel5.Location = New System.Drawing.Point(828, 99)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(89, 26)
        Me.Panel5.TabIndex = 19
        Me.Panel5.TabStop = True
        '
        'cmbGoodsType
        '
        Me.cmbGoodsType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbGoodsType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbGoodsType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGoodsType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGoodsType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGoodsType.FormattingEnabled = True
        Me.cmbGoodsType.Items.AddRange(New Object() {"Raw", "Sales", "General", "Product"})
        Me.cmbGoodsType.Location = New System.Drawing.Point(0, 0)
        Me.cmbGoodsType.MaxLength = 10
        Me.cmbGoodsType.Name = "cmbGoodsType"
        Me.cmbGoodsType.Size = New System.Drawing.Size(87, 27)
        Me.cmbGoodsType.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(732, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 19)
        Me.Label16.TabIndex = 227
        Me.Label16.Text = "Goods Type :"
        '
        'txtWSPrice
        '
        Me.txtWSPrice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtWSPrice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtWSPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWSPrice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWSPrice.Location = New System.Drawing.Point(828, 13)
        Me.txtWSPrice.MaxLength = 12
        Me.txtWSPrice.Name = "txtWSPrice"
        Me.txtWSPrice.Size = New System.Drawing.Size(89, 27)
        Me.txtWSPrice.TabIndex = 16
        Me.txtWSPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(746, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 19)
        Me.Label15.TabIndex = 225
        Me.Label15.Text = "WS. Price :"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(59, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 19)
        Me.Label9.TabIndex = 223
        Me.Label9.Text = "Batch :"
        '
        'txtBarCode
        '
        Me.txtBarCode.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtBarCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarCode.Location = New System.Drawing.Point(828, 70)
        Me.txtBarCode.MaxLength = 20
        Me.txtBarCode.Name = "txtBarCode"
        Me.txtBarCode.Size = New System.Drawing.Size(89, 27)
        Me.txtBarCode.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(748, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 19)
        Me.Label14.TabIndex = 222
        Me.Label14.Text = "Bar Code :"
        '
        'txtBatch
        '
        Me.txtBatch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtBatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBatch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatch.Location = New System.Drawing.Point(121, 98)
        Me.txtBatch.MaxLength = 20
        Me.txtBatch.Name = "txtBatch"
        Me.txtBatch.Size = New System.Drawing.Size(221, 27)
        Me.txtBatch.TabIndex = 3
        '
        'chkUnit
        '
        Me.chkUnit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkUnit.AutoCheck = False
        Me.chkUnit.AutoSize = True
        Me.chkUnit.Checked = True
        Me.chkUnit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUnit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUnit.Location = New System.Drawing.Point(366, 100)
        Me.chkUnit.Name = "chkUnit"
        Me.chkUnit.Size = New System.Drawing.Size(60, 23)
        Me.chkUnit.TabIndex = 218
        Me.chkUnit.TabStop = False
        Me.chkUnit.Text = "Unit :"
        Me.chkUnit.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(519, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 19)
        Me.Label13.TabIndex = 216
        Me.Label13.Text = "Op. Stock Rate :"
        '
        'txtOpRate
        '
        Me.txtOpRate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtOpRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOpRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpRate.Location = New System.Drawing.Point(637, 13)
        Me.txtOpRate.MaxLength = 12
        Me.txtOpRate.Name = "txtOpRate"
        Me.txtOpRate.Size = New System.Drawing.Size(89, 27)
        Me.txtOpRate.TabIndex = 11
        Me.txtOpRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbGroup)
        Me.Panel4.Location = New System.Drawing.Point(121, 126)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(92, 26)
        Me.Panel4.TabIndex = 4
        Me.Panel4.TabStop = True
        '
        'cmbGroup
        '
        Me.cmbGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGroup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(0, 0)
        Me.cmbGroup.MaxLength = 10
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(90, 27)
        Me.cmbGroup.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(59, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 19)
        Me.Label12.TabIndex = 214
        Me.Label12.Text = "Group :"
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbUnit)
        Me.Panel3.Location = New System.Drawing.Point(427, 100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(81, 26)
        Me.Panel3.TabIndex = 9
        '
        'cmbUnit
        '
        Me.cmbUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUnit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.Location = New System.Drawing.Point(0, 0)
        Me.cmbUnit.MaxLength = 10
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(79, 27)
        Me.cmbUnit.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(517, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 19)
        Me.Label11.TabIndex = 212
        Me.Label11.Text = "Min. Order Qty :"
        '
        'txtMOQ
        '
        Me.txtMOQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtMOQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMOQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMOQ.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOQ.Location = New System.Drawing.Point(637, 42)
        Me.txtMOQ.MaxLength = 12
        Me.txtMOQ.Name = "txtMOQ"
        Me.txtMOQ.Size = New System.Drawing.Size(89, 27)
        Me.txtMOQ.TabIndex = 12
        Me.txtMOQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(349, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 19)
        Me.Label10.TabIndex = 210
        Me.Label10.Text = "Op. Stock :"
        '
        'txtOpStock
        '
        Me.txtOpStock.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtOpStock.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOpStock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOpStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOpStock.Location = New System.Drawing.Point(428, 128)
        Me.txtOpStock.MaxLength = 12
        Me.txtOpStock.Name = "txtOpStock"
        Me.txtOpStock.Size = New System.Drawing.Size(80, 27)
        Me.txtOpStock.TabIndex = 10
        Me.txtOpStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbName)
        Me.Panel2.Location = New System.Drawing.Point(121, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(221, 26)
        Me.Panel2.TabIndex = 1
        Me.Panel2.TabStop = True
        '
        'cmbName
        '
        Me.cmbName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbName.Enabled = False
        Me.cmbName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbName.FormattingEnabled = True
        Me.cmbName.Location = New System.Drawing.Point(0, 0)
        Me.cmbName.MaxLength = 50
        Me.cmbName.Name = "cmbName"
        Me.cmbName.Size = New System.Drawing.Size(219, 27)
        Me.cmbName.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(61, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 19)
        Me.Label8.TabIndex = 205
        Me.Label8.Text = "*Item :"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(357, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 19)
        Me.Label7.TabIndex = 204
        Me.Label7.Text = "Cess(%) :"
        '
        'txtCess
        '
        Me.txtCess.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtCess.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCess.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCess.Location = New System.Drawing.Point(427, 42)
        Me.txtCess.MaxLength = 8
        Me.txtCess.Name = "txtCess"
        Me.txtCess.Size = New System.Drawing.Size(81, 27)
        Me.txtCess.TabIndex = 7
        Me.txtCess.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(216, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 19)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "HSN :"
        '
        'txtHSN
        '
        Me.txtHSN.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtHSN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHSN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHSN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHSN.Location = New System.Drawing.Point(261, 126)
        Me.txtHSN.MaxLength = 8
        Me.txtHSN.Name = "txtHSN"
        Me.txtHSN.Size = New System.Drawing.Size(81, 27)
        Me.txtHSN.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(371, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 19)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Tax%) :"
        '
        'txtVAT
        '
        Me.txtVAT.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtVAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtVAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVAT.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVAT.Location = New System.Drawing.Point(427, 13)
        Me.txtVAT.MaxLength = 8
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(81, 27)
        Me.txtVAT.TabIndex = 6
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMRP
        '
        Me.lblMRP.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMRP.AutoSize = True
        Me.lblMRP.BackColor = System.Drawing.Color.Transparent
        Me.lblMRP.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMRP.Location = New System.Drawing.Point(584, 130)
        Me.lblMRP.Name = "lblMRP"
        Me.lblMRP.Size = New System.Drawing.Size(47, 19)
        Me.lblMRP.TabIndex = 139
        Me.lblMRP.Text = "MRP :"
        '
        'txtMRP
        '
        Me.txtMRP.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtMRP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMRP.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMRP.Location = New System.Drawing.Point(637, 128)
        Me.txtMRP.MaxLength = 12
        Me.txtMRP.Name = "txtMRP"
        Me.txtMRP.Size = New System.Drawing.Size(89, 27)
        Me.txtMRP.TabIndex = 15
        Me.txtMRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbSpec)
        Me.Panel1.Location = New System.Drawing.Point(121, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(221, 26)
        Me.Panel1.TabIndex = 2
        Me.Panel1.TabStop = True
        '
        'chkItemCode
        '
        Me.chkItemCode.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkItemCode.AutoSize = True
        Me.chkItemCode.Checked = True
        Me.chkItemCode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkItemCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkItemCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkItemCode.Location = New System.Drawing.Point(16, 13)
        Me.chkItemCode.Name = "chkItemCode"
        Me.chkItemCode.Size = New System.Drawing.Size(99, 23)
        Me.chkItemCode.TabIndex = 163
        Me.chkItemCode.TabStop = False
        Me.chkItemCode.Text = "Item Code :"
        Me.chkItemCode.UseVisualStyleBackColor = True
        '
        'chkShowZeroStock
        '
        Me.chkShowZeroStock.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkShowZeroStock.AutoSize = True
        Me.chkShowZeroStock.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkShowZeroStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkShowZeroStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowZeroStock.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkShowZeroStock.Location = New System.Drawing.Point(168, 374)
        Me.chkShowZeroStock.Name = "chkShowZeroStock"
        Me.chkShowZeroStock.Size = New System.Drawing.Size(128, 23)
        Me.chkShowZeroStock.TabIndex = 162
        Me.chkShowZeroStock.TabStop = False
        Me.chkShowZeroStock.Text = "Show zero stock"
        Me.chkShowZeroStock.UseVisualStyleBackColor = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(301, 372)
        Me.txtSearch.MaxLength = 20
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(284, 27)
        Me.txtSearch.TabIndex = 135
        Me.txtSearch.TabStop = False
        Me.txtSearch.Text = "Search..."
        '
        'cmdRemovedList
        '
        Me.cmdRemovedList.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRemovedList.BackColor = System.Drawing.Color.Transparent
        Me.cmdRemovedList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdRemovedList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemovedList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemovedList.Location = New System.Drawing.Point(51, 0)
        Me.cmdRemovedList.Name = "cmdRemovedList"
        Me.cmdRemovedList.Size = New System.Drawing.Size(177, 38)
        Me.cmdRemovedList.TabIndex = 136
        Me.cmdRemovedList.TabStop = False
        Me.cmdRemovedList.Text = "Removed Items List"
        Me.cmdRemovedList.UseVisualStyleBackColor = False
        '
        'lblQty
        '
        Me.lblQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblQty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(717, 372)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(133, 28)
        Me.lblQty.TabIndex = 164
        Me.lblQty.Text = "0"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(-1, 372)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(1099, 28)
        Me.Label3.TabIndex = 163
        Me.Label3.Text = "Total :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(0, 0)
        Me.ComboBox1.MaxLength = 10
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(97, 27)
        Me.ComboBox1.TabIndex = 1
        '
        'ItemsSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1098, 592)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.cmdRemovedList)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.chkShowZeroStock)
        Me.Controls.Add(Me.lbltotbar)
        Me.Controls.Add(Me.dgitem)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ItemsSub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NEW ITEM"
        CType(Me.dgitem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGroup.ResumeLayout(False)
        Me.grpGroup.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgitem As System.Windows.Forms.DataGridView
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents lblRtSales As System.Windows.Forms.Label
    Friend WithEvents lblRtPurchase As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.TextBox
    Friend WithEvents lbltotbar As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkUnit As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMRP As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkItemCode As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmdRemovedList As System.Windows.Forms.Button
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
