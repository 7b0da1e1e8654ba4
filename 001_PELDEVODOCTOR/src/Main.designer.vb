<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DrawTool1 As Calendar.DrawTool = New Calendar.DrawTool()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.DVApp = New Calendar.DayView()
        Me.dgdoc = New System.Windows.Forms.DataGridView()
        Me.Column15 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtDate = New System.Windows.Forms.DateTimePicker()
        Me.cmdAppAdd = New System.Windows.Forms.Button()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.cmbsex = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtage = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtph = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.picPat = New System.Windows.Forms.PictureBox()
        Me.txtPrimaryContactNumber = New System.Windows.Forms.TextBox()
        Me.cmbPGroup = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tmTime = New System.Windows.Forms.DateTimePicker()
        Me.txtDur = New System.Windows.Forms.TextBox()
        Me.cmbTrt = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdSMS = New System.Windows.Forms.Button()
        Me.cmdNextIn = New System.Windows.Forms.Button()
        Me.cmdMail = New System.Windows.Forms.Button()
        Me.cmdOver = New System.Windows.Forms.Button()
        Me.cmdPending = New System.Windows.Forms.Button()
        Me.BWMail = New System.ComponentModel.BackgroundWorker()
        Me.TabApp = New System.Windows.Forms.TabControl()
        Me.TabList = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.cmdNextPat = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbShortName = New System.Windows.Forms.ComboBox()
        Me.chkSMS = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.dtDOB = New System.Windows.Forms.DateTimePicker()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdNewPatient = New System.Windows.Forms.Button()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabChart = New System.Windows.Forms.TabPage()
        Me.cmdPrevDay = New System.Windows.Forms.Button()
        Me.cmdNextDay = New System.Windows.Forms.Button()
        Me.lblSignOut = New System.Windows.Forms.Label()
        Me.BWSMS = New System.ComponentModel.BackgroundWorker()
        CType(Me.dgdoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabApp.SuspendLayout()
        Me.TabList.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabChart.SuspendLayout()
        Me.SuspendLayout()
        'DrawTool1
        DrawTool1.DayView = Me.DVApp
        'DVApp
        Me.DVApp.ActiveTool = DrawTool1
        Me.DVApp.AllowInplaceEditing = False
        Me.DVApp.AllowNew = False
        Me.DVApp.AmPmDisplay = True
        Me.DVApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.DVApp.AppHeightMode = Calendar.DayView.AppHeightDrawMode.TrueHeightAll
        Me.DVApp.DaysToShow = 7
        Me.DVApp.DrawAllAppBorder = False
        Me.DVApp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DVApp.HalfHourHeight = 24
        Me.DVApp.Location = New System.Drawing.Point(50, 0)
        Me.DVApp.MinHalfHourApp = False
        Me.DVApp.Name = "DVApp"
        Me.DVApp.SelectionEnd = New Date(CType(0, Long))
        Me.DVApp.SelectionStart = New Date(CType(0, Long))
        Me.DVApp.Size = New System.Drawing.Size(1190, 460)
        Me.DVApp.StartDate = New Date(2014, 11, 18, 0, 0, 0, 0)
        Me.DVApp.TabIndex = 0
        Me.DVApp.WorkingHourEnd = 20
        Me.DVApp.WorkingMinuteEnd = 0
        Me.DVApp.WorkingMinuteStart = 0
        'dgdoc
        Me.dgdoc.AllowUserToAddRows = False
        Me.dgdoc.AllowUserToDeleteRows = False
        Me.dgdoc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgdoc.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgdoc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgdoc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgdoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgdoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column15, Me.Column1, Me.Column13, Me.Column4, Me.Column16, Me.Column5, Me.Column6, Me.Column18, Me.Column14, Me.Column3, Me.Column7, Me.Column8, Me.Column2, Me.Column9, Me.Column11, Me.Column12, Me.Column10, Me.Column17, Me.Column19})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgdoc.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgdoc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgdoc.EnableHeadersVisualStyles = False
        Me.dgdoc.Location = New System.Drawing.Point(0, 0)
        Me.dgdoc.MultiSelect = False
        Me.dgdoc.Name = "dgdoc"
        Me.dgdoc.ReadOnly = True
        Me.dgdoc.RowHeadersVisible = False
        Me.dgdoc.RowHeadersWidth = 100
        Me.dgdoc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgdoc.RowTemplate.ReadOnly = True
        Me.dgdoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgdoc.Size = New System.Drawing.Size(1296, 182)
        Me.dgdoc.TabIndex = 0
        Me.dgdoc.TabStop = False
        'Column15
        Me.Column15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column15.HeaderText = "Edit"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 45
        'Column1
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "Delete"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        'Column13
        Me.Column13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column13.HeaderText = "Next In"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 50
        'Column4
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column4.HeaderText = "Checkup"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 60
        'Column16
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column16.HeaderText = "S.No"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 40
        'Column5
        Me.Column5.HeaderText = "Patient ID"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        'Column6
        Me.Column6.HeaderText = "Patient Name"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 125
        'Column18
        Me.Column18.HeaderText = "Patient Group"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        'Column14
        Me.Column14.HeaderText = "DOB"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        'Column3
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "Age"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 75
        'Column7
        Me.Column7.HeaderText = "Sex"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        'Column8
        Me.Column8.HeaderText = "Contact Number"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 110
        'Column2
        Me.Column2.HeaderText = "Address"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 125
        'Column9
        Me.Column9.HeaderText = "Time"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 75
        'Column11
        Me.Column11.HeaderText = "Duration"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 75
        'Column12
        Me.Column12.HeaderText = "Treatment"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        'Column10
        Me.Column10.HeaderText = "ID"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Visible = False
        'Column17
        Me.Column17.HeaderText = "Status"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Visible = False
        'Column19
        Me.Column19.HeaderText = "PrimaryContactNumber"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Visible = False
        'Label1
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(70, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "*Patient ID :"
        'DtDate
        Me.DtDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DtDate.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDate.CustomFormat = "dd MMMM yyyy, dddd"
        Me.DtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDate.Location = New System.Drawing.Point(118, 6)
        Me.DtDate.Name = "DtDate"
        Me.DtDate.Size = New System.Drawing.Size(288, 27)
        Me.DtDate.TabIndex = 13
        Me.DtDate.TabStop = False
        Me.DtDate.Value = New Date(2014, 7, 11, 21, 43, 47, 0)
        'cmdAppAdd
        Me.cmdAppAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAppAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdAppAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAppAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAppAdd.Location = New System.Drawing.Point(946, 469)
        Me.cmdAppAdd.Name = "cmdAppAdd"
        Me.cmdAppAdd.Size = New System.Drawing.Size(91, 29)
        Me.cmdAppAdd.TabIndex = 12
        Me.cmdAppAdd.Text = "Appoint"
        Me.cmdAppAdd.UseVisualStyleBackColor = False
        'CmdRefresh
        Me.CmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.CmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Location = New System.Drawing.Point(971, 0)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(99, 38)
        Me.CmdRefresh.TabIndex = 18
        Me.CmdRefresh.TabStop = False
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        'lblhead
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(1304, 38)
        Me.lblhead.TabIndex = 19
        Me.lblhead.Text = "APPOINTMENTS"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'cmbsex
        Me.cmbsex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbsex.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsex.FormattingEnabled = True
        Me.cmbsex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cmbsex.Location = New System.Drawing.Point(0, 0)
        Me.cmbsex.MaxLength = 6
        Me.cmbsex.Name = "cmbsex"
        Me.cmbsex.Size = New System.Drawing.Size(89, 26)
        Me.cmbsex.TabIndex = 5
        'Label5
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(358, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 18)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "*Sex :"
        'txtage
        Me.txtage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtage.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtage.Location = New System.Drawing.Point(408, 71)
        Me.txtage.MaxLength = 2
        Me.txtage.Name = "txtage"
        Me.txtage.Size = New System.Drawing.Size(91, 26)
        Me.txtage.TabIndex = 3
        'Label2
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(356, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 18)
        Me.Label2.TabIndex = 121
        Me.Label2.Text = "*Age :"
        'Label4
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(87, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 18)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Address :"
        'txtadd
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd.Location = New System.Drawing.Point(158, 182)
        Me.txtadd.MaxLength = 50
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(341, 59)
        Me.txtadd.TabIndex = 8
        'Label3
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 18)
        Me.Label3.TabIndex = 119
        Me.Label3.Text = "Contact Number :"
        'txtph
        Me.txtph.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtph.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtph.Location = New System.Drawing.Point(271, 129)
        Me.txtph.MaxLength = 35
        Me.txtph.Name = "txtph"
        Me.txtph.Size = New System.Drawing.Size(228, 26)
        Me.txtph.TabIndex = 7
        'Label6
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(92, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 18)
        Me.Label6.TabIndex = 118
        Me.Label6.Text = "*Name :"
        'txtname
        Me.txtname.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname.Location = New System.Drawing.Point(158, 42)
        Me.txtname.MaxLength = 30
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(341, 26)
        Me.txtname.TabIndex = 1
        'btnsearch
        Me.btnsearch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnsearch.BackColor = System.Drawing.Color.Transparent
        Me.btnsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsearch.Location = New System.Drawing.Point(271, 11)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(108, 29)
        Me.btnsearch.TabIndex = 125
        Me.btnsearch.TabStop = False
        Me.btnsearch.Text = "Search Patient"
        Me.btnsearch.UseVisualStyleBackColor = False
        'picPat
        Me.picPat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.picPat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPat.Image = My.Resources.Resources.DefaultPic
        Me.picPat.Location = New System.Drawing.Point(527, 11)
        Me.picPat.Name = "picPat"
        Me.picPat.Size = New System.Drawing.Size(224, 230)
        Me.picPat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPat.TabIndex = 126
        Me.picPat.TabStop = False
        'txtPrimaryContactNumber
        Me.txtPrimaryContactNumber.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtPrimaryContactNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrimaryContactNumber.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrimaryContactNumber.Location = New System.Drawing.Point(158, 129)
        Me.txtPrimaryContactNumber.MaxLength = 10
        Me.txtPrimaryContactNumber.Name = "txtPrimaryContactNumber"
        Me.txtPrimaryContactNumber.Size = New System.Drawing.Size(107, 26)
        Me.txtPrimaryContactNumber.TabIndex = 6
        'cmbPGroup
        Me.cmbPGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPGroup.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPGroup.FormattingEnabled = True
        Me.cmbPGroup.Location = New System.Drawing.Point(0, 0)
        Me.cmbPGroup.MaxLength = 30
        Me.cmbPGroup.Name = "cmbPGroup"
        Me.cmbPGroup.Size = New System.Drawing.Size(190, 26)
        Me.cmbPGroup.TabIndex = 2
        'Label10
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(52, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 18)
        Me.Label10.TabIndex = 128
        Me.Label10.Text = "Patient Group :"
        'tmTime
        Me.tmTime.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmTime.CustomFormat = "hh:mm tt"
        Me.tmTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tmTime.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tmTime.Location = New System.Drawing.Point(0, 0)
        Me.tmTime.Name = "tmTime"
        Me.tmTime.ShowUpDown = True
        Me.tmTime.Size = New System.Drawing.Size(96, 27)
        Me.tmTime.TabIndex = 9
        Me.tmTime.Value = New Date(2014, 7, 11, 21, 43, 47, 0)
        'txtDur
        Me.txtDur.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDur.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDur.Location = New System.Drawing.Point(502, 470)
        Me.txtDur.MaxLength = 3
        Me.txtDur.Name = "txtDur"
        Me.txtDur.Size = New System.Drawing.Size(66, 27)
        Me.txtDur.TabIndex = 10
        'cmbTrt
        Me.cmbTrt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTrt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTrt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrt.FormattingEnabled = True
        Me.cmbTrt.Location = New System.Drawing.Point(0, 0)
        Me.cmbTrt.MaxLength = 50
        Me.cmbTrt.Name = "cmbTrt"
        Me.cmbTrt.Size = New System.Drawing.Size(216, 27)
        Me.cmbTrt.TabIndex = 11
        'Label7
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(281, 474)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 19)
        Me.Label7.TabIndex = 127
        Me.Label7.Text = "Time :"
        'Label8
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(430, 473)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 19)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Duration :"
        'Label9
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(638, 473)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 19)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "Treatment : "
        'cmdSMS
        Me.cmdSMS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSMS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSMS.Enabled = False
        Me.cmdSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSMS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSMS.Location = New System.Drawing.Point(158, 280)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(112, 29)
        Me.cmdSMS.TabIndex = 140
        Me.cmdSMS.TabStop = False
        Me.cmdSMS.Text = "SMS Patient"
        Me.cmdSMS.UseVisualStyleBackColor = False
        'cmdNextIn
        Me.cmdNextIn.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdNextIn.BackColor = System.Drawing.Color.Transparent
        Me.cmdNextIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNextIn.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextIn.Location = New System.Drawing.Point(158, 219)
        Me.cmdNextIn.Name = "cmdNextIn"
        Me.cmdNextIn.Size = New System.Drawing.Size(112, 28)
        Me.cmdNextIn.TabIndex = 136
        Me.cmdNextIn.TabStop = False
        Me.cmdNextIn.Text = "Next In"
        Me.cmdNextIn.UseVisualStyleBackColor = False
        'cmdMail
        Me.cmdMail.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdMail.BackColor = System.Drawing.Color.Transparent
        Me.cmdMail.Enabled = False
        Me.cmdMail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMail.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMail.Location = New System.Drawing.Point(158, 249)
        Me.cmdMail.Name = "cmdMail"
        Me.cmdMail.Size = New System.Drawing.Size(112, 29)
        Me.cmdMail.TabIndex = 139
        Me.cmdMail.TabStop = False
        Me.cmdMail.Text = "Mail Doctor"
        Me.cmdMail.UseVisualStyleBackColor = False
        'cmdOver
        Me.cmdOver.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdOver.BackColor = System.Drawing.Color.PaleGreen
        Me.cmdOver.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOver.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOver.Location = New System.Drawing.Point(955, 186)
        Me.cmdOver.Name = "cmdOver"
        Me.cmdOver.Size = New System.Drawing.Size(72, 29)
        Me.cmdOver.TabIndex = 139
        Me.cmdOver.TabStop = False
        Me.cmdOver.Text = "Over"
        Me.cmdOver.UseVisualStyleBackColor = False
        'cmdPending
        Me.cmdPending.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPending.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdPending.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPending.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPending.Location = New System.Drawing.Point(803, 186)
        Me.cmdPending.Name = "cmdPending"
        Me.cmdPending.Size = New System.Drawing.Size(72, 29)
        Me.cmdPending.TabIndex = 136
        Me.cmdPending.TabStop = False
        Me.cmdPending.Text = "Pending"
        Me.cmdPending.UseVisualStyleBackColor = False
        'BWMail
        Me.BWMail.WorkerSupportsCancellation = True
        'TabApp
        Me.TabApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabApp.Controls.Add(Me.TabList)
        Me.TabApp.Controls.Add(Me.TabChart)
        Me.TabApp.Location = New System.Drawing.Point(0, 38)
        Me.TabApp.Name = "TabApp"
        Me.TabApp.SelectedIndex = 0
        Me.TabApp.Size = New System.Drawing.Size(1304, 533)
        Me.TabApp.TabIndex = 136
        Me.TabApp.TabStop = False
        'TabList
        Me.TabList.BackColor = System.Drawing.Color.Gainsboro
        Me.TabList.Controls.Add(Me.Panel4)
        Me.TabList.Controls.Add(Me.txtSearch)
        Me.TabList.Controls.Add(Me.dgdoc)
        Me.TabList.Controls.Add(Me.cmdNextPat)
        Me.TabList.Controls.Add(Me.GroupBox1)
        Me.TabList.Controls.Add(Me.Label11)
        Me.TabList.Controls.Add(Me.cmdSMS)
        Me.TabList.Controls.Add(Me.cmdNextIn)
        Me.TabList.Controls.Add(Me.cmdMail)
        Me.TabList.Controls.Add(Me.txtDur)
        Me.TabList.Controls.Add(Me.cmdOver)
        Me.TabList.Controls.Add(Me.cmdAppAdd)
        Me.TabList.Controls.Add(Me.cmdPending)
        Me.TabList.Controls.Add(Me.Label9)
        Me.TabList.Controls.Add(Me.Label8)
        Me.TabList.Controls.Add(Me.Label7)
        Me.TabList.Controls.Add(Me.Panel3)
        Me.TabList.Location = New System.Drawing.Point(4, 24)
        Me.TabList.Name = "TabList"
        Me.TabList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabList.Size = New System.Drawing.Size(1296, 505)
        Me.TabList.TabIndex = 0
        Me.TabList.Text = "List View"
        'Panel4
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbTrt)
        Me.Panel4.Location = New System.Drawing.Point(713, 470)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(218, 27)
        Me.Panel4.TabIndex = 10
        Me.Panel4.TabStop = True
        'txtSearch
        Me.txtSearch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(434, 187)
        Me.txtSearch.MaxLength = 20
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(341, 27)
        Me.txtSearch.TabIndex = 131
        Me.txtSearch.TabStop = False
        Me.txtSearch.Text = "Search..."
        'cmdNextPat
        Me.cmdNextPat.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdNextPat.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmdNextPat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNextPat.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextPat.Location = New System.Drawing.Point(879, 186)
        Me.cmdNextPat.Name = "cmdNextPat"
        Me.cmdNextPat.Size = New System.Drawing.Size(72, 29)
        Me.cmdNextPat.TabIndex = 138
        Me.cmdNextPat.TabStop = False
        Me.cmdNextPat.Text = "Next In"
        Me.cmdNextPat.UseVisualStyleBackColor = False
        'GroupBox1
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox1.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.chkSMS)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.lblamt)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.cmdNewPatient)
        Me.GroupBox1.Controls.Add(Me.lblPID)
        Me.GroupBox1.Controls.Add(Me.txtPrimaryContactNumber)
        Me.GroupBox1.Controls.Add(Me.picPat)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtage)
        Me.GroupBox1.Controls.Add(Me.btnsearch)
        Me.GroupBox1.Controls.Add(Me.txtadd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtname)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtph)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(276, 219)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(761, 247)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        'Panel6
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbShortName)
        Me.Panel6.ForeColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(158, 157)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(124, 23)
        Me.Panel6.TabIndex = 134
        Me.Panel6.TabStop = True
        'cmbShortName
        Me.cmbShortName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbShortName.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortName.FormattingEnabled = True
        Me.cmbShortName.Location = New System.Drawing.Point(0, 0)
        Me.cmbShortName.MaxLength = 30
        Me.cmbShortName.Name = "cmbShortName"
        Me.cmbShortName.Size = New System.Drawing.Size(122, 26)
        Me.cmbShortName.TabIndex = 2
        'chkSMS
        Me.chkSMS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkSMS.AutoSize = True
        Me.chkSMS.Enabled = False
        Me.chkSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSMS.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSMS.Location = New System.Drawing.Point(69, 182)
        Me.chkSMS.Name = "chkSMS"
        Me.chkSMS.Size = New System.Drawing.Size(84, 22)
        Me.chkSMS.TabIndex = 133
        Me.chkSMS.Text = "Send SMS"
        Me.chkSMS.UseVisualStyleBackColor = True
        'Panel5
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.dtDOB)
        Me.Panel5.Location = New System.Drawing.Point(158, 100)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(159, 26)
        Me.Panel5.TabIndex = 4
        Me.Panel5.TabStop = True
        'dtDOB
        Me.dtDOB.CalendarForeColor = System.Drawing.Color.Black
        Me.dtDOB.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtDOB.CustomFormat = "dd MMMM yyyy"
        Me.dtDOB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtDOB.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOB.Location = New System.Drawing.Point(0, 0)
        Me.dtDOB.Name = "dtDOB"
        Me.dtDOB.Size = New System.Drawing.Size(157, 26)
        Me.dtDOB.TabIndex = 4
        Me.dtDOB.TabStop = False
        'lblamt
        Me.lblamt.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblamt.AutoSize = True
        Me.lblamt.BackColor = System.Drawing.Color.Transparent
        Me.lblamt.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.Location = New System.Drawing.Point(110, 102)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(42, 18)
        Me.lblamt.TabIndex = 132
        Me.lblamt.Text = "DOB :"
        'Panel2
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbsex)
        Me.Panel2.Location = New System.Drawing.Point(408, 100)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(91, 27)
        Me.Panel2.TabIndex = 5
        Me.Panel2.TabStop = True
        'Panel1
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbPGroup)
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(158, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(192, 26)
        Me.Panel1.TabIndex = 2
        Me.Panel1.TabStop = True
        'cmdNewPatient
        Me.cmdNewPatient.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdNewPatient.BackColor = System.Drawing.Color.Transparent
        Me.cmdNewPatient.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNewPatient.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewPatient.Location = New System.Drawing.Point(391, 11)
        Me.cmdNewPatient.Name = "cmdNewPatient"
        Me.cmdNewPatient.Size = New System.Drawing.Size(108, 29)
        Me.cmdNewPatient.TabIndex = 130
        Me.cmdNewPatient.TabStop = False
        Me.cmdNewPatient.Text = "New Patient"
        Me.cmdNewPatient.UseVisualStyleBackColor = False
        'lblPID
        Me.lblPID.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblPID.BackColor = System.Drawing.Color.White
        Me.lblPID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPID.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPID.ForeColor = System.Drawing.Color.Maroon
        Me.lblPID.Location = New System.Drawing.Point(158, 13)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.Size = New System.Drawing.Size(107, 26)
        Me.lblPID.TabIndex = 129
        Me.lblPID.Text = "New Patient"
        Me.lblPID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label11
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(567, 470)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 27)
        Me.Label11.TabIndex = 141
        Me.Label11.Text = "Minutes"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Panel3
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tmTime)
        Me.Panel3.Location = New System.Drawing.Point(331, 470)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(98, 26)
        Me.Panel3.TabIndex = 9
        Me.Panel3.TabStop = True
        'TabChart
        Me.TabChart.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabChart.Controls.Add(Me.cmdPrevDay)
        Me.TabChart.Controls.Add(Me.DVApp)
        Me.TabChart.Controls.Add(Me.cmdNextDay)
        Me.TabChart.Location = New System.Drawing.Point(4, 24)
        Me.TabChart.Name = "TabChart"
        Me.TabChart.Padding = New System.Windows.Forms.Padding(3)
        Me.TabChart.Size = New System.Drawing.Size(1296, 505)
        Me.TabChart.TabIndex = 1
        Me.TabChart.Text = "Chart View"
        'cmdPrevDay
        Me.cmdPrevDay.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPrevDay.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrevDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrevDay.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevDay.Location = New System.Drawing.Point(596, 466)
        Me.cmdPrevDay.Name = "cmdPrevDay"
        Me.cmdPrevDay.Size = New System.Drawing.Size(42, 28)
        Me.cmdPrevDay.TabIndex = 138
        Me.cmdPrevDay.TabStop = False
        Me.cmdPrevDay.Text = "<"
        Me.cmdPrevDay.UseVisualStyleBackColor = False
        'cmdNextDay
        Me.cmdNextDay.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdNextDay.BackColor = System.Drawing.Color.Transparent
        Me.cmdNextDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNextDay.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNextDay.Location = New System.Drawing.Point(653, 466)
        Me.cmdNextDay.Name = "cmdNextDay"
        Me.cmdNextDay.Size = New System.Drawing.Size(42, 28)
        Me.cmdNextDay.TabIndex = 137
        Me.cmdNextDay.TabStop = False
        Me.cmdNextDay.Text = ">"
        Me.cmdNextDay.UseVisualStyleBackColor = False
        'lblSignOut
        Me.lblSignOut.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSignOut.AutoSize = True
        Me.lblSignOut.BackColor = System.Drawing.Color.Black
        Me.lblSignOut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSignOut.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignOut.ForeColor = System.Drawing.Color.White
        Me.lblSignOut.Location = New System.Drawing.Point(1136, 11)
        Me.lblSignOut.Name = "lblSignOut"
        Me.lblSignOut.Size = New System.Drawing.Size(85, 19)
        Me.lblSignOut.TabIndex = 131
        Me.lblSignOut.Text = "Switch User"
        'BWSMS
        Me.BWSMS.WorkerSupportsCancellation = True
        'Main
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1305, 571)
        Me.Controls.Add(Me.lblSignOut)
        Me.Controls.Add(Me.TabApp)
        Me.Controls.Add(Me.CmdRefresh)
        Me.Controls.Add(Me.DtDate)
        Me.Controls.Add(Me.lblhead)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APPOINTMENT"
        CType(Me.dgdoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabApp.ResumeLayout(False)
        Me.TabList.ResumeLayout(False)
        Me.TabList.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabChart.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
