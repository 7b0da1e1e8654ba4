<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Members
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
        Me.lblCardBar = New System.Windows.Forms.Label()
        Me.txtCardNumber = New System.Windows.Forms.TextBox()
        Me.lblNameBar = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblMobileBar = New System.Windows.Forms.Label()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.lblGenderBar = New System.Windows.Forms.Label()
        Me.cmbGender = New System.Windows.Forms.ComboBox()
        Me.lblEmailBar = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblTINBar = New System.Windows.Forms.Label()
        Me.txtTIN = New System.Windows.Forms.TextBox()
        Me.lblDOBBar = New System.Windows.Forms.Label()
        Me.dtDOB = New System.Windows.Forms.DateTimePicker()
        Me.lblDOABar = New System.Windows.Forms.Label()
        Me.dtDOA = New System.Windows.Forms.DateTimePicker()
        Me.lblPointBar = New System.Windows.Forms.Label()
        Me.txtPointRatio = New System.Windows.Forms.TextBox()
        Me.lblAddressBar = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.cmdadd = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dgMembers = New System.Windows.Forms.DataGridView()
        Me.ColumnEdit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnGender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnEmail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDOB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDOA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgMembers, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Size = New System.Drawing.Size(900, 38)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "MEMBERSHIP CARD DETAIL"
        '
        'lblCardBar
        '
        Me.lblCardBar.BackColor = System.Drawing.Color.Transparent
        Me.lblCardBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCardBar.Location = New System.Drawing.Point(10, 48)
        Me.lblCardBar.Name = "lblCardBar"
        Me.lblCardBar.Size = New System.Drawing.Size(120, 27)
        Me.lblCardBar.TabIndex = 1
        Me.lblCardBar.Text = "*Card Number :"
        '
        'txtCardNumber
        '
        Me.txtCardNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtCardNumber.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardNumber.MaxLength = 20
        Me.txtCardNumber.Location = New System.Drawing.Point(135, 48)
        Me.txtCardNumber.Name = "txtCardNumber"
        Me.txtCardNumber.Size = New System.Drawing.Size(200, 27)
        Me.txtCardNumber.TabIndex = 2
        '
        'lblNameBar
        '
        Me.lblNameBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNameBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNameBar.Location = New System.Drawing.Point(340, 48)
        Me.lblNameBar.Name = "lblNameBar"
        Me.lblNameBar.Size = New System.Drawing.Size(90, 27)
        Me.lblNameBar.TabIndex = 3
        Me.lblNameBar.Text = "*Name :"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.MaxLength = 30
        Me.txtName.Location = New System.Drawing.Point(435, 48)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(250, 27)
        Me.txtName.TabIndex = 4
        '
        'lblMobileBar
        '
        Me.lblMobileBar.BackColor = System.Drawing.Color.Transparent
        Me.lblMobileBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobileBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMobileBar.Location = New System.Drawing.Point(10, 80)
        Me.lblMobileBar.Name = "lblMobileBar"
        Me.lblMobileBar.Size = New System.Drawing.Size(120, 27)
        Me.lblMobileBar.TabIndex = 5
        Me.lblMobileBar.Text = "Mobile :"
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtMobile.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.MaxLength = 10
        Me.txtMobile.Location = New System.Drawing.Point(135, 80)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(200, 27)
        Me.txtMobile.TabIndex = 6
        '
        'lblGenderBar
        '
        Me.lblGenderBar.BackColor = System.Drawing.Color.Transparent
        Me.lblGenderBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenderBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGenderBar.Location = New System.Drawing.Point(340, 80)
        Me.lblGenderBar.Name = "lblGenderBar"
        Me.lblGenderBar.Size = New System.Drawing.Size(90, 27)
        Me.lblGenderBar.TabIndex = 7
        Me.lblGenderBar.Text = "Gender :"
        '
        'cmbGender
        '
        Me.cmbGender.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbGender.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGender.FormattingEnabled = True
        Me.cmbGender.Items.AddRange(New Object() {"Male", "Female"})
        Me.cmbGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGender.Location = New System.Drawing.Point(435, 80)
        Me.cmbGender.Name = "cmbGender"
        Me.cmbGender.Size = New System.Drawing.Size(120, 27)
        Me.cmbGender.TabIndex = 8
        '
        'lblEmailBar
        '
        Me.lblEmailBar.BackColor = System.Drawing.Color.Transparent
        Me.lblEmailBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmailBar.Location = New System.Drawing.Point(10, 112)
        Me.lblEmailBar.Name = "lblEmailBar"
        Me.lblEmailBar.Size = New System.Drawing.Size(120, 27)
        Me.lblEmailBar.TabIndex = 9
        Me.lblEmailBar.Text = "Email :"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtEmail.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Location = New System.Drawing.Point(135, 112)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 27)
        Me.txtEmail.TabIndex = 10
        '
        'lblTINBar
        '
        Me.lblTINBar.BackColor = System.Drawing.Color.Transparent
        Me.lblTINBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTINBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTINBar.Location = New System.Drawing.Point(340, 112)
        Me.lblTINBar.Name = "lblTINBar"
        Me.lblTINBar.Size = New System.Drawing.Size(90, 27)
        Me.lblTINBar.TabIndex = 11
        Me.lblTINBar.Text = "GSTIN :"
        '
        'txtTIN
        '
        Me.txtTIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtTIN.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTIN.MaxLength = 15
        Me.txtTIN.Location = New System.Drawing.Point(435, 112)
        Me.txtTIN.Name = "txtTIN"
        Me.txtTIN.Size = New System.Drawing.Size(200, 27)
        Me.txtTIN.TabIndex = 12
        '
        'lblDOBBar
        '
        Me.lblDOBBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDOBBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOBBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDOBBar.Location = New System.Drawing.Point(10, 144)
        Me.lblDOBBar.Name = "lblDOBBar"
        Me.lblDOBBar.Size = New System.Drawing.Size(120, 27)
        Me.lblDOBBar.TabIndex = 13
        Me.lblDOBBar.Text = "Birthday :"
        '
        'dtDOB
        '
        Me.dtDOB.CustomFormat = "dd MMMM yyyy"
        Me.dtDOB.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOB.ShowCheckBox = True
        Me.dtDOB.Location = New System.Drawing.Point(135, 144)
        Me.dtDOB.Name = "dtDOB"
        Me.dtDOB.Size = New System.Drawing.Size(200, 27)
        Me.dtDOB.TabIndex = 14
        '
        'lblDOABar
        '
        Me.lblDOABar.BackColor = System.Drawing.Color.Transparent
        Me.lblDOABar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDOABar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDOABar.Location = New System.Drawing.Point(340, 144)
        Me.lblDOABar.Name = "lblDOABar"
        Me.lblDOABar.Size = New System.Drawing.Size(90, 27)
        Me.lblDOABar.TabIndex = 15
        Me.lblDOABar.Text = "Anniversary :"
        '
        'dtDOA
        '
        Me.dtDOA.CustomFormat = "dd MMMM yyyy"
        Me.dtDOA.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOA.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOA.ShowCheckBox = True
        Me.dtDOA.Location = New System.Drawing.Point(435, 144)
        Me.dtDOA.Name = "dtDOA"
        Me.dtDOA.Size = New System.Drawing.Size(200, 27)
        Me.dtDOA.TabIndex = 16
        '
        'lblPointBar
        '
        Me.lblPointBar.BackColor = System.Drawing.Color.Transparent
        Me.lblPointBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPointBar.Location = New System.Drawing.Point(640, 144)
        Me.lblPointBar.Name = "lblPointBar"
        Me.lblPointBar.Size = New System.Drawing.Size(120, 27)
        Me.lblPointBar.TabIndex = 17
        Me.lblPointBar.Text = "Point Ratio(%) :"
        '
        'txtPointRatio
        '
        Me.txtPointRatio.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPointRatio.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPointRatio.MaxLength = 6
        Me.txtPointRatio.Location = New System.Drawing.Point(765, 144)
        Me.txtPointRatio.Name = "txtPointRatio"
        Me.txtPointRatio.Size = New System.Drawing.Size(80, 27)
        Me.txtPointRatio.TabIndex = 18
        '
        'lblAddressBar
        '
        Me.lblAddressBar.BackColor = System.Drawing.Color.Transparent
        Me.lblAddressBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddressBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddressBar.Location = New System.Drawing.Point(10, 176)
        Me.lblAddressBar.Name = "lblAddressBar"
        Me.lblAddressBar.Size = New System.Drawing.Size(120, 27)
        Me.lblAddressBar.TabIndex = 19
        Me.lblAddressBar.Text = "Address :"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtAddress.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Location = New System.Drawing.Point(135, 176)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(500, 27)
        Me.txtAddress.TabIndex = 20
        '
        'cmdadd
        '
        Me.cmdadd.BackColor = System.Drawing.Color.Transparent
        Me.cmdadd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdadd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.UseVisualStyleBackColor = False
        Me.cmdadd.Location = New System.Drawing.Point(640, 174)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(100, 32)
        Me.cmdadd.TabIndex = 21
        Me.cmdadd.Text = "Add"
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.UseVisualStyleBackColor = False
        Me.cmdNew.Location = New System.Drawing.Point(745, 174)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 32)
        Me.cmdNew.TabIndex = 22
        Me.cmdNew.Text = "New"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.MaxLength = 30
        Me.txtSearch.Location = New System.Drawing.Point(10, 214)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(250, 27)
        Me.txtSearch.TabIndex = 23
        Me.txtSearch.Text = "Search..."
        '
        'dgMembers
        '
        Me.dgMembers.AllowUserToAddRows = False
        Me.dgMembers.AllowUserToDeleteRows = False
        Me.dgMembers.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgMembers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMembers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnEdit, Me.ColumnDelete, Me.ColumnCard, Me.ColumnName, Me.ColumnMobile, Me.ColumnGender, Me.ColumnEmail, Me.ColumnTIN, Me.ColumnDOB, Me.ColumnDOA, Me.ColumnPoint, Me.ColumnAddress})
        Me.dgMembers.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgMembers.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgMembers.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMembers.EnableHeadersVisualStyles = False
        Me.dgMembers.RowHeadersVisible = False
        Me.dgMembers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMembers.Location = New System.Drawing.Point(10, 246)
        Me.dgMembers.Name = "dgMembers"
        Me.dgMembers.Size = New System.Drawing.Size(880, 340)
        Me.dgMembers.TabIndex = 24
        '
        'ColumnEdit
        '
        Me.ColumnEdit.HeaderText = "Edit"
        Me.ColumnEdit.Name = "ColumnEdit"
        Me.ColumnEdit.ReadOnly = True
        Me.ColumnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnEdit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnEdit.Width = 45
        '
        'ColumnDelete
        '
        Me.ColumnDelete.HeaderText = "Delete"
        Me.ColumnDelete.Name = "ColumnDelete"
        Me.ColumnDelete.ReadOnly = True
        Me.ColumnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDelete.Width = 50
        '
        'ColumnCard
        '
        Me.ColumnCard.HeaderText = "Card Number"
        Me.ColumnCard.Name = "ColumnCard"
        Me.ColumnCard.ReadOnly = True
        Me.ColumnCard.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCard.Width = 110
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "Name"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.ReadOnly = True
        Me.ColumnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnName.Width = 150
        '
        'ColumnMobile
        '
        Me.ColumnMobile.HeaderText = "Mobile"
        Me.ColumnMobile.Name = "ColumnMobile"
        Me.ColumnMobile.ReadOnly = True
        Me.ColumnMobile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnMobile.Width = 90
        '
        'ColumnGender
        '
        Me.ColumnGender.HeaderText = "Gender"
        Me.ColumnGender.Name = "ColumnGender"
        Me.ColumnGender.ReadOnly = True
        Me.ColumnGender.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnGender.Width = 60
        '
        'ColumnEmail
        '
        Me.ColumnEmail.HeaderText = "Email"
        Me.ColumnEmail.Name = "ColumnEmail"
        Me.ColumnEmail.ReadOnly = True
        Me.ColumnEmail.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnEmail.Width = 120
        '
        'ColumnTIN
        '
        Me.ColumnTIN.HeaderText = "GSTIN"
        Me.ColumnTIN.Name = "ColumnTIN"
        Me.ColumnTIN.ReadOnly = True
        Me.ColumnTIN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTIN.Width = 90
        '
        'ColumnDOB
        '
        Me.ColumnDOB.HeaderText = "Birthday"
        Me.ColumnDOB.Name = "ColumnDOB"
        Me.ColumnDOB.ReadOnly = True
        Me.ColumnDOB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDOB.Width = 85
        '
        'ColumnDOA
        '
        Me.ColumnDOA.HeaderText = "Anniversary"
        Me.ColumnDOA.Name = "ColumnDOA"
        Me.ColumnDOA.ReadOnly = True
        Me.ColumnDOA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDOA.Width = 85
        '
        'ColumnPoint
        '
        Me.ColumnPoint.HeaderText = "Point Ratio"
        Me.ColumnPoint.Name = "ColumnPoint"
        Me.ColumnPoint.ReadOnly = True
        Me.ColumnPoint.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnPoint.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPoint.Width = 60
        '
        'ColumnAddress
        '
        Me.ColumnAddress.HeaderText = "Address"
        Me.ColumnAddress.Name = "ColumnAddress"
        Me.ColumnAddress.ReadOnly = True
        Me.ColumnAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnAddress.Width = 150
        '
        'Members
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.dgMembers)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblAddressBar)
        Me.Controls.Add(Me.txtPointRatio)
        Me.Controls.Add(Me.lblPointBar)
        Me.Controls.Add(Me.dtDOA)
        Me.Controls.Add(Me.lblDOABar)
        Me.Controls.Add(Me.dtDOB)
        Me.Controls.Add(Me.lblDOBBar)
        Me.Controls.Add(Me.txtTIN)
        Me.Controls.Add(Me.lblTINBar)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblEmailBar)
        Me.Controls.Add(Me.cmbGender)
        Me.Controls.Add(Me.lblGenderBar)
        Me.Controls.Add(Me.txtMobile)
        Me.Controls.Add(Me.lblMobileBar)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblNameBar)
        Me.Controls.Add(Me.txtCardNumber)
        Me.Controls.Add(Me.lblCardBar)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Members"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MEMBERSHIP CARD DETAIL"
        CType(Me.dgMembers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblCardBar As System.Windows.Forms.Label
    Friend WithEvents txtCardNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblNameBar As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileBar As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents lblGenderBar As System.Windows.Forms.Label
    Friend WithEvents cmbGender As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmailBar As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblTINBar As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents lblDOBBar As System.Windows.Forms.Label
    Friend WithEvents dtDOB As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDOABar As System.Windows.Forms.Label
    Friend WithEvents dtDOA As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPointBar As System.Windows.Forms.Label
    Friend WithEvents txtPointRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblAddressBar As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dgMembers As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnEdit As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColumnDelete As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColumnCard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnGender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnEmail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDOB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDOA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAddress As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
