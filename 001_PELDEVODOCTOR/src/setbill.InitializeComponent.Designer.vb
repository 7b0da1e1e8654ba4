Partial Class setbill
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setbill))
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtl1 = New System.Windows.Forms.TextBox()
        Me.txtl2 = New System.Windows.Forms.TextBox()
        Me.txtl5 = New System.Windows.Forms.TextBox()
        Me.txtl3 = New System.Windows.Forms.TextBox()
        Me.txtl4 = New System.Windows.Forms.TextBox()
        Me.CmdSaveAS = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbcur = New System.Windows.Forms.ComboBox()
        Me.cmbsize = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtterm = New System.Windows.Forms.TextBox()
        Me.cmbPrescType = New System.Windows.Forms.ComboBox()
        Me.cmbCompany = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbPreview = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbDoctor = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbReportSize = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkReport = New System.Windows.Forms.CheckBox()
        Me.chkCheckup = New System.Windows.Forms.CheckBox()
        Me.chkInvoice = New System.Windows.Forms.CheckBox()
        Me.TabSetting = New System.Windows.Forms.TabControl()
        Me.TabPS = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbMrgTop = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.cmbMrgBtm = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbMrgLeft = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmbMrgRight = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmdSavePS = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabAS = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.RadServerHost = New System.Windows.Forms.RadioButton()
        Me.RadLocalHost = New System.Windows.Forms.RadioButton()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblBackupLoc = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmdDataLoc = New System.Windows.Forms.Button()
        Me.lblDataLocation = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabCS = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtDefaultAllergy = New System.Windows.Forms.TextBox()
        Me.CmdSaveCS = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtTrtData4 = New System.Windows.Forms.TextBox()
        Me.txtTrtData3 = New System.Windows.Forms.TextBox()
        Me.txtTrtData2 = New System.Windows.Forms.TextBox()
        Me.txtTrtData1 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDia2 = New System.Windows.Forms.TextBox()
        Me.txtDia1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtObs2 = New System.Windows.Forms.TextBox()
        Me.txtObs1 = New System.Windows.Forms.TextBox()
        Me.FolderBackup = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderDataLoc = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabSetting.SuspendLayout()
        Me.TabPS.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabAS.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabCS.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.lblhead.Size = New System.Drawing.Size(775, 38)
        Me.lblhead.TabIndex = 14
        Me.lblhead.Text = "SETTINGS"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(639, 472)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(110, 13)
        Me.lblckey.TabIndex = 13
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(63, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Header Text"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtl1
        '
        Me.txtl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl1.Font = New System.Drawing.Font("Calibri", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl1.Location = New System.Drawing.Point(63, 26)
        Me.txtl1.MaxLength = 50
        Me.txtl1.Name = "txtl1"
        Me.txtl1.Size = New System.Drawing.Size(688, 41)
        Me.txtl1.TabIndex = 3
        Me.txtl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl2
        '
        Me.txtl2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl2.Location = New System.Drawing.Point(63, 69)
        Me.txtl2.MaxLength = 75
        Me.txtl2.Name = "txtl2"
        Me.txtl2.Size = New System.Drawing.Size(688, 26)
        Me.txtl2.TabIndex = 4
        Me.txtl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl5
        '
        Me.txtl5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl5.Location = New System.Drawing.Point(63, 153)
        Me.txtl5.MaxLength = 150
        Me.txtl5.Name = "txtl5"
        Me.txtl5.Size = New System.Drawing.Size(688, 26)
        Me.txtl5.TabIndex = 7
        Me.txtl5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl3
        '
        Me.txtl3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl3.Location = New System.Drawing.Point(63, 97)
        Me.txtl3.MaxLength = 75
        Me.txtl3.Name = "txtl3"
        Me.txtl3.Size = New System.Drawing.Size(688, 26)
        Me.txtl3.TabIndex = 5
        Me.txtl3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtl4
        '
        Me.txtl4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtl4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtl4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtl4.Location = New System.Drawing.Point(63, 125)
        Me.txtl4.MaxLength = 75
        Me.txtl4.Name = "txtl4"
        Me.txtl4.Size = New System.Drawing.Size(688, 26)
        Me.txtl4.TabIndex = 6
        Me.txtl4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmdSaveAS
        '
        Me.CmdSaveAS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CmdSaveAS.BackColor = System.Drawing.Color.Transparent
        Me.CmdSaveAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSaveAS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveAS.Location = New System.Drawing.Point(356, 450)
        Me.CmdSaveAS.Name = "CmdSaveAS"
        Me.CmdSaveAS.Size = New System.Drawing.Size(99, 30)
        Me.CmdSaveAS.TabIndex = 9
        Me.CmdSaveAS.Text = "Save"
        Me.CmdSaveAS.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(476, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 19)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Currency :"
        '
        'cmbcur
        '
        Me.cmbcur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbcur.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcur.FormattingEnabled = True
        Me.cmbcur.Items.AddRange(New Object() {"$", "£", "¥", "€", "Rs", "د.إ"})
        Me.cmbcur.Location = New System.Drawing.Point(0, 0)
        Me.cmbcur.MaxLength = 10
        Me.cmbcur.Name = "cmbcur"
        Me.cmbcur.Size = New System.Drawing.Size(122, 27)
        Me.cmbcur.TabIndex = 1
        '
        'cmbsize
        '
        Me.cmbsize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbsize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbsize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsize.FormattingEnabled = True
        Me.cmbsize.Items.AddRange(New Object() {"A4", "A5", "A6", "B5", "Legal", "Default"})
        Me.cmbsize.Location = New System.Drawing.Point(0, 0)
        Me.cmbsize.MaxLength = 10
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(124, 27)
        Me.cmbsize.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(74, 186)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 19)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Print Size(Checkup && Invoice) :"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(61, 301)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(324, 19)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Lines at the Footer(Terms and Conditions etc) :"
        '
        'txtterm
        '
        Me.txtterm.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtterm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtterm.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtterm.Location = New System.Drawing.Point(63, 323)
        Me.txtterm.Multiline = True
        Me.txtterm.Name = "txtterm"
        Me.txtterm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtterm.Size = New System.Drawing.Size(688, 121)
        Me.txtterm.TabIndex = 16
        '
        'cmbPrescType
        '
        Me.cmbPrescType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPrescType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrescType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPrescType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrescType.FormattingEnabled = True
        Me.cmbPrescType.Items.AddRange(New Object() {"Categorized", "Listed"})
        Me.cmbPrescType.Location = New System.Drawing.Point(0, 0)
        Me.cmbPrescType.MaxLength = 10
        Me.cmbPrescType.Name = "cmbPrescType"
        Me.cmbPrescType.Size = New System.Drawing.Size(122, 27)
        Me.cmbPrescType.TabIndex = 0
        '
        'cmbCompany
        '
        Me.cmbCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCompany.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCompany.FormattingEnabled = True
        Me.cmbCompany.Items.AddRange(New Object() {"True", "False"})
        Me.cmbCompany.Location = New System.Drawing.Point(0, 0)
        Me.cmbCompany.MaxLength = 10
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(124, 27)
        Me.cmbCompany.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(47, 216)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(248, 19)
        Me.Label11.TabIndex = 46
        Me.Label11.Text = "Show Company at Checkup Footer :"
        '
        'cmbPreview
        '
        Me.cmbPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPreview.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPreview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPreview.FormattingEnabled = True
        Me.cmbPreview.Items.AddRange(New Object() {"True", "False"})
        Me.cmbPreview.Location = New System.Drawing.Point(0, 0)
        Me.cmbPreview.MaxLength = 10
        Me.cmbPreview.Name = "cmbPreview"
        Me.cmbPreview.Size = New System.Drawing.Size(122, 27)
        Me.cmbPreview.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(474, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(146, 19)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Show Print Preview :"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDoctor.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Items.AddRange(New Object() {"Dentist", "Gynaecologist", "Other"})
        Me.cmbDoctor.Location = New System.Drawing.Point(0, 0)
        Me.cmbDoctor.MaxLength = 10
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(123, 27)
        Me.cmbDoctor.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(83, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 19)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Doctor Type :"
        '
        'cmbReportSize
        '
        Me.cmbReportSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbReportSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbReportSize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReportSize.FormattingEnabled = True
        Me.cmbReportSize.Items.AddRange(New Object() {"A4", "A5", "A6", "B5", "Legal", "Default"})
        Me.cmbReportSize.Location = New System.Drawing.Point(0, 0)
        Me.cmbReportSize.MaxLength = 10
        Me.cmbReportSize.Name = "cmbReportSize"
        Me.cmbReportSize.Size = New System.Drawing.Size(124, 27)
        Me.cmbReportSize.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(474, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(145, 19)
        Me.Label14.TabIndex = 52
        Me.Label14.Text = "Print Size(Reports) :"
        '
        'chkReport
        '
        Me.chkReport.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkReport.AutoSize = True
        Me.chkReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReport.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReport.Location = New System.Drawing.Point(642, 3)
        Me.chkReport.Name = "chkReport"
        Me.chkReport.Size = New System.Drawing.Size(106, 23)
        Me.chkReport.TabIndex = 2
        Me.chkReport.Text = "Final Reports"
        Me.chkReport.UseVisualStyleBackColor = True
        '
        'chkCheckup
        '
        Me.chkCheckup.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkCheckup.AutoSize = True
        Me.chkCheckup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCheckup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCheckup.Location = New System.Drawing.Point(507, 3)
        Me.chkCheckup.Name = "chkCheckup"
        Me.chkCheckup.Size = New System.Drawing.Size(126, 23)
        Me.chkCheckup.TabIndex = 1
        Me.chkCheckup.Text = "Checkup Report"
        Me.chkCheckup.UseVisualStyleBackColor = True
        '
        'chkInvoice
        '
        Me.chkInvoice.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chkInvoice.AutoSize = True
        Me.chkInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInvoice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvoice.Location = New System.Drawing.Point(429, 3)
        Me.chkInvoice.Name = "chkInvoice"
        Me.chkInvoice.Size = New System.Drawing.Size(69, 23)
        Me.chkInvoice.TabIndex = 0
        Me.chkInvoice.Text = "Invoice"
        Me.chkInvoice.UseVisualStyleBackColor = True
        '
        'TabSetting
        '
        Me.TabSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabSetting.Controls.Add(Me.TabPS)
        Me.TabSetting.Controls.Add(Me.TabAS)
        Me.TabSetting.Controls.Add(Me.TabCS)
        Me.TabSetting.Location = New System.Drawing.Point(-2, 39)
        Me.TabSetting.Name = "TabSetting"
        Me.TabSetting.SelectedIndex = 0
        Me.TabSetting.Size = New System.Drawing.Size(777, 520)
        Me.TabSetting.TabIndex = 53
        '
        'TabPS
        '
        Me.TabPS.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPS.Controls.Add(Me.Panel11)
        Me.TabPS.Controls.Add(Me.Panel6)
        Me.TabPS.Controls.Add(Me.Panel4)
        Me.TabPS.Controls.Add(Me.GroupBox4)
        Me.TabPS.Controls.Add(Me.Label15)
        Me.TabPS.Controls.Add(Me.CmdSavePS)
        Me.TabPS.Controls.Add(Me.txtterm)
        Me.TabPS.Controls.Add(Me.chkReport)
        Me.TabPS.Controls.Add(Me.Label10)
        Me.TabPS.Controls.Add(Me.chkCheckup)
        Me.TabPS.Controls.Add(Me.Label11)
        Me.TabPS.Controls.Add(Me.Label12)
        Me.TabPS.Controls.Add(Me.txtl4)
        Me.TabPS.Controls.Add(Me.Label9)
        Me.TabPS.Controls.Add(Me.txtl1)
        Me.TabPS.Controls.Add(Me.Label20)
        Me.TabPS.Controls.Add(Me.Label14)
        Me.TabPS.Controls.Add(Me.Label18)
        Me.TabPS.Controls.Add(Me.Label19)
        Me.TabPS.Controls.Add(Me.chkInvoice)
        Me.TabPS.Controls.Add(Me.txtl5)
        Me.TabPS.Controls.Add(Me.Label17)
        Me.TabPS.Controls.Add(Me.Label1)
        Me.TabPS.Controls.Add(Me.Label16)
        Me.TabPS.Controls.Add(Me.txtl2)
        Me.TabPS.Controls.Add(Me.txtl3)
        Me.TabPS.Controls.Add(Me.Panel5)
        Me.TabPS.Location = New System.Drawing.Point(4, 22)
        Me.TabPS.Name = "TabPS"
        Me.TabPS.Size = New System.Drawing.Size(769, 494)
        Me.TabPS.TabIndex = 2
        Me.TabPS.Text = "Print Setting"
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.cmbPreview)
        Me.Panel11.Location = New System.Drawing.Point(626, 214)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(124, 29)
        Me.Panel11.TabIndex = 11
        Me.Panel11.TabStop = True
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbCompany)
        Me.Panel6.Location = New System.Drawing.Point(298, 214)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(126, 29)
        Me.Panel6.TabIndex = 10
        Me.Panel6.TabStop = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbsize)
        Me.Panel4.Location = New System.Drawing.Point(298, 183)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(126, 27)
        Me.Panel4.TabIndex = 8
        Me.Panel4.TabStop = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Panel7)
        Me.GroupBox4.Controls.Add(Me.Panel8)
        Me.GroupBox4.Controls.Add(Me.Panel9)
        Me.GroupBox4.Controls.Add(Me.Panel10)
        Me.GroupBox4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(63, 245)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(688, 53)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Checkup Report Margin : "
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(361, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 19)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Left :"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(521, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 19)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "Right :"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(180, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 19)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Bottom :"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(20, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 19)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Top :"
        '
        'Panel7
        '
        Me.Panel7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbMrgTop)
        Me.Panel7.Location = New System.Drawing.Point(66, 20)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(99, 24)
        Me.Panel7.TabIndex = 12
        Me.Panel7.TabStop = True
        '
        'cmbMrgTop
        '
        Me.cmbMrgTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMrgTop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMrgTop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMrgTop.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMrgTop.FormattingEnabled = True
        Me.cmbMrgTop.Items.AddRange(New Object() {"Minimum", "Medium", "Maximum"})
        Me.cmbMrgTop.Location = New System.Drawing.Point(0, 0)
        Me.cmbMrgTop.MaxLength = 10
        Me.cmbMrgTop.Name = "cmbMrgTop"
        Me.cmbMrgTop.Size = New System.Drawing.Size(97, 23)
        Me.cmbMrgTop.TabIndex = 12
        '
        'Panel8
        '
        Me.Panel8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.cmbMrgBtm)
        Me.Panel8.Location = New System.Drawing.Point(247, 20)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(99, 24)
        Me.Panel8.TabIndex = 13
        Me.Panel8.TabStop = True
        '
        'cmbMrgBtm
        '
        Me.cmbMrgBtm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMrgBtm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMrgBtm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMrgBtm.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMrgBtm.FormattingEnabled = True
        Me.cmbMrgBtm.Items.AddRange(New Object() {"Minimum", "Medium", "Maximum"})
        Me.cmbMrgBtm.Location = New System.Drawing.Point(0, 0)
        Me.cmbMrgBtm.MaxLength = 10
        Me.cmbMrgBtm.Name = "cmbMrgBtm"
        Me.cmbMrgBtm.Size = New System.Drawing.Size(97, 23)
        Me.cmbMrgBtm.TabIndex = 13
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbMrgLeft)
        Me.Panel9.Location = New System.Drawing.Point(407, 20)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(99, 24)
        Me.Panel9.TabIndex = 14
        Me.Panel9.TabStop = True
        '
        'cmbMrgLeft
        '
        Me.cmbMrgLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMrgLeft.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMrgLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMrgLeft.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMrgLeft.FormattingEnabled = True
        Me.cmbMrgLeft.Items.AddRange(New Object() {"Minimum", "Medium", "Maximum"})
        Me.cmbMrgLeft.Location = New System.Drawing.Point(0, 0)
        Me.cmbMrgLeft.MaxLength = 10
        Me.cmbMrgLeft.Name = "cmbMrgLeft"
        Me.cmbMrgLeft.Size = New System.Drawing.Size(97, 23)
        Me.cmbMrgLeft.TabIndex = 14
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cmbMrgRight)
        Me.Panel10.Location = New System.Drawing.Point(574, 20)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(99, 24)
        Me.Panel10.TabIndex = 15
        Me.Panel10.TabStop = True
        '
        'cmbMrgRight
        '
        Me.cmbMrgRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMrgRight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMrgRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMrgRight.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMrgRight.FormattingEnabled = True
        Me.cmbMrgRight.Items.AddRange(New Object() {"Minimum", "Medium", "Maximum"})
        Me.cmbMrgRight.Location = New System.Drawing.Point(0, 0)
        Me.cmbMrgRight.MaxLength = 10
        Me.cmbMrgRight.Name = "cmbMrgRight"
        Me.cmbMrgRight.Size = New System.Drawing.Size(97, 23)
        Me.cmbMrgRight.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(641, 474)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 13)
        Me.Label15.TabIndex = 54
        Me.Label15.Text = "A PELDEVO PRODUCT"
        '
        'CmdSavePS
        '
        Me.CmdSavePS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CmdSavePS.BackColor = System.Drawing.Color.Transparent
        Me.CmdSavePS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSavePS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSavePS.Location = New System.Drawing.Point(350, 446)
        Me.CmdSavePS.Name = "CmdSavePS"
        Me.CmdSavePS.Size = New System.Drawing.Size(99, 30)
        Me.CmdSavePS.TabIndex = 17
        Me.CmdSavePS.Text = "Save"
        Me.CmdSavePS.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 153)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 19)
        Me.Label20.TabIndex = 25
        Me.Label20.Text = "Line 5 :"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 19)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Line 3 :"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 19)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Line 4 :"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 19)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "Line 2 :"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 19)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Line 1 :"
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbReportSize)
        Me.Panel5.Location = New System.Drawing.Point(625, 183)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(126, 27)
        Me.Panel5.TabIndex = 9
        Me.Panel5.TabStop = True
        '
        'TabAS
        '
        Me.TabAS.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabAS.Controls.Add(Me.GroupBox6)
        Me.TabAS.Controls.Add(Me.GroupBox5)
        Me.TabAS.Controls.Add(Me.CmdSaveAS)
        Me.TabAS.Controls.Add(Me.lblckey)
        Me.TabAS.Location = New System.Drawing.Point(4, 22)
        Me.TabAS.Name = "TabAS"
        Me.TabAS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAS.Size = New System.Drawing.Size(769, 494)
        Me.TabAS.TabIndex = 0
        Me.TabAS.Text = "Application Settings"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.RadServerHost)
        Me.GroupBox6.Controls.Add(Me.RadLocalHost)
        Me.GroupBox6.Controls.Add(Me.cmdBrowse)
        Me.GroupBox6.Controls.Add(Me.txtServerName)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.lblBackupLoc)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.cmdDataLoc)
        Me.GroupBox6.Controls.Add(Me.lblDataLocation)
        Me.GroupBox6.Location = New System.Drawing.Point(25, 159)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(717, 178)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(17, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(167, 19)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "Auto Backup Location :"
        '
        'RadServerHost
        '
        Me.RadServerHost.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.RadServerHost.AutoSize = True
        Me.RadServerHost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadServerHost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadServerHost.Location = New System.Drawing.Point(322, 78)
        Me.RadServerHost.Name = "RadServerHost"
        Me.RadServerHost.Size = New System.Drawing.Size(102, 23)
        Me.RadServerHost.TabIndex = 6
        Me.RadServerHost.Text = "ServerHost :"
        Me.RadServerHost.UseVisualStyleBackColor = True
        '
        'RadLocalHost
        '
        Me.RadLocalHost.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.RadLocalHost.AutoSize = True
        Me.RadLocalHost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadLocalHost.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLocalHost.Location = New System.Drawing.Point(189, 78)
        Me.RadLocalHost.Name = "RadLocalHost"
        Me.RadLocalHost.Size = New System.Drawing.Size(89, 23)
        Me.RadLocalHost.TabIndex = 5
        Me.RadLocalHost.Text = "LocalHost"
        Me.RadLocalHost.UseVisualStyleBackColor = True
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdBrowse.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(638, 45)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(49, 31)
        Me.cmdBrowse.TabIndex = 4
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'txtServerName
        '
        Me.txtServerName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtServerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServerName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerName.Location = New System.Drawing.Point(425, 79)
        Me.txtServerName.MaxLength = 20
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(262, 26)
        Me.txtServerName.TabIndex = 7
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(73, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(111, 19)
        Me.Label33.TabIndex = 55
        Me.Label33.Text = "Server Name : "
        '
        'lblBackupLoc
        '
        Me.lblBackupLoc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblBackupLoc.BackColor = System.Drawing.Color.White
        Me.lblBackupLoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackupLoc.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackupLoc.Location = New System.Drawing.Point(189, 14)
        Me.lblBackupLoc.Name = "lblBackupLoc"
        Me.lblBackupLoc.Size = New System.Drawing.Size(498, 28)
        Me.lblBackupLoc.TabIndex = 4
        Me.lblBackupLoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(67, 110)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(117, 19)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Data Location : "
        '
        'cmdDataLoc
        '
        Me.cmdDataLoc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdDataLoc.BackColor = System.Drawing.Color.Transparent
        Me.cmdDataLoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDataLoc.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDataLoc.Location = New System.Drawing.Point(638, 141)
        Me.cmdDataLoc.Name = "cmdDataLoc"
        Me.cmdDataLoc.Size = New System.Drawing.Size(49, 31)
        Me.cmdDataLoc.TabIndex = 8
        Me.cmdDataLoc.Text = "..."
        Me.cmdDataLoc.UseVisualStyleBackColor = False
        '
        'lblDataLocation
        '
        Me.lblDataLocation.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDataLocation.BackColor = System.Drawing.Color.White
        Me.lblDataLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDataLocation.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataLocation.Location = New System.Drawing.Point(189, 110)
        Me.lblDataLocation.Name = "lblDataLocation"
        Me.lblDataLocation.Size = New System.Drawing.Size(498, 28)
        Me.lblDataLocation.TabIndex = 9
        Me.lblDataLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.Controls.Add(Me.Panel3)
        Me.GroupBox5.Location = New System.Drawing.Point(25, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(716, 95)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(49, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(135, 19)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Prescription Type :"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(476, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 19)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Currency :"
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbPrescType)
        Me.Panel1.Location = New System.Drawing.Point(189, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(124, 28)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbDoctor)
        Me.Panel2.Location = New System.Drawing.Point(189, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(125, 27)
        Me.Panel2.TabIndex = 2
        Me.Panel2.TabStop = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbcur)
        Me.Panel3.Location = New System.Drawing.Point(562, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(124, 27)
        Me.Panel3.TabIndex = 1
        Me.Panel3.TabStop = True
        '
        'TabCS
        '
        Me.TabCS.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabCS.Controls.Add(Me.GroupBox7)
        Me.TabCS.Controls.Add(Me.CmdSaveCS)
        Me.TabCS.Controls.Add(Me.Label2)
        Me.TabCS.Controls.Add(Me.GroupBox3)
        Me.TabCS.Controls.Add(Me.GroupBox2)
        Me.TabCS.Controls.Add(Me.GroupBox1)
        Me.TabCS.Location = New System.Drawing.Point(4, 22)
        Me.TabCS.Name = "TabCS"
        Me.TabCS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCS.Size = New System.Drawing.Size(769, 494)
        Me.TabCS.TabIndex = 1
        Me.TabCS.Text = "Checkup Setting"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.txtDefaultAllergy)
        Me.GroupBox7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(24, 348)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(724, 64)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "History of Allergy"
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(70, 27)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(142, 19)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Defualt Allergy Value :"
        '
        'txtDefaultAllergy
        '
        Me.txtDefaultAllergy.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDefaultAllergy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefaultAllergy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultAllergy.Location = New System.Drawing.Point(218, 25)
        Me.txtDefaultAllergy.MaxLength = 30
        Me.txtDefaultAllergy.Name = "txtDefaultAllergy"
        Me.txtDefaultAllergy.Size = New System.Drawing.Size(273, 26)
        Me.txtDefaultAllergy.TabIndex = 8
        '
        'CmdSaveCS
        '
        Me.CmdSaveCS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CmdSaveCS.BackColor = System.Drawing.Color.Transparent
        Me.CmdSaveCS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdSaveCS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveCS.Location = New System.Drawing.Point(340, 418)
        Me.CmdSaveCS.Name = "CmdSaveCS"
        Me.CmdSaveCS.Size = New System.Drawing.Size(99, 30)
        Me.CmdSaveCS.TabIndex = 9
        Me.CmdSaveCS.Text = "Save"
        Me.CmdSaveCS.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(638, 471)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "A PELDEVO PRODUCT"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.txtTrtData4)
        Me.GroupBox3.Controls.Add(Me.txtTrtData3)
        Me.GroupBox3.Controls.Add(Me.txtTrtData2)
        Me.GroupBox3.Controls.Add(Me.txtTrtData1)
        Me.GroupBox3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(24, 192)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(724, 155)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Treatment Data"
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(151, 118)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 19)
        Me.Label24.TabIndex = 27
        Me.Label24.Text = "Value 4 :"
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(151, 86)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 19)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "Value 3 :"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(151, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 19)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "Value 2 :"
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(151, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 19)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Value 1 :"
        '
        'txtTrtData4
        '
        Me.txtTrtData4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTrtData4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtData4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtData4.Location = New System.Drawing.Point(218, 118)
        Me.txtTrtData4.MaxLength = 15
        Me.txtTrtData4.Name = "txtTrtData4"
        Me.txtTrtData4.Size = New System.Drawing.Size(273, 26)
        Me.txtTrtData4.TabIndex = 7
        '
        'txtTrtData3
        '
        Me.txtTrtData3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTrtData3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtData3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtData3.Location = New System.Drawing.Point(218, 86)
        Me.txtTrtData3.MaxLength = 15
        Me.txtTrtData3.Name = "txtTrtData3"
        Me.txtTrtData3.Size = New System.Drawing.Size(273, 26)
        Me.txtTrtData3.TabIndex = 6
        '
        'txtTrtData2
        '
        Me.txtTrtData2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTrtData2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtData2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtData2.Location = New System.Drawing.Point(218, 54)
        Me.txtTrtData2.MaxLength = 15
        Me.txtTrtData2.Name = "txtTrtData2"
        Me.txtTrtData2.Size = New System.Drawing.Size(273, 26)
        Me.txtTrtData2.TabIndex = 5
        '
        'txtTrtData1
        '
        Me.txtTrtData1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtTrtData1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtData1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtData1.Location = New System.Drawing.Point(218, 22)
        Me.txtTrtData1.MaxLength = 15
        Me.txtTrtData1.Name = "txtTrtData1"
        Me.txtTrtData1.Size = New System.Drawing.Size(273, 26)
        Me.txtTrtData1.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtDia2)
        Me.GroupBox2.Controls.Add(Me.txtDia1)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(24, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(724, 91)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Diagnosis"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(151, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 19)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Value 2 :"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(151, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 19)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Value 1 :"
        '
        'txtDia2
        '
        Me.txtDia2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDia2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDia2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDia2.Location = New System.Drawing.Point(218, 54)
        Me.txtDia2.MaxLength = 15
        Me.txtDia2.Name = "txtDia2"
        Me.txtDia2.Size = New System.Drawing.Size(273, 26)
        Me.txtDia2.TabIndex = 3
        '
        'txtDia1
        '
        Me.txtDia1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtDia1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDia1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDia1.Location = New System.Drawing.Point(218, 22)
        Me.txtDia1.MaxLength = 15
        Me.txtDia1.Name = "txtDia1"
        Me.txtDia1.Size = New System.Drawing.Size(273, 26)
        Me.txtDia1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtObs2)
        Me.GroupBox1.Controls.Add(Me.txtObs1)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(24, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(724, 92)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Observation"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(151, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 19)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Value 2 :"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(151, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 19)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Value 1 :"
        '
        'txtObs2
        '
        Me.txtObs2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtObs2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObs2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs2.Location = New System.Drawing.Point(218, 54)
        Me.txtObs2.MaxLength = 15
        Me.txtObs2.Name = "txtObs2"
        Me.txtObs2.Size = New System.Drawing.Size(273, 26)
        Me.txtObs2.TabIndex = 1
        '
        'txtObs1
        '
        Me.txtObs1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtObs1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObs1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs1.Location = New System.Drawing.Point(218, 22)
        Me.txtObs1.MaxLength = 15
        Me.txtObs1.Name = "txtObs1"
        Me.txtObs1.Size = New System.Drawing.Size(273, 26)
        Me.txtObs1.TabIndex = 0
        '
        'setbill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(773, 556)
        Me.Controls.Add(Me.TabSetting)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "setbill"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SETTINGS"
        Me.TabSetting.ResumeLayout(False)
        Me.TabPS.ResumeLayout(False)
        Me.TabPS.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TabAS.ResumeLayout(False)
        Me.TabAS.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabCS.ResumeLayout(False)
        Me.TabCS.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
