<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsExcel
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.dgitem = New System.Windows.Forms.DataGridView()
        Me.lbltotbar = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.dgSelectColumn = New System.Windows.Forms.DataGridView()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblExcelLoc = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.OpenDoc = New System.Windows.Forms.OpenFileDialog()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanMain = New System.Windows.Forms.Panel()
        Me.grpProgress = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblItemsCreate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblItemsList = New System.Windows.Forms.Label()
        Me.progressItems = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuCreatewithStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCreateOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCreateWithUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTransaction = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPurchaseEntry = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDebitNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwCreateOnly = New System.ComponentModel.BackgroundWorker()
        Me.TimerItems = New System.Windows.Forms.Timer(Me.components)
        Me.bgwCreateWithUpdate = New System.ComponentModel.BackgroundWorker()
        Me.bgwCreateWithStock = New System.ComponentModel.BackgroundWorker()
        Me.bgwPurchase = New System.ComponentModel.BackgroundWorker()
        Me.colSelectItemCode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectItemName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectItemSpec = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectItemBatch = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectGroup = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectHSN = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectUnit = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectTax = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectCess = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectPRate = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectSRate = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectMRP = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectDiscount = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectQty = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectBarCode = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectWSPrice = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectGoodsType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSelectNote = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colItemItemCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemItemSpec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemHSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemTax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemCess = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemPRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemSRate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemMRP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemWSPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemGoodsType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colItemNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSelectColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanMain.SuspendLayout()
        Me.grpProgress.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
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
        Me.lblhead.Size = New System.Drawing.Size(1094, 38)
        Me.lblhead.TabIndex = 11
        Me.lblhead.Text = "IMPORT ITEMS FROM EXCEL"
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
        Me.dgitem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgitem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemItemCode, Me.colItemItemName, Me.colItemItemSpec, Me.Column2, Me.colItemGroup, Me.colItemHSN, Me.colItemUnit, Me.colItemTax, Me.colItemCess, Me.colItemPRate, Me.colItemSRate, Me.colItemMRP, Me.colItemDiscount, Me.colItemQty, Me.colItemBarcode, Me.colItemWSPrice, Me.colItemGoodsType, Me.colItemNote})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgitem.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgitem.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgitem.EnableHeadersVisualStyles = False
        Me.dgitem.Location = New System.Drawing.Point(0, 140)
        Me.dgitem.Name = "dgitem"
        Me.dgitem.ReadOnly = True
        Me.dgitem.RowHeadersVisible = False
        Me.dgitem.RowHeadersWidth = 30
        Me.dgitem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgitem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgitem.Size = New System.Drawing.Size(1095, 324)
        Me.dgitem.TabIndex = 57
        Me.dgitem.TabStop = False
        '
        'lbltotbar
        '
        Me.lbltotbar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbltotbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.lbltotbar.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotbar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbltotbar.Location = New System.Drawing.Point(0, 526)
        Me.lbltotbar.Name = "lbltotbar"
        Me.lbltotbar.Size = New System.Drawing.Size(1093, 28)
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
        Me.lblckey.Location = New System.Drawing.Point(950, 536)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 95
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'dgSelectColumn
        '
        Me.dgSelectColumn.AllowUserToAddRows = False
        Me.dgSelectColumn.AllowUserToDeleteRows = False
        Me.dgSelectColumn.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.dgSelectColumn.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgSelectColumn.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgSelectColumn.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgSelectColumn.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgSelectColumn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgSelectColumn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelectItemCode, Me.colSelectItemName, Me.colSelectItemSpec, Me.colSelectItemBatch, Me.colSelectGroup, Me.colSelectHSN, Me.colSelectUnit, Me.colSelectTax, Me.colSelectCess, Me.colSelectPRate, Me.colSelectSRate, Me.colSelectMRP, Me.colSelectDiscount, Me.colSelectQty, Me.colSelectBarCode, Me.colSelectWSPrice, Me.colSelectGoodsType, Me.colSelectNote})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.BurlyWood
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgSelectColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgSelectColumn.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgSelectColumn.EnableHeadersVisualStyles = False
        Me.dgSelectColumn.Location = New System.Drawing.Point(0, 33)
        Me.dgSelectColumn.Name = "dgSelectColumn"
        Me.dgSelectColumn.RowHeadersVisible = False
        Me.dgSelectColumn.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgSelectColumn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSelectColumn.Size = New System.Drawing.Size(1095, 68)
        Me.dgSelectColumn.TabIndex = 96
        Me.dgSelectColumn.TabStop = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBrowse.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(801, 2)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(49, 28)
        Me.cmdBrowse.TabIndex = 98
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'lblExcelLoc
        '
        Me.lblExcelLoc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblExcelLoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblExcelLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExcelLoc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelLoc.Location = New System.Drawing.Point(277, 2)
        Me.lblExcelLoc.Name = "lblExcelLoc"
        Me.lblExcelLoc.Size = New System.Drawing.Size(518, 28)
        Me.lblExcelLoc.TabIndex = 97
        Me.lblExcelLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(94, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(177, 19)
        Me.Label30.TabIndex = 99
        Me.Label30.Text = "Import Excel file location :"
        '
        'OpenDoc
        '
        Me.OpenDoc.Filter = "Excel Files|*.xlt;*.xlsx;*.xlsm"
        Me.OpenDoc.SupportMultiDottedExtensions = True
        Me.OpenDoc.Title = "Browse the file and press OK."
        '
        'btnImport
        '
        Me.btnImport.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnImport.BackColor = System.Drawing.Color.Transparent
        Me.btnImport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImport.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(277, 103)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(518, 34)
        Me.btnImport.TabIndex = 100
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(288, 532)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 17)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Don't leave the field blank"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanMain
        '
        Me.PanMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMain.Controls.Add(Me.grpProgress)
        Me.PanMain.Controls.Add(Me.MenuStrip1)
        Me.PanMain.Controls.Add(Me.Label30)
        Me.PanMain.Controls.Add(Me.dgSelectColumn)
        Me.PanMain.Controls.Add(Me.Label1)
        Me.PanMain.Controls.Add(Me.dgitem)
        Me.PanMain.Controls.Add(Me.btnImport)
        Me.PanMain.Controls.Add(Me.cmdBrowse)
        Me.PanMain.Controls.Add(Me.lblExcelLoc)
        Me.PanMain.Controls.Add(Me.lblckey)
        Me.PanMain.Controls.Add(Me.lbltotbar)
        Me.PanMain.Location = New System.Drawing.Point(-1, 38)
        Me.PanMain.Name = "PanMain"
        Me.PanMain.Size = New System.Drawing.Size(1096, 554)
        Me.PanMain.TabIndex = 105
        '
        'grpProgress
        '
        Me.grpProgress.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.grpProgress.Controls.Add(Me.Label5)
        Me.grpProgress.Controls.Add(Me.lblItemsCreate)
        Me.grpProgress.Controls.Add(Me.Label3)
        Me.grpProgress.Controls.Add(Me.lblItemsList)
        Me.grpProgress.Controls.Add(Me.progressItems)
        Me.grpProgress.Location = New System.Drawing.Point(277, 237)
        Me.grpProgress.Name = "grpProgress"
        Me.grpProgress.Size = New System.Drawing.Size(518, 127)
        Me.grpProgress.TabIndex = 106
        Me.grpProgress.TabStop = False
        Me.grpProgress.Visible = False
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(210, 19)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Total items in the list :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblItemsCreate
        '
        Me.lblItemsCreate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblItemsCreate.AutoSize = True
        Me.lblItemsCreate.BackColor = System.Drawing.Color.Transparent
        Me.lblItemsCreate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemsCreate.Location = New System.Drawing.Point(222, 49)
        Me.lblItemsCreate.Name = "lblItemsCreate"
        Me.lblItemsCreate.Size = New System.Drawing.Size(0, 19)
        Me.lblItemsCreate.TabIndex = 102
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 19)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Total items created :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblItemsList
        '
        Me.lblItemsList.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblItemsList.AutoSize = True
        Me.lblItemsList.BackColor = System.Drawing.Color.Transparent
        Me.lblItemsList.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemsList.Location = New System.Drawing.Point(222, 18)
        Me.lblItemsList.Name = "lblItemsList"
        Me.lblItemsList.Size = New System.Drawing.Size(0, 19)
        Me.lblItemsList.TabIndex = 100
        '
        'progressItems
        '
        Me.progressItems.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.progressItems.Location = New System.Drawing.Point(4, 83)
        Me.progressItems.Name = "progressItems"
        Me.progressItems.Size = New System.Drawing.Size(506, 33)
        Me.progressItems.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCreatewithStock, Me.menuCreateOnly, Me.menuCreateWithUpdate, Me.menuTransaction})
        Me.MenuStrip1.Location = New System.Drawing.Point(192, 467)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(768, 27)
        Me.MenuStrip1.TabIndex = 203
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuCreatewithStock
        '
        Me.menuCreatewithStock.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuCreatewithStock.Name = "menuCreatewithStock"
        Me.menuCreatewithStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuCreatewithStock.Size = New System.Drawing.Size(233, 23)
        Me.menuCreatewithStock.Text = "Create Items with Opening Stock"
        '
        'menuCreateOnly
        '
        Me.menuCreateOnly.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.menuCreateOnly.Name = "menuCreateOnly"
        Me.menuCreateOnly.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuCreateOnly.Size = New System.Drawing.Size(175, 23)
        Me.menuCreateOnly.Text = "Create Zero Stock Items"
        '
        'menuCreateWithUpdate
        '
        Me.menuCreateWithUpdate.Name = "menuCreateWithUpdate"
        Me.menuCreateWithUpdate.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuCreateWithUpdate.Size = New System.Drawing.Size(256, 23)
        Me.menuCreateWithUpdate.Text = "Create Zero Stock Items with update"
        '
        'menuTransaction
        '
        Me.menuTransaction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPurchaseEntry, Me.menuDebitNote})
        Me.menuTransaction.Name = "menuTransaction"
        Me.menuTransaction.Size = New System.Drawing.Size(96, 23)
        Me.menuTransaction.Text = "Transaction"
        '
        'menuPurchaseEntry
        '
        Me.menuPurchaseEntry.Name = "menuPurchaseEntry"
        Me.menuPurchaseEntry.Size = New System.Drawing.Size(174, 24)
        Me.menuPurchaseEntry.Text = "Purchase Entry"
        '
        'menuDebitNote
        '
        Me.menuDebitNote.Name = "menuDebitNote"
        Me.menuDebitNote.Size = New System.Drawing.Size(174, 24)
        Me.menuDebitNote.Text = "Debit Note"
        '
        'bgwCreateOnly
        '
        '
        'TimerItems
        '
        '
        'bgwCreateWithUpdate
        '
        '
        'bgwCreateWithStock
        '
        '
        'bgwPurchase
        '
        '
        'colSelectItemCode
        '
        Me.colSelectItemCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectItemCode.HeaderText = "Item Code"
        Me.colSelectItemCode.Name = "colSelectItemCode"
        Me.colSelectItemCode.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectItemCode.Width = 80
        '
        'colSelectItemName
        '
        Me.colSelectItemName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectItemName.HeaderText = "Item Name"
        Me.colSelectItemName.Items.AddRange(New Object() {"A", "B", "C", "F"})
        Me.colSelectItemName.Name = "colSelectItemName"
        Me.colSelectItemName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectItemName.Width = 150
        '
        'colSelectItemSpec
        '
        Me.colSelectItemSpec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectItemSpec.HeaderText = "Item Specification"
        Me.colSelectItemSpec.Name = "colSelectItemSpec"
        Me.colSelectItemSpec.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectItemSpec.Width = 150
        '
        'colSelectItemBatch
        '
        Me.colSelectItemBatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectItemBatch.HeaderText = "Batch"
        Me.colSelectItemBatch.Name = "colSelectItemBatch"
        Me.colSelectItemBatch.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectItemBatch.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectItemBatch.Width = 50
        '
        'colSelectGroup
        '
        Me.colSelectGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectGroup.HeaderText = "Group"
        Me.colSelectGroup.Name = "colSelectGroup"
        Me.colSelectGroup.Width = 70
        '
        'colSelectHSN
        '
        Me.colSelectHSN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectHSN.HeaderText = "HSN"
        Me.colSelectHSN.Name = "colSelectHSN"
        Me.colSelectHSN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectHSN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectHSN.Width = 75
        '
        'colSelectUnit
        '
        Me.colSelectUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectUnit.HeaderText = "Unit"
        Me.colSelectUnit.Name = "colSelectUnit"
        Me.colSelectUnit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectUnit.Width = 50
        '
        'colSelectTax
        '
        Me.colSelectTax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectTax.HeaderText = "Tax(%)"
        Me.colSelectTax.Name = "colSelectTax"
        Me.colSelectTax.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectTax.Width = 50
        '
        'colSelectCess
        '
        Me.colSelectCess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectCess.HeaderText = "Cess(%)"
        Me.colSelectCess.Name = "colSelectCess"
        Me.colSelectCess.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectCess.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectCess.Width = 50
        '
        'colSelectPRate
        '
        Me.colSelectPRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectPRate.HeaderText = "P. Price"
        Me.colSelectPRate.Name = "colSelectPRate"
        Me.colSelectPRate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectPRate.Width = 75
        '
        'colSelectSRate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSelectSRate.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSelectSRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectSRate.HeaderText = "S. Price"
        Me.colSelectSRate.Name = "colSelectSRate"
        Me.colSelectSRate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectSRate.Width = 75
        '
        'colSelectMRP
        '
        Me.colSelectMRP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectMRP.HeaderText = "MRP"
        Me.colSelectMRP.Name = "colSelectMRP"
        Me.colSelectMRP.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectMRP.Width = 75
        '
        'colSelectDiscount
        '
        Me.colSelectDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectDiscount.HeaderText = "Disc.(%)"
        Me.colSelectDiscount.Name = "colSelectDiscount"
        Me.colSelectDiscount.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectDiscount.Width = 50
        '
        'colSelectQty
        '
        Me.colSelectQty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectQty.HeaderText = "Quantity"
        Me.colSelectQty.Name = "colSelectQty"
        Me.colSelectQty.Width = 70
        '
        'colSelectBarCode
        '
        Me.colSelectBarCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectBarCode.HeaderText = "2nd Barcode"
        Me.colSelectBarCode.Name = "colSelectBarCode"
        Me.colSelectBarCode.Width = 75
        '
        'colSelectWSPrice
        '
        Me.colSelectWSPrice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectWSPrice.HeaderText = "WS Price"
        Me.colSelectWSPrice.Name = "colSelectWSPrice"
        Me.colSelectWSPrice.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectWSPrice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectWSPrice.Width = 75
        '
        'colSelectGoodsType
        '
        Me.colSelectGoodsType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectGoodsType.HeaderText = "Goods Type"
        Me.colSelectGoodsType.Name = "colSelectGoodsType"
        Me.colSelectGoodsType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectGoodsType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colSelectGoodsType.Width = 75
        '
        'colSelectNote
        '
        Me.colSelectNote.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelectNote.HeaderText = "Note"
        Me.colSelectNote.Name = "colSelectNote"
        Me.colSelectNote.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colSelectNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'colItemItemCode
        '
        Me.colItemItemCode.HeaderText = "Item Code"
        Me.colItemItemCode.Name = "colItemItemCode"
        Me.colItemItemCode.ReadOnly = True
        Me.colItemItemCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemItemCode.Width = 80
        '
        'colItemItemName
        '
        Me.colItemItemName.HeaderText = "Item Name"
        Me.colItemItemName.Name = "colItemItemName"
        Me.colItemItemName.ReadOnly = True
        Me.colItemItemName.Width = 150
        '
        'colItemItemSpec
        '
        Me.colItemItemSpec.HeaderText = "Item Specification"
        Me.colItemItemSpec.Name = "colItemItemSpec"
        Me.colItemItemSpec.ReadOnly = True
        Me.colItemItemSpec.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "Batch"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 50
        '
        'colItemGroup
        '
        Me.colItemGroup.HeaderText = "Group"
        Me.colItemGroup.Name = "colItemGroup"
        Me.colItemGroup.ReadOnly = True
        Me.colItemGroup.Width = 70
        '
        'colItemHSN
        '
        Me.colItemHSN.HeaderText = "HSN"
        Me.colItemHSN.Name = "colItemHSN"
        Me.colItemHSN.ReadOnly = True
        Me.colItemHSN.Width = 75
        '
        'colItemUnit
        '
        Me.colItemUnit.HeaderText = "Unit"
        Me.colItemUnit.Name = "colItemUnit"
        Me.colItemUnit.ReadOnly = True
        Me.colItemUnit.Width = 50
        '
        'colItemTax
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemTax.DefaultCellStyle = DataGridViewCellStyle1
        Me.colItemTax.HeaderText = "Tax(%)"
        Me.colItemTax.Name = "colItemTax"
        Me.colItemTax.ReadOnly = True
        Me.colItemTax.Width = 50
        '
        'colItemCess
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemCess.DefaultCellStyle = DataGridViewCellStyle6
        Me.colItemCess.HeaderText = "Cess(%)"
        Me.colItemCess.Name = "colItemCess"
        Me.colItemCess.ReadOnly = True
        Me.colItemCess.Width = 50
        '
        'colItemPRate
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemPRate.DefaultCellStyle = DataGridViewCellStyle7
        Me.colItemPRate.HeaderText = "P. Price"
        Me.colItemPRate.Name = "colItemPRate"
        Me.colItemPRate.ReadOnly = True
        Me.colItemPRate.Width = 75
        '
        'colItemSRate
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemSRate.DefaultCellStyle = DataGridViewCellStyle8
        Me.colItemSRate.HeaderText = "S. Price"
        Me.colItemSRate.Name = "colItemSRate"
        Me.colItemSRate.ReadOnly = True
        Me.colItemSRate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colItemSRate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colItemSRate.Width = 75
        '
        'colItemMRP
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemMRP.DefaultCellStyle = DataGridViewCellStyle9
        Me.colItemMRP.HeaderText = "MRP"
        Me.colItemMRP.Name = "colItemMRP"
        Me.colItemMRP.ReadOnly = True
        Me.colItemMRP.Width = 75
        '
        'colItemDiscount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemDiscount.DefaultCellStyle = DataGridViewCellStyle10
        Me.colItemDiscount.HeaderText = "Disc.(%)"
        Me.colItemDiscount.Name = "colItemDiscount"
        Me.colItemDiscount.ReadOnly = True
        Me.colItemDiscount.Width = 50
        '
        'colItemQty
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemQty.DefaultCellStyle = DataGridViewCellStyle11
        Me.colItemQty.HeaderText = "Quantity"
        Me.colItemQty.Name = "colItemQty"
        Me.colItemQty.ReadOnly = True
        Me.colItemQty.Width = 70
        '
        'colItemBarcode
        '
        Me.colItemBarcode.HeaderText = "2nd Barcode"
        Me.colItemBarcode.Name = "colItemBarcode"
        Me.colItemBarcode.ReadOnly = True
        Me.colItemBarcode.Width = 75
        '
        'colItemWSPrice
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colItemWSPrice.DefaultCellStyle = DataGridViewCellStyle12
        Me.colItemWSPrice.HeaderText = "WS. Price"
        Me.colItemWSPrice.Name = "colItemWSPrice"
        Me.colItemWSPrice.ReadOnly = True
        Me.colItemWSPrice.Width = 75
        '
        'colItemGoodsType
        '
        Me.colItemGoodsType.HeaderText = "Goods Type"
        Me.colItemGoodsType.Name = "colItemGoodsType"
        Me.colItemGoodsType.ReadOnly = True
        Me.colItemGoodsType.Width = 75
        '
        'colItemNote
        '
        Me.colItemNote.HeaderText = "Note"
        Me.colItemNote.Name = "colItemNote"
        Me.colItemNote.ReadOnly = True
        '
        'ItemsExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1094, 592)
        Me.Controls.Add(Me.PanMain)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "ItemsExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IMPORT ITEMS FROM EXCEL"
        CType(Me.dgitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSelectColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanMain.ResumeLayout(False)
        Me.PanMain.PerformLayout()
        Me.grpProgress.ResumeLayout(False)
        Me.grpProgress.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents dgitem As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotbar As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents dgSelectColumn As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lblExcelLoc As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents OpenDoc As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanMain As System.Windows.Forms.Panel
    Friend WithEvents grpProgress As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblItemsCreate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblItemsList As System.Windows.Forms.Label
    Friend WithEvents progressItems As System.Windows.Forms.ProgressBar
    Friend WithEvents bgwCreateOnly As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerItems As System.Windows.Forms.Timer
    Friend WithEvents bgwCreateWithUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwCreateWithStock As System.ComponentModel.BackgroundWorker
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuCreatewithStock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCreateOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCreateWithUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuTransaction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgwPurchase As System.ComponentModel.BackgroundWorker
    Friend WithEvents menuPurchaseEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDebitNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemWSPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGoodsType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelectItemCode As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectItemName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectItemSpec As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectItemBatch As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectGroup As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectHSN As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectTax As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectCess As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectPRate As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectSRate As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectMRP As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectDiscount As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectQty As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectBarCode As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectWSPrice As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectGoodsType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colSelectNote As System.Windows.Forms.DataGridViewComboBoxColumn
End Class
