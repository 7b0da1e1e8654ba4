Partial Class Production
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgbill = New System.Windows.Forms.DataGridView()
        Me.colBillDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBillItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillParticular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBillValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.FolderExport = New System.Windows.Forms.FolderBrowserDialog()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.PrintDocumentBill = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.cmbBillMode = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkShowZeroStock = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.lblStock = New System.Windows.Forms.Label()
        Me.dgItem = New System.Windows.Forms.DataGridView()
        Me.colItemDlt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colItemItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemParticulars = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colItemValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRe = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderXML = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbUnit = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbItemSpec = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbcat = New System.Windows.Forms.ComboBox()
        Me.listSpec = New System.Windows.Forms.ListView()
        Me.colItemCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colSpec = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colBatch = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colRate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colStock = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBarCode = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDgFont = New System.Windows.Forms.Label()
        Me.lblBatch = New System.Windows.Forms.Label()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbProductionStatus = New System.Windows.Forms.ComboBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.menuCompleteProduction = New System.Windows.Forms.ToolStripMenuItem()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.colNote = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgbill
        '
        Me.dgbill.AllowUserToAddRows = False
        Me.dgbill.AllowUserToDeleteRows = False
        Me.dgbill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgbill.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgbill.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgbill.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgbill.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgbill.ColumnHeadersHeight = 30
        Me.dgbill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBillDlt, Me.colBillItemCode, Me.colBillParticular, Me.colBillItemSpec, Me.Column1, Me.colBillHSN, Me.colBillQty, Me.colBillUnit, Me.colBillValue})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgbill.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgbill.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgbill.EnableHeadersVisualStyles = False
        Me.dgbill.Location = New System.Drawing.Point(1, 188)
        Me.dgbill.Name = "dgbill"
        Me.dgbill.ReadOnly = True
        Me.dgbill.RowHeadersVisible = False
        Me.dgbill.RowHeadersWidth = 30
        Me.dgbill.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgbill.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgbill.Size = New System.Drawing.Size(789, 182)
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
        '
        'colBillParticular
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillParticular.DefaultCellStyle = DataGridViewCellStyle7
        Me.colBillParticular.HeaderText = "Particulars"
        Me.colBillParticular.Name = "colBillParticular"
        Me.colBillParticular.ReadOnly = True
        Me.colBillParticular.Width = 150
        '
        'colBillItemSpec
        '
        Me.colBillItemSpec.HeaderText = "Specification"
        Me.colBillItemSpec.Name = "colBillItemSpec"
        Me.colBillItemSpec.ReadOnly = True
        Me.colBillItemSpec.Width = 175
        '
        'Column1
        '
        Me.Column1.HeaderText = "Batch"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'colBillHSN
        '
        Me.colBillHSN.HeaderText = "HSN"
        Me.colBillHSN.Name = "colBillHSN"
        Me.colBillHSN.ReadOnly = True
        Me.colBillHSN.Width = 75
        '
        'colBillQty
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBillQty.DefaultCellStyle = DataGridViewCellStyle16
        Me.colBillQty.HeaderText = "Quantity"
        Me.colBillQty.MaxInputLength = 10
        Me.colBillQty.Name = "colBillQty"
        Me.colBillQty.ReadOnly = True
        Me.colBillQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillQty.Width = 75
        '
        'colBillUnit
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBillUnit.DefaultCellStyle = DataGridViewCellStyle17
        Me.colBillUnit.HeaderText = "Unit"
        Me.colBillUnit.Name = "colBillUnit"
        Me.colBillUnit.ReadOnly = True
        Me.colBillUnit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBillUnit.Width = 60
        '
        'colBillValue
        '
        Me.colBillValue.HeaderText = "Value"
        Me.colBillValue.Name = "colBillValue"
        Me.colBillValue.ReadOnly = True
        Me.colBillValue.Visible = False
        Me.colBillValue.Width = 50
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
        Me.lblhead.Size = New System.Drawing.Size(791, 38)
        Me.lblhead.TabIndex = 15
        Me.lblhead.Text = "PRODUCTION"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(678, 562)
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
        Me.lblbillno.Location = New System.Drawing.Point(691, 13)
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
        Me.lblBillType.Location = New System.Drawing.Point(559, 11)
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column17, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAdd.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgAdd.Location = New System.Drawing.Point(54, 286)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAdd.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgAdd.RowHeadersVisible = False
        Me.dgAdd.Size = New System.Drawing.Size(324, 57)
        Me.dgAdd.TabIndex = 96
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn1.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Column17
        '
        Me.Column17.HeaderText = "Batch"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle23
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Column16, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDeduct.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgDeduct.Location = New System.Drawing.Point(384, 286)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDeduct.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgDeduct.RowHeadersVisible = False
        Me.dgDeduct.Size = New System.Drawing.Size(324, 57)
        Me.dgDeduct.TabIndex = 97
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn2.HeaderText = "ItemCode"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.HeaderText = "Batch"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn4.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txtDesc
        '
        Me.txtDesc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesc.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.txtDesc.Location = New System.Drawing.Point(568, 9)
        Me.txtDesc.MaxLength = 75
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(199, 35)
        Me.txtDesc.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(477, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 36)
        Me.Label14.TabIndex = 137
        Me.Label14.Text = "Item" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description :"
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
        Me.dtDate.Location = New System.Drawing.Point(18, 5)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.ShowCheckBox = True
        Me.dtDate.ShowUpDown = True
        Me.dtDate.Size = New System.Drawing.Size(280, 27)
        Me.dtDate.TabIndex = 147
        Me.dtDate.TabStop = False
        '
        'lblQty
        '
        Me.lblQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblQty.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblQty.Location = New System.Drawing.Point(29, 545)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(93, 24)
        Me.lblQty.TabIndex = 185
        Me.lblQty.Text = "0.000"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQty.Visible = False
        '
        'PrintDocumentBill
        '
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox4.Controls.Add(Me.Panel22)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.chkShowZeroStock)
        Me.GroupBox4.Controls.Add(Me.Panel4)
        Me.GroupBox4.Controls.Add(Me.lblStock)
        Me.GroupBox4.Controls.Add(Me.dgItem)
        Me.GroupBox4.Controls.Add(Me.txtDesc)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(-1, 366)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(793, 160)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbBillMode)
        Me.Panel22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(62, 26)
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
        Me.Label36.Location = New System.Drawing.Point(6, 26)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 214
        Me.Label36.Text = "Bill mode :"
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
        Me.chkShowZeroStock.Location = New System.Drawing.Point(57, 7)
        Me.chkShowZeroStock.Name = "chkShowZeroStock"
        Me.chkShowZeroStock.Size = New System.Drawing.Size(83, 17)
        Me.chkShowZeroStock.TabIndex = 216
        Me.chkShowZeroStock.TabStop = False
        Me.chkShowZeroStock.Text = "Show 0 stock"
        Me.chkShowZeroStock.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbSearch)
        Me.Panel4.Location = New System.Drawing.Point(144, 9)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(332, 25)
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
        Me.cmbSearch.Size = New System.Drawing.Size(330, 26)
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
        Me.lblStock.Location = New System.Drawing.Point(144, 33)
        Me.lblStock.Name = "lblStock"
        Me.lblStock.Size = New System.Drawing.Size(332, 13)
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
        Me.dgItem.ColumnHeadersHeight = 30
        Me.dgItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemDlt, Me.colItemItemCode, Me.colItemParticulars, Me.colItemItemSpec, Me.Column2, Me.colItemHSN, Me.colItemQty, Me.colItemUnit, Me.colItemValue})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgItem.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgItem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dgItem.EnableHeadersVisualStyles = False
        Me.dgItem.Location = New System.Drawing.Point(2, 50)
        Me.dgItem.MultiSelect = False
        Me.dgItem.Name = "dgItem"
        Me.dgItem.RowHeadersVisible = False
        Me.dgItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgItem.Size = New System.Drawing.Size(789, 106)
        Me.dgItem.TabIndex = 17
        Me.dgItem.TabStop = False
        '
        'colItemDlt
        '
        Me.colItemDlt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemDlt.HeaderText = "Add"
        Me.colItemDlt.Name = "colItemDlt"
        Me.colItemDlt.ReadOnly = True
        Me.colItemDlt.Width = 30
        '
        'colItemItemCode
        '
        Me.colItemItemCode.HeaderText = "Item Code"
        Me.colItemItemCode.Name = "colItemItemCode"
        Me.colItemItemCode.ReadOnly = True
        '
        'colItemParticulars
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemParticulars.DefaultCellStyle = DataGridViewCellStyle15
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
        Me.colItemItemSpec.Width = 175
        '
        'Column2
        '
        Me.Column2.HeaderText = "Batch"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'colItemHSN
        '
        Me.colItemHSN.HeaderText = "HSN"
        Me.colItemHSN.MaxInputLength = 8
        Me.colItemHSN.Name = "colItemHSN"
        Me.colItemHSN.Width = 75
        '
        'colItemQty
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle1
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemQty.Width = 75
        '
        'colItemUnit
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colItemUnit.DefaultCellStyle = DataGridViewCellStyle11
        Me.colItemUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemUnit.Width = 60
        '
        'colItemValue
        '
        Me.colItemValue.HeaderText = "Value"
        Me.colItemValue.Name = "colItemValue"
        Me.colItemValue.ReadOnly = True
        Me.colItemValue.Visible = False
        Me.colItemValue.Width = 50
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.menuRe, Me.menuPSave, Me.menuExport, Me.menuDelete})
        Me.MenuStrip1.Location = New System.Drawing.Point(143, 529)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(146, 27)
        Me.MenuStrip1.TabIndex = 199
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuSave
        '
        Me.menuSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuSave.ForeColor = System.Drawing.Color.Black
        Me.menuSave.Name = "menuSave"
        Me.menuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuSave.Size = New System.Drawing.Size(51, 23)
        Me.menuSave.Text = "Save"
        '
        'menuRe
        '
        Me.menuRe.ForeColor = System.Drawing.Color.Black
        Me.menuRe.Name = "menuRe"
        Me.menuRe.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuRe.Size = New System.Drawing.Size(87, 23)
        Me.menuRe.Text = "New Entry"
        '
        'menuPSave
        '
        Me.menuPSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuPSave.ForeColor = System.Drawing.Color.Black
        Me.menuPSave.Name = "menuPSave"
        Me.menuPSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuPSave.Size = New System.Drawing.Size(113, 23)
        Me.menuPSave.Text = "Save and Print"
        Me.menuPSave.Visible = False
        '
        'menuExport
        '
        Me.menuExport.ForeColor = System.Drawing.Color.Black
        Me.menuExport.Name = "menuExport"
        Me.menuExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menuExport.Size = New System.Drawing.Size(124, 23)
        Me.menuExport.Text = "Save and Export"
        Me.menuExport.Visible = False
        '
        'menuDelete
        '
        Me.menuDelete.Enabled = False
        Me.menuDelete.ForeColor = System.Drawing.Color.Black
        Me.menuDelete.Name = "menuDelete"
        Me.menuDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menuDelete.Size = New System.Drawing.Size(102, 23)
        Me.menuDelete.Text = "Cancel Entry"
        Me.menuDelete.Visible = False
        '
        'FolderXML
        '
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(479, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 19)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "Batch :"
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbUnit)
        Me.Panel1.Location = New System.Drawing.Point(684, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(84, 27)
        Me.Panel1.TabIndex = 202
        Me.Panel1.TabStop = True
        '
        'cmbUnit
        '
        Me.cmbUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbUnit.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbUnit.FormattingEnabled = True
        Me.cmbUnit.Location = New System.Drawing.Point(0, 0)
        Me.cmbUnit.MaxLength = 50
        Me.cmbUnit.Name = "cmbUnit"
        Me.cmbUnit.Size = New System.Drawing.Size(82, 26)
        Me.cmbUnit.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbItemSpec)
        Me.Panel2.Location = New System.Drawing.Point(119, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(281, 26)
        Me.Panel2.TabIndex = 210
        '
        'cmbItemSpec
        '
        Me.cmbItemSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbItemSpec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbItemSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbItemSpec.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItemSpec.FormattingEnabled = True
        Me.cmbItemSpec.Location = New System.Drawing.Point(0, 0)
        Me.cmbItemSpec.MaxLength = 25
        Me.cmbItemSpec.Name = "cmbItemSpec"
        Me.cmbItemSpec.Size = New System.Drawing.Size(279, 26)
        Me.cmbItemSpec.Sorted = True
        Me.cmbItemSpec.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbcat)
        Me.Panel3.Location = New System.Drawing.Point(119, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(281, 26)
        Me.Panel3.TabIndex = 209
        '
        'cmbcat
        '
        Me.cmbcat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbcat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbcat.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcat.FormattingEnabled = True
        Me.cmbcat.IntegralHeight = False
        Me.cmbcat.Location = New System.Drawing.Point(0, 0)
        Me.cmbcat.MaxLength = 50
        Me.cmbcat.Name = "cmbcat"
        Me.cmbcat.Size = New System.Drawing.Size(279, 26)
        Me.cmbcat.Sorted = True
        Me.cmbcat.TabIndex = 1
        '
        'listSpec
        '
        Me.listSpec.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.listSpec.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.listSpec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listSpec.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colItemCode, Me.colSpec, Me.colBatch, Me.colRate, Me.colStock, Me.colNote})
        Me.listSpec.FullRowSelect = True
        Me.listSpec.Location = New System.Drawing.Point(125, 128)
        Me.listSpec.MultiSelect = False
        Me.listSpec.Name = "listSpec"
        Me.listSpec.Size = New System.Drawing.Size(281, 101)
        Me.listSpec.TabIndex = 208
        Me.listSpec.UseCompatibleStateImageBehavior = False
        Me.listSpec.View = System.Windows.Forms.View.Details
        Me.listSpec.Visible = False
        '
        'colItemCode
        '
        Me.colItemCode.Text = "Item code"
        '
        'colSpec
        '
        Me.colSpec.Text = "Item Specification"
        Me.colSpec.Width = 100
        '
        'colBatch
        '
        Me.colBatch.Text = "Batch"
        '
        'colRate
        '
        Me.colRate.Text = "Rate"
        Me.colRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colStock
        '
        Me.colStock.Text = "Stock"
        Me.colStock.Width = 49
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 19)
        Me.Label10.TabIndex = 207
        Me.Label10.Text = "*Specification :"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 19)
        Me.Label4.TabIndex = 206
        Me.Label4.Text = "*Item Code :"
        '
        'txtBarCode
        '
        Me.txtBarCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtBarCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBarCode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarCode.Location = New System.Drawing.Point(119, 11)
        Me.txtBarCode.MaxLength = 20
        Me.txtBarCode.Name = "txtBarCode"
        Me.txtBarCode.Size = New System.Drawing.Size(121, 27)
        Me.txtBarCode.TabIndex = 200
        Me.txtBarCode.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(632, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 19)
        Me.Label3.TabIndex = 205
        Me.Label3.Text = "*Unit :"
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(460, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 204
        Me.Label2.Text = "Quantity :"
        '
        'txtQty
        '
        Me.txtQty.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Location = New System.Drawing.Point(539, 39)
        Me.txtQty.MaxLength = 8
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(93, 27)
        Me.txtQty.TabIndex = 201
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 19)
        Me.Label1.TabIndex = 203
        Me.Label1.Text = "*Item :"
        '
        'lblDgFont
        '
        Me.lblDgFont.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDgFont.AutoSize = True
        Me.lblDgFont.BackColor = System.Drawing.Color.Transparent
        Me.lblDgFont.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDgFont.Location = New System.Drawing.Point(405, 73)
        Me.lblDgFont.Name = "lblDgFont"
        Me.lblDgFont.Size = New System.Drawing.Size(49, 15)
        Me.lblDgFont.TabIndex = 213
        Me.lblDgFont.Text = "Dg Font"
        Me.lblDgFont.Visible = False
        '
        'lblBatch
        '
        Me.lblBatch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBatch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatch.Location = New System.Drawing.Point(539, 11)
        Me.lblBatch.Name = "lblBatch"
        Me.lblBatch.Size = New System.Drawing.Size(93, 27)
        Me.lblBatch.TabIndex = 214
        '
        'txtValue
        '
        Me.txtValue.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtValue.BackColor = System.Drawing.Color.Yellow
        Me.txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue.Location = New System.Drawing.Point(286, 11)
        Me.txtValue.MaxLength = 12
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(114, 27)
        Me.txtValue.TabIndex = 215
        Me.txtValue.TabStop = False
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtValue.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(403, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 19)
        Me.Label5.TabIndex = 216
        Me.Label5.Text = "Production Status :"
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbProductionStatus)
        Me.Panel5.Location = New System.Drawing.Point(539, 67)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(229, 27)
        Me.Panel5.TabIndex = 203
        Me.Panel5.TabStop = True
        '
        'cmbProductionStatus
        '
        Me.cmbProductionStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbProductionStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbProductionStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbProductionStatus.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProductionStatus.FormattingEnabled = True
        Me.cmbProductionStatus.Location = New System.Drawing.Point(0, 0)
        Me.cmbProductionStatus.MaxLength = 50
        Me.cmbProductionStatus.Name = "cmbProductionStatus"
        Me.cmbProductionStatus.Size = New System.Drawing.Size(227, 26)
        Me.cmbProductionStatus.TabIndex = 5
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCompleteProduction})
        Me.MenuStrip2.Location = New System.Drawing.Point(563, 529)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(164, 27)
        Me.MenuStrip2.TabIndex = 217
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'menuCompleteProduction
        '
        Me.menuCompleteProduction.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuCompleteProduction.ForeColor = System.Drawing.Color.Black
        Me.menuCompleteProduction.Name = "menuCompleteProduction"
        Me.menuCompleteProduction.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuCompleteProduction.Size = New System.Drawing.Size(156, 23)
        Me.menuCompleteProduction.Text = "Complete Production"
        '
        'grpMain
        '
        Me.grpMain.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpMain.Controls.Add(Me.Label17)
        Me.grpMain.Controls.Add(Me.txtNote)
        Me.grpMain.Controls.Add(Me.Label5)
        Me.grpMain.Controls.Add(Me.Panel5)
        Me.grpMain.Controls.Add(Me.txtValue)
        Me.grpMain.Controls.Add(Me.lblBatch)
        Me.grpMain.Controls.Add(Me.lblDgFont)
        Me.grpMain.Controls.Add(Me.Label7)
        Me.grpMain.Controls.Add(Me.Panel1)
        Me.grpMain.Controls.Add(Me.Panel2)
        Me.grpMain.Controls.Add(Me.Panel3)
        Me.grpMain.Controls.Add(Me.Label10)
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.txtBarCode)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Controls.Add(Me.txtQty)
        Me.grpMain.Controls.Add(Me.Label1)
        Me.grpMain.Location = New System.Drawing.Point(6, 34)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(779, 153)
        Me.grpMain.TabIndex = 218
        Me.grpMain.TabStop = False
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(485, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 19)
        Me.Label17.TabIndex = 231
        Me.Label17.Text = "Note :"
        '
        'txtNote
        '
        Me.txtNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Enabled = False
        Me.txtNote.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(539, 95)
        Me.txtNote.MaxLength = 50
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(229, 56)
        Me.txtNote.TabIndex = 230
        '
        'colNote
        '
        '
        'Production
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(791, 579)
        Me.Controls.Add(Me.listSpec)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.dgDeduct)
        Me.Controls.Add(Me.dgAdd)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.dgbill)
        Me.Controls.Add(Me.lblBillType)
        Me.Controls.Add(Me.lblbillno)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grpMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimizeBox = False
        Me.Name = "Production"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRODUCTION"
        CType(Me.dgbill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dgItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
