<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Service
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
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblNumBar = New System.Windows.Forms.Label()
        Me.lblNum = New System.Windows.Forms.Label()
        Me.lblDateBar = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblNameBar = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblContactBar = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblAddressBar = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAreaBar = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.lblTINBar = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.lblItemBar = New System.Windows.Forms.Label()
        Me.cmbItem = New System.Windows.Forms.ComboBox()
        Me.lblSerialBar = New System.Windows.Forms.Label()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.lblComplaintBar = New System.Windows.Forms.Label()
        Me.cmbComplaint = New System.Windows.Forms.ComboBox()
        Me.lblNoteBar = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lblStatusBar = New System.Windows.Forms.Label()
        Me.cmbStatus = New System.Windows.Forms.ComboBox()
        Me.lblAccBar = New System.Windows.Forms.Label()
        Me.txtAccessory = New System.Windows.Forms.TextBox()
        Me.cmdAddAcc = New System.Windows.Forms.Button()
        Me.dgItems = New System.Windows.Forms.DataGridView()
        Me.ColumnAccessory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAccDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        CType(Me.dgItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(720, 38)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "SERVICE INTAKE"
        '
        'lblNumBar
        '
        Me.lblNumBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNumBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNumBar.Location = New System.Drawing.Point(10, 48)
        Me.lblNumBar.Name = "lblNumBar"
        Me.lblNumBar.Size = New System.Drawing.Size(120, 27)
        Me.lblNumBar.TabIndex = 1
        Me.lblNumBar.Text = "Service No. :"
        '
        'lblNum
        '
        Me.lblNum.BackColor = System.Drawing.Color.Transparent
        Me.lblNum.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.Location = New System.Drawing.Point(135, 48)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(150, 27)
        Me.lblNum.TabIndex = 2
        Me.lblNum.Text = "New"
        '
        'lblDateBar
        '
        Me.lblDateBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDateBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateBar.Location = New System.Drawing.Point(330, 48)
        Me.lblDateBar.Name = "lblDateBar"
        Me.lblDateBar.Size = New System.Drawing.Size(80, 27)
        Me.lblDateBar.TabIndex = 3
        Me.lblDateBar.Text = "Date :"
        '
        'dtDate
        '
        Me.dtDate.CustomFormat = "dd MMMM yyyy hh:mm tt"
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(415, 48)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(290, 27)
        Me.dtDate.TabIndex = 4
        '
        'lblNameBar
        '
        Me.lblNameBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNameBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNameBar.Location = New System.Drawing.Point(10, 82)
        Me.lblNameBar.Name = "lblNameBar"
        Me.lblNameBar.Size = New System.Drawing.Size(120, 27)
        Me.lblNameBar.TabIndex = 5
        Me.lblNameBar.Text = "*Name :"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.MaxLength = 50
        Me.txtName.Location = New System.Drawing.Point(135, 82)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(260, 27)
        Me.txtName.TabIndex = 6
        '
        'lblContactBar
        '
        Me.lblContactBar.BackColor = System.Drawing.Color.Transparent
        Me.lblContactBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblContactBar.Location = New System.Drawing.Point(400, 82)
        Me.lblContactBar.Name = "lblContactBar"
        Me.lblContactBar.Size = New System.Drawing.Size(100, 27)
        Me.lblContactBar.TabIndex = 7
        Me.lblContactBar.Text = "Contact No. :"
        '
        'txtContact
        '
        Me.txtContact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtContact.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContact.MaxLength = 13
        Me.txtContact.Location = New System.Drawing.Point(505, 82)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(200, 27)
        Me.txtContact.TabIndex = 8
        '
        'lblAddressBar
        '
        Me.lblAddressBar.BackColor = System.Drawing.Color.Transparent
        Me.lblAddressBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddressBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddressBar.Location = New System.Drawing.Point(10, 114)
        Me.lblAddressBar.Name = "lblAddressBar"
        Me.lblAddressBar.Size = New System.Drawing.Size(120, 27)
        Me.lblAddressBar.TabIndex = 9
        Me.lblAddressBar.Text = "Address :"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddress.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Location = New System.Drawing.Point(135, 114)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(570, 27)
        Me.txtAddress.TabIndex = 10
        '
        'lblAreaBar
        '
        Me.lblAreaBar.BackColor = System.Drawing.Color.Transparent
        Me.lblAreaBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAreaBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAreaBar.Location = New System.Drawing.Point(10, 146)
        Me.lblAreaBar.Name = "lblAreaBar"
        Me.lblAreaBar.Size = New System.Drawing.Size(120, 27)
        Me.lblAreaBar.TabIndex = 11
        Me.lblAreaBar.Text = "Area :"
        '
        'txtArea
        '
        Me.txtArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtArea.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.MaxLength = 30
        Me.txtArea.Location = New System.Drawing.Point(135, 146)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(260, 27)
        Me.txtArea.TabIndex = 12
        '
        'lblTINBar
        '
        Me.lblTINBar.BackColor = System.Drawing.Color.Transparent
        Me.lblTINBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTINBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTINBar.Location = New System.Drawing.Point(400, 146)
        Me.lblTINBar.Name = "lblTINBar"
        Me.lblTINBar.Size = New System.Drawing.Size(100, 27)
        Me.lblTINBar.TabIndex = 13
        Me.lblTINBar.Text = "GSTIN :"
        '
        'txtTIN
        '
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Location = New System.Drawing.Point(505, 146)
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(200, 27)
        Me.txtTIN.TabIndex = 14
        '
        'lblItemBar
        '
        Me.lblItemBar.BackColor = System.Drawing.Color.Transparent
        Me.lblItemBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblItemBar.Location = New System.Drawing.Point(10, 186)
        Me.lblItemBar.Name = "lblItemBar"
        Me.lblItemBar.Size = New System.Drawing.Size(120, 27)
        Me.lblItemBar.TabIndex = 15
        Me.lblItemBar.Text = "*Item :"
        '
        'cmbItem
        '
        Me.cmbItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbItem.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.MaxLength = 50
        Me.cmbItem.Location = New System.Drawing.Point(135, 186)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(260, 27)
        Me.cmbItem.TabIndex = 16
        '
        'lblSerialBar
        '
        Me.lblSerialBar.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSerialBar.Location = New System.Drawing.Point(400, 186)
        Me.lblSerialBar.Name = "lblSerialBar"
        Me.lblSerialBar.Size = New System.Drawing.Size(100, 27)
        Me.lblSerialBar.TabIndex = 17
        Me.lblSerialBar.Text = "Serial No. :"
        '
        'txtSerial
        '
        Me.txtSerial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSerial.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerial.MaxLength = 20
        Me.txtSerial.Location = New System.Drawing.Point(505, 186)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.Size = New System.Drawing.Size(200, 27)
        Me.txtSerial.TabIndex = 18
        '
        'lblComplaintBar
        '
        Me.lblComplaintBar.BackColor = System.Drawing.Color.Transparent
        Me.lblComplaintBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComplaintBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblComplaintBar.Location = New System.Drawing.Point(10, 218)
        Me.lblComplaintBar.Name = "lblComplaintBar"
        Me.lblComplaintBar.Size = New System.Drawing.Size(120, 27)
        Me.lblComplaintBar.TabIndex = 19
        Me.lblComplaintBar.Text = "*Complaint :"
        '
        'cmbComplaint
        '
        Me.cmbComplaint.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbComplaint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbComplaint.FormattingEnabled = True
        Me.cmbComplaint.MaxLength = 50
        Me.cmbComplaint.Location = New System.Drawing.Point(135, 218)
        Me.cmbComplaint.Name = "cmbComplaint"
        Me.cmbComplaint.Size = New System.Drawing.Size(570, 27)
        Me.cmbComplaint.TabIndex = 20
        '
        'lblNoteBar
        '
        Me.lblNoteBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNoteBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoteBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNoteBar.Location = New System.Drawing.Point(10, 250)
        Me.lblNoteBar.Name = "lblNoteBar"
        Me.lblNoteBar.Size = New System.Drawing.Size(120, 27)
        Me.lblNoteBar.TabIndex = 21
        Me.lblNoteBar.Text = "Note :"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNote.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.MaxLength = 100
        Me.txtNote.Location = New System.Drawing.Point(135, 250)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(570, 27)
        Me.txtNote.TabIndex = 22
        '
        'lblStatusBar
        '
        Me.lblStatusBar.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStatusBar.Location = New System.Drawing.Point(10, 282)
        Me.lblStatusBar.Name = "lblStatusBar"
        Me.lblStatusBar.Size = New System.Drawing.Size(120, 27)
        Me.lblStatusBar.TabIndex = 23
        Me.lblStatusBar.Text = "Status :"
        '
        'cmbStatus
        '
        Me.cmbStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbStatus.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Items.AddRange(New Object() {"Pending", "Completed"})
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Location = New System.Drawing.Point(135, 282)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(160, 27)
        Me.cmbStatus.TabIndex = 24
        '
        'lblAccBar
        '
        Me.lblAccBar.BackColor = System.Drawing.Color.Transparent
        Me.lblAccBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccBar.Location = New System.Drawing.Point(10, 322)
        Me.lblAccBar.Name = "lblAccBar"
        Me.lblAccBar.Size = New System.Drawing.Size(120, 27)
        Me.lblAccBar.TabIndex = 25
        Me.lblAccBar.Text = "Received with :"
        '
        'txtAccessory
        '
        Me.txtAccessory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAccessory.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccessory.MaxLength = 50
        Me.txtAccessory.Location = New System.Drawing.Point(135, 322)
        Me.txtAccessory.Name = "txtAccessory"
        Me.txtAccessory.Size = New System.Drawing.Size(260, 27)
        Me.txtAccessory.TabIndex = 26
        '
        'cmdAddAcc
        '
        Me.cmdAddAcc.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddAcc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAddAcc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddAcc.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddAcc.UseVisualStyleBackColor = False
        Me.cmdAddAcc.Location = New System.Drawing.Point(400, 320)
        Me.cmdAddAcc.Name = "cmdAddAcc"
        Me.cmdAddAcc.Size = New System.Drawing.Size(70, 30)
        Me.cmdAddAcc.TabIndex = 27
        Me.cmdAddAcc.Text = "Add"
        '
        'dgItems
        '
        Me.dgItems.AllowUserToAddRows = False
        Me.dgItems.AllowUserToDeleteRows = False
        Me.dgItems.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnAccessory, Me.ColumnAccDelete})
        Me.dgItems.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgItems.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgItems.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgItems.EnableHeadersVisualStyles = False
        Me.dgItems.RowHeadersVisible = False
        Me.dgItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgItems.Location = New System.Drawing.Point(135, 355)
        Me.dgItems.Name = "dgItems"
        Me.dgItems.Size = New System.Drawing.Size(335, 140)
        Me.dgItems.TabIndex = 28
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.UseVisualStyleBackColor = False
        Me.cmdSave.Location = New System.Drawing.Point(490, 355)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 32)
        Me.cmdSave.TabIndex = 29
        Me.cmdSave.Text = "Save"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.UseVisualStyleBackColor = False
        Me.cmdPrint.Location = New System.Drawing.Point(600, 355)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 32)
        Me.cmdPrint.TabIndex = 30
        Me.cmdPrint.Text = "Print"
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.UseVisualStyleBackColor = False
        Me.cmdNew.Location = New System.Drawing.Point(490, 395)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 32)
        Me.cmdNew.TabIndex = 31
        Me.cmdNew.Text = "New"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.Transparent
        Me.cmdDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.UseVisualStyleBackColor = False
        Me.cmdDelete.Location = New System.Drawing.Point(600, 395)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(100, 32)
        Me.cmdDelete.TabIndex = 32
        Me.cmdDelete.Text = "Delete"
        '
        'ColumnAccessory
        '
        Me.ColumnAccessory.HeaderText = "Item"
        Me.ColumnAccessory.Name = "ColumnAccessory"
        Me.ColumnAccessory.ReadOnly = True
        Me.ColumnAccessory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnAccessory.Width = 260
        '
        'ColumnAccDelete
        '
        Me.ColumnAccDelete.HeaderText = "Delete"
        Me.ColumnAccDelete.Name = "ColumnAccDelete"
        Me.ColumnAccDelete.ReadOnly = True
        Me.ColumnAccDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnAccDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnAccDelete.Width = 55
        '
        'Service
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(720, 545)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.dgItems)
        Me.Controls.Add(Me.cmdAddAcc)
        Me.Controls.Add(Me.txtAccessory)
        Me.Controls.Add(Me.lblAccBar)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.lblStatusBar)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.lblNoteBar)
        Me.Controls.Add(Me.cmbComplaint)
        Me.Controls.Add(Me.lblComplaintBar)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.lblSerialBar)
        Me.Controls.Add(Me.cmbItem)
        Me.Controls.Add(Me.lblItemBar)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.lblTINBar)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.lblAreaBar)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblAddressBar)
        Me.Controls.Add(Me.txtContact)
        Me.Controls.Add(Me.lblContactBar)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblNameBar)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblDateBar)
        Me.Controls.Add(Me.lblNum)
        Me.Controls.Add(Me.lblNumBar)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Service"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SERVICE INTAKE"
        CType(Me.dgItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblNumBar As System.Windows.Forms.Label
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents lblDateBar As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNameBar As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblContactBar As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblAddressBar As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAreaBar As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents lblTINBar As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents lblItemBar As System.Windows.Forms.Label
    Friend WithEvents cmbItem As System.Windows.Forms.ComboBox
    Friend WithEvents lblSerialBar As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents lblComplaintBar As System.Windows.Forms.Label
    Friend WithEvents cmbComplaint As System.Windows.Forms.ComboBox
    Friend WithEvents lblNoteBar As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblStatusBar As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccBar As System.Windows.Forms.Label
    Friend WithEvents txtAccessory As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddAcc As System.Windows.Forms.Button
    Friend WithEvents dgItems As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents ColumnAccessory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAccDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
