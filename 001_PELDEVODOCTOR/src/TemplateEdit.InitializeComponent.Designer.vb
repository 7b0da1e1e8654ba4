Partial Class TemplateEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemplateEdit))
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.cmdTrtApp = New System.Windows.Forms.Button()
        Me.dgTrtApp = New System.Windows.Forms.DataGridView()
        Me.cmdTrtPlan = New System.Windows.Forms.Button()
        Me.dgTrtPlan = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdTrtDone = New System.Windows.Forms.Button()
        Me.dgTrtDone = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFeesTotBar = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTrtDone = New System.Windows.Forms.TextBox()
        Me.txtTrtPlan = New System.Windows.Forms.TextBox()
        Me.txtTrtApp = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtObsReg = New System.Windows.Forms.TextBox()
        Me.lblObsReg = New System.Windows.Forms.Label()
        Me.cmdObsReg = New System.Windows.Forms.Button()
        Me.dgObsReg = New System.Windows.Forms.DataGridView()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.lblObsVal = New System.Windows.Forms.Label()
        Me.cmdObs = New System.Windows.Forms.Button()
        Me.dgObs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtInvest = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdInvest = New System.Windows.Forms.Button()
        Me.dgInvest = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtDiaReg = New System.Windows.Forms.TextBox()
        Me.lblDiaReg = New System.Windows.Forms.Label()
        Me.cmdDiaReg = New System.Windows.Forms.Button()
        Me.dgDiaReg = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtDia = New System.Windows.Forms.TextBox()
        Me.lblDiaVal = New System.Windows.Forms.Label()
        Me.cmdDia = New System.Windows.Forms.Button()
        Me.dgDia = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.txtCase = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdCase = New System.Windows.Forms.Button()
        Me.dgCase = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtTrtAppLimit = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.txtFrequency = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdFrequency = New System.Windows.Forms.Button()
        Me.dgFrequency = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtInstruct = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdInstruct = New System.Windows.Forms.Button()
        Me.dgInstruct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtShortName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdAddress = New System.Windows.Forms.Button()
        Me.dgAddress = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtReview = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdReview = New System.Windows.Forms.Button()
        Me.dgReview = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtComplaint = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdComplaint = New System.Windows.Forms.Button()
        Me.dgComplaint = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgTrtApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTrtPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTrtDone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgObsReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgObs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgInvest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgDiaReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgCase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.dgFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgInstruct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgReview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgComplaint, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Size = New System.Drawing.Size(1004, 38)
        Me.lblhead.TabIndex = 12
        Me.lblhead.Text = "TEMPLATES"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(882, 524)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 11
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'cmdTrtApp
        '
        Me.cmdTrtApp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtApp.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtApp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtApp.Location = New System.Drawing.Point(232, 392)
        Me.cmdTrtApp.Name = "cmdTrtApp"
        Me.cmdTrtApp.Size = New System.Drawing.Size(95, 59)
        Me.cmdTrtApp.TabIndex = 110
        Me.cmdTrtApp.TabStop = False
        Me.cmdTrtApp.Text = "Add"
        Me.cmdTrtApp.UseVisualStyleBackColor = False
        '
        'dgTrtApp
        '
        Me.dgTrtApp.AllowUserToAddRows = False
        Me.dgTrtApp.AllowUserToDeleteRows = False
        Me.dgTrtApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtApp.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgTrtApp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtApp.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtApp.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtApp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtApp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14, Me.Column2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtApp.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgTrtApp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgTrtApp.EnableHeadersVisualStyles = False
        Me.dgTrtApp.Location = New System.Drawing.Point(4, 26)
        Me.dgTrtApp.Name = "dgTrtApp"
        Me.dgTrtApp.ReadOnly = True
        Me.dgTrtApp.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtApp.RowHeadersVisible = False
        Me.dgTrtApp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtApp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtApp.Size = New System.Drawing.Size(323, 360)
        Me.dgTrtApp.TabIndex = 109
        Me.dgTrtApp.TabStop = False
        '
        'cmdTrtPlan
        '
        Me.cmdTrtPlan.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtPlan.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtPlan.Location = New System.Drawing.Point(565, 420)
        Me.cmdTrtPlan.Name = "cmdTrtPlan"
        Me.cmdTrtPlan.Size = New System.Drawing.Size(95, 31)
        Me.cmdTrtPlan.TabIndex = 112
        Me.cmdTrtPlan.TabStop = False
        Me.cmdTrtPlan.Text = "Add"
        Me.cmdTrtPlan.UseVisualStyleBackColor = False
        '
        'dgTrtPlan
        '
        Me.dgTrtPlan.AllowUserToAddRows = False
        Me.dgTrtPlan.AllowUserToDeleteRows = False
        Me.dgTrtPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtPlan.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgTrtPlan.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtPlan.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtPlan.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtPlan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtPlan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtPlan.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgTrtPlan.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgTrtPlan.EnableHeadersVisualStyles = False
        Me.dgTrtPlan.Location = New System.Drawing.Point(337, 26)
        Me.dgTrtPlan.Name = "dgTrtPlan"
        Me.dgTrtPlan.ReadOnly = True
        Me.dgTrtPlan.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtPlan.RowHeadersVisible = False
        Me.dgTrtPlan.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtPlan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtPlan.Size = New System.Drawing.Size(323, 391)
        Me.dgTrtPlan.TabIndex = 111
        Me.dgTrtPlan.TabStop = False
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "Delete"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Treatment"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 250
        '
        'cmdTrtDone
        '
        Me.cmdTrtDone.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtDone.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtDone.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtDone.Location = New System.Drawing.Point(898, 420)
        Me.cmdTrtDone.Name = "cmdTrtDone"
        Me.cmdTrtDone.Size = New System.Drawing.Size(95, 31)
        Me.cmdTrtDone.TabIndex = 114
        Me.cmdTrtDone.TabStop = False
        Me.cmdTrtDone.Text = "Add"
        Me.cmdTrtDone.UseVisualStyleBackColor = False
        '
        'dgTrtDone
        '
        Me.dgTrtDone.AllowUserToAddRows = False
        Me.dgTrtDone.AllowUserToDeleteRows = False
        Me.dgTrtDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtDone.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgTrtDone.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtDone.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtDone.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtDone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtDone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn2, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtDone.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgTrtDone.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgTrtDone.EnableHeadersVisualStyles = False
        Me.dgTrtDone.Location = New System.Drawing.Point(670, 26)
        Me.dgTrtDone.Name = "dgTrtDone"
        Me.dgTrtDone.ReadOnly = True
        Me.dgTrtDone.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtDone.RowHeadersVisible = False
        Me.dgTrtDone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtDone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtDone.Size = New System.Drawing.Size(323, 391)
        Me.dgTrtDone.TabIndex = 113
        Me.dgTrtDone.TabStop = False
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn2.HeaderText = "Delete"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Treatment"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'lblFeesTotBar
        '
        Me.lblFeesTotBar.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblFeesTotBar.BackColor = System.Drawing.Color.Teal
        Me.lblFeesTotBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeesTotBar.ForeColor = System.Drawing.Color.White
        Me.lblFeesTotBar.Location = New System.Drawing.Point(4, 1)
        Me.lblFeesTotBar.Name = "lblFeesTotBar"
        Me.lblFeesTotBar.Size = New System.Drawing.Size(323, 25)
        Me.lblFeesTotBar.TabIndex = 136
        Me.lblFeesTotBar.Text = "TREATMENT @ APPOINTMENT"
        Me.lblFeesTotBar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.BackColor = System.Drawing.Color.Teal
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(337, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 25)
        Me.Label1.TabIndex = 137
        Me.Label1.Text = "TREATMENT @ PLAN"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.BackColor = System.Drawing.Color.Teal
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(670, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 25)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "TREATMENT @ DONE"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTrtDone
        '
        Me.txtTrtDone.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtTrtDone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtDone.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtDone.Location = New System.Drawing.Point(674, 422)
        Me.txtTrtDone.MaxLength = 50
        Me.txtTrtDone.Name = "txtTrtDone"
        Me.txtTrtDone.Size = New System.Drawing.Size(222, 27)
        Me.txtTrtDone.TabIndex = 2
        Me.txtTrtDone.Text = "Treatment"
        '
        'txtTrtPlan
        '
        Me.txtTrtPlan.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtTrtPlan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtPlan.Location = New System.Drawing.Point(337, 422)
        Me.txtTrtPlan.MaxLength = 50
        Me.txtTrtPlan.Name = "txtTrtPlan"
        Me.txtTrtPlan.Size = New System.Drawing.Size(222, 27)
        Me.txtTrtPlan.TabIndex = 1
        Me.txtTrtPlan.Text = "Treatment"
        '
        'txtTrtApp
        '
        Me.txtTrtApp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtTrtApp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtApp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtApp.Location = New System.Drawing.Point(4, 392)
        Me.txtTrtApp.MaxLength = 50
        Me.txtTrtApp.Name = "txtTrtApp"
        Me.txtTrtApp.Size = New System.Drawing.Size(222, 27)
        Me.txtTrtApp.TabIndex = 0
        Me.txtTrtApp.Text = "Treatment"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(-2, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1006, 480)
        Me.TabControl1.TabIndex = 139
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage2.Controls.Add(Me.txtObsReg)
        Me.TabPage2.Controls.Add(Me.lblObsReg)
        Me.TabPage2.Controls.Add(Me.cmdObsReg)
        Me.TabPage2.Controls.Add(Me.dgObsReg)
        Me.TabPage2.Controls.Add(Me.txtObs)
        Me.TabPage2.Controls.Add(Me.lblObsVal)
        Me.TabPage2.Controls.Add(Me.cmdObs)
        Me.TabPage2.Controls.Add(Me.dgObs)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(998, 454)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Observation"
        '
        'txtObsReg
        '
        Me.txtObsReg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtObsReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObsReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsReg.Location = New System.Drawing.Point(172, 423)
        Me.txtObsReg.MaxLength = 50
        Me.txtObsReg.Name = "txtObsReg"
        Me.txtObsReg.Size = New System.Drawing.Size(222, 27)
        Me.txtObsReg.TabIndex = 1
        Me.txtObsReg.Text = "Region"
        '
        'lblObsReg
        '
        Me.lblObsReg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblObsReg.BackColor = System.Drawing.Color.Teal
        Me.lblObsReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObsReg.ForeColor = System.Drawing.Color.White
        Me.lblObsReg.Location = New System.Drawing.Point(172, 1)
        Me.lblObsReg.Name = "lblObsReg"
        Me.lblObsReg.Size = New System.Drawing.Size(323, 25)
        Me.lblObsReg.TabIndex = 145
        Me.lblObsReg.Text = "OBSERVATION REGION"
        Me.lblObsReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdObsReg
        '
        Me.cmdObsReg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdObsReg.BackColor = System.Drawing.Color.Transparent
        Me.cmdObsReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdObsReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObsReg.Location = New System.Drawing.Point(400, 420)
        Me.cmdObsReg.Name = "cmdObsReg"
        Me.cmdObsReg.Size = New System.Drawing.Size(95, 31)
        Me.cmdObsReg.TabIndex = 2
        Me.cmdObsReg.TabStop = False
        Me.cmdObsReg.Text = "Add"
        Me.cmdObsReg.UseVisualStyleBackColor = False
        '
        'dgObsReg
        '
        Me.dgObsReg.AllowUserToAddRows = False
        Me.dgObsReg.AllowUserToDeleteRows = False
        Me.dgObsReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgObsReg.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgObsReg.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgObsReg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgObsReg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgObsReg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgObsReg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn5, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgObsReg.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgObsReg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgObsReg.EnableHeadersVisualStyles = False
        Me.dgObsReg.Location = New System.Drawing.Point(172, 26)
        Me.dgObsReg.MultiSelect = False
        Me.dgObsReg.Name = "dgObsReg"
        Me.dgObsReg.ReadOnly = True
        Me.dgObsReg.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgObsReg.RowHeadersVisible = False
        Me.dgObsReg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgObsReg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgObsReg.Size = New System.Drawing.Size(323, 391)
        Me.dgObsReg.TabIndex = 143
        Me.dgObsReg.TabStop = False
        '
        'txtObs
        '
        Me.txtObs.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtObs.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObs.Location = New System.Drawing.Point(501, 423)
        Me.txtObs.MaxLength = 50
        Me.txtObs.Name = "txtObs"
        Me.txtObs.Size = New System.Drawing.Size(222, 27)
        Me.txtObs.TabIndex = 3
        Me.txtObs.Text = "Value"
        '
        'lblObsVal
        '
        Me.lblObsVal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblObsVal.BackColor = System.Drawing.Color.Teal
        Me.lblObsVal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObsVal.ForeColor = System.Drawing.Color.White
        Me.lblObsVal.Location = New System.Drawing.Point(501, 1)
        Me.lblObsVal.Name = "lblObsVal"
        Me.lblObsVal.Size = New System.Drawing.Size(323, 25)
        Me.lblObsVal.TabIndex = 141
        Me.lblObsVal.Text = "OBSERVATION VALUE"
        Me.lblObsVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdObs
        '
        Me.cmdObs.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdObs.BackColor = System.Drawing.Color.Transparent
        Me.cmdObs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdObs.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObs.Location = New System.Drawing.Point(729, 420)
        Me.cmdObs.Name = "cmdObs"
        Me.cmdObs.Size = New System.Drawing.Size(95, 31)
        Me.cmdObs.TabIndex = 4
        Me.cmdObs.TabStop = False
        Me.cmdObs.Text = "Add"
        Me.cmdObs.UseVisualStyleBackColor = False
        '
        'dgObs
        '
        Me.dgObs.AllowUserToAddRows = False
        Me.dgObs.AllowUserToDeleteRows = False
        Me.dgObs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgObs.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgObs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgObs.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgObs.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgObs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgObs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn3, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgObs.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgObs.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgObs.EnableHeadersVisualStyles = False
        Me.dgObs.Location = New System.Drawing.Point(501, 26)
        Me.dgObs.MultiSelect = False
        Me.dgObs.Name = "dgObs"
        Me.dgObs.ReadOnly = True
        Me.dgObs.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgObs.RowHeadersVisible = False
        Me.dgObs.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgObs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgObs.Size = New System.Drawing.Size(323, 391)
        Me.dgObs.TabIndex = 139
        Me.dgObs.TabStop = False
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn3.HeaderText = "Delete"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.ReadOnly = True
        Me.DataGridViewButtonColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Observation Value"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage4.Controls.Add(Me.txtInvest)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.cmdInvest)
        Me.TabPage4.Controls.Add(Me.dgInvest)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(998, 454)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Investigation"
        '
        'txtInvest
        '
        Me.txtInvest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtInvest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvest.Location = New System.Drawing.Point(338, 424)
        Me.txtInvest.MaxLength = 50
        Me.txtInvest.Name = "txtInvest"
        Me.txtInvest.Size = New System.Drawing.Size(222, 27)
        Me.txtInvest.TabIndex = 146
        Me.txtInvest.Text = "Investigation"
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label7.BackColor = System.Drawing.Color.Teal
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(338, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(323, 25)
        Me.Label7.TabIndex = 149
        Me.Label7.Text = "INVESTIGATION"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdInvest
        '
        Me.cmdInvest.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdInvest.BackColor = System.Drawing.Color.Transparent
        Me.cmdInvest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInvest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInvest.Location = New System.Drawing.Point(566, 421)
        Me.cmdInvest.Name = "cmdInvest"
        Me.cmdInvest.Size = New System.Drawing.Size(95, 31)
        Me.cmdInvest.TabIndex = 147
        Me.cmdInvest.TabStop = False
        Me.cmdInvest.Text = "Add"
        Me.cmdInvest.UseVisualStyleBackColor = False
        '
        'dgInvest
        '
        Me.dgInvest.AllowUserToAddRows = False
        Me.dgInvest.AllowUserToDeleteRows = False
        Me.dgInvest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgInvest.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgInvest.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgInvest.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgInvest.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgInvest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgInvest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn7, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInvest.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgInvest.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgInvest.EnableHeadersVisualStyles = False
        Me.dgInvest.Location = New System.Drawing.Point(338, 27)
        Me.dgInvest.MultiSelect = False
        Me.dgInvest.Name = "dgInvest"
        Me.dgInvest.ReadOnly = True
        Me.dgInvest.RowHeadersVisible = False
        Me.dgInvest.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgInvest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInvest.Size = New System.Drawing.Size(323, 391)
        Me.dgInvest.TabIndex = 148
        Me.dgInvest.TabStop = False
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn7.HeaderText = "Delete"
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Investigation"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 250
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage3.Controls.Add(Me.txtDiaReg)
        Me.TabPage3.Controls.Add(Me.lblDiaReg)
        Me.TabPage3.Controls.Add(Me.cmdDiaReg)
        Me.TabPage3.Controls.Add(Me.dgDiaReg)
        Me.TabPage3.Controls.Add(Me.txtDia)
        Me.TabPage3.Controls.Add(Me.lblDiaVal)
        Me.TabPage3.Controls.Add(Me.cmdDia)
        Me.TabPage3.Controls.Add(Me.dgDia)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(998, 454)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Diagnosis"
        '
        'txtDiaReg
        '
        Me.txtDiaReg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDiaReg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDiaReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaReg.Location = New System.Drawing.Point(172, 423)
        Me.txtDiaReg.MaxLength = 50
        Me.txtDiaReg.Name = "txtDiaReg"
        Me.txtDiaReg.Size = New System.Drawing.Size(222, 27)
        Me.txtDiaReg.TabIndex = 11
        Me.txtDiaReg.Text = "Region"
        '
        'lblDiaReg
        '
        Me.lblDiaReg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDiaReg.BackColor = System.Drawing.Color.Teal
        Me.lblDiaReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaReg.ForeColor = System.Drawing.Color.White
        Me.lblDiaReg.Location = New System.Drawing.Point(172, 1)
        Me.lblDiaReg.Name = "lblDiaReg"
        Me.lblDiaReg.Size = New System.Drawing.Size(323, 25)
        Me.lblDiaReg.TabIndex = 144
        Me.lblDiaReg.Text = "DIAGNOSIS REGION"
        Me.lblDiaReg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDiaReg
        '
        Me.cmdDiaReg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiaReg.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiaReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiaReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiaReg.Location = New System.Drawing.Point(400, 420)
        Me.cmdDiaReg.Name = "cmdDiaReg"
        Me.cmdDiaReg.Size = New System.Drawing.Size(95, 31)
        Me.cmdDiaReg.TabIndex = 12
        Me.cmdDiaReg.TabStop = False
        Me.cmdDiaReg.Text = "Add"
        Me.cmdDiaReg.UseVisualStyleBackColor = False
        '
        'dgDiaReg
        '
        Me.dgDiaReg.AllowUserToAddRows = False
        Me.dgDiaReg.AllowUserToDeleteRows = False
        Me.dgDiaReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDiaReg.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgDiaReg.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgDiaReg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgDiaReg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDiaReg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDiaReg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn6, Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDiaReg.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgDiaReg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgDiaReg.EnableHeadersVisualStyles = False
        Me.dgDiaReg.Location = New System.Drawing.Point(172, 26)
        Me.dgDiaReg.MultiSelect = False
        Me.dgDiaReg.Name = "dgDiaReg"
        Me.dgDiaReg.ReadOnly = True
        Me.dgDiaReg.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDiaReg.RowHeadersVisible = False
        Me.dgDiaReg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDiaReg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDiaReg.Size = New System.Drawing.Size(323, 390)
        Me.dgDiaReg.TabIndex = 142
        Me.dgDiaReg.TabStop = False
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn6.HeaderText = "Delete"
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.ReadOnly = True
        Me.DataGridViewButtonColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Diagnosis Region"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 250
        '
        'txtDia
        '
        Me.txtDia.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDia.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDia.Location = New System.Drawing.Point(501, 423)
        Me.txtDia.MaxLength = 50
        Me.txtDia.Name = "txtDia"
        Me.txtDia.Size = New System.Drawing.Size(222, 27)
        Me.txtDia.TabIndex = 13
        Me.txtDia.Text = "Value"
        '
        'lblDiaVal
        '
        Me.lblDiaVal.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDiaVal.BackColor = System.Drawing.Color.Teal
        Me.lblDiaVal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaVal.ForeColor = System.Drawing.Color.White
        Me.lblDiaVal.Location = New System.Drawing.Point(501, 1)
        Me.lblDiaVal.Name = "lblDiaVal"
        Me.lblDiaVal.Size = New System.Drawing.Size(323, 25)
        Me.lblDiaVal.TabIndex = 140
        Me.lblDiaVal.Text = "DIAGNOSIS VALUE"
        Me.lblDiaVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdDia
        '
        Me.cmdDia.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDia.BackColor = System.Drawing.Color.Transparent
        Me.cmdDia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDia.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDia.Location = New System.Drawing.Point(729, 420)
        Me.cmdDia.Name = "cmdDia"
        Me.cmdDia.Size = New System.Drawing.Size(95, 31)
        Me.cmdDia.TabIndex = 14
        Me.cmdDia.TabStop = False
        Me.cmdDia.Text = "Add"
        Me.cmdDia.UseVisualStyleBackColor = False
        '
        'dgDia
        '
        Me.dgDia.AllowUserToAddRows = False
        Me.dgDia.AllowUserToDeleteRows = False
        Me.dgDia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDia.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgDia.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgDia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgDia.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn4, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDia.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgDia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgDia.EnableHeadersVisualStyles = False
        Me.dgDia.Location = New System.Drawing.Point(501, 26)
        Me.dgDia.MultiSelect = False
        Me.dgDia.Name = "dgDia"
        Me.dgDia.ReadOnly = True
        Me.dgDia.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDia.RowHeadersVisible = False
        Me.dgDia.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDia.Size = New System.Drawing.Size(323, 390)
        Me.dgDia.TabIndex = 138
        Me.dgDia.TabStop = False
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn4.HeaderText = "Delete"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.ReadOnly = True
        Me.DataGridViewButtonColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Diagnosis Value"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 250
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage7.Controls.Add(Me.txtCase)
        Me.TabPage7.Controls.Add(Me.Label5)
        Me.TabPage7.Controls.Add(Me.cmdCase)
        Me.TabPage7.Controls.Add(Me.dgCase)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(998, 454)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Case"
        '
        'txtCase
        '
        Me.txtCase.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtCase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCase.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCase.Location = New System.Drawing.Point(338, 424)
        Me.txtCase.MaxLength = 50
        Me.txtCase.Name = "txtCase"
        Me.txtCase.Size = New System.Drawing.Size(222, 27)
        Me.txtCase.TabIndex = 154
        Me.txtCase.Text = "Case"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.BackColor = System.Drawing.Color.Teal
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(338, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(323, 25)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "CASE"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdCase
        '
        Me.cmdCase.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCase.BackColor = System.Drawing.Color.Transparent
        Me.cmdCase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCase.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCase.Location = New System.Drawing.Point(566, 421)
        Me.cmdCase.Name = "cmdCase"
        Me.cmdCase.Size = New System.Drawing.Size(95, 31)
        Me.cmdCase.TabIndex = 155
        Me.cmdCase.TabStop = False
        Me.cmdCase.Text = "Add"
        Me.cmdCase.UseVisualStyleBackColor = False
        '
        'dgCase
        '
        Me.dgCase.AllowUserToAddRows = False
        Me.dgCase.AllowUserToDeleteRows = False
        Me.dgCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgCase.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgCase.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgCase.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgCase.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCase.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCase.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn11, Me.DataGridViewTextBoxColumn11})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCase.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgCase.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgCase.EnableHeadersVisualStyles = False
        Me.dgCase.Location = New System.Drawing.Point(338, 27)
        Me.dgCase.MultiSelect = False
        Me.dgCase.Name = "dgCase"
        Me.dgCase.ReadOnly = True
        Me.dgCase.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCase.RowHeadersVisible = False
        Me.dgCase.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgCase.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCase.Size = New System.Drawing.Size(323, 391)
        Me.dgCase.TabIndex = 156
        Me.dgCase.TabStop = False
        '
        'DataGridViewButtonColumn11
        '
        Me.DataGridViewButtonColumn11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn11.HeaderText = "Delete"
        Me.DataGridViewButtonColumn11.Name = "DataGridViewButtonColumn11"
        Me.DataGridViewButtonColumn11.ReadOnly = True
        Me.DataGridViewButtonColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Case"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 250
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage1.Controls.Add(Me.txtTrtAppLimit)
        Me.TabPage1.Controls.Add(Me.txtTrtApp)
        Me.TabPage1.Controls.Add(Me.txtTrtDone)
        Me.TabPage1.Controls.Add(Me.txtTrtPlan)
        Me.TabPage1.Controls.Add(Me.cmdTrtDone)
        Me.TabPage1.Controls.Add(Me.lblFeesTotBar)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmdTrtPlan)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.dgTrtDone)
        Me.TabPage1.Controls.Add(Me.cmdTrtApp)
        Me.TabPage1.Controls.Add(Me.dgTrtApp)
        Me.TabPage1.Controls.Add(Me.dgTrtPlan)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(998, 454)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Treatment"
        '
        'txtTrtAppLimit
        '
        Me.txtTrtAppLimit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtTrtAppLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTrtAppLimit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrtAppLimit.Location = New System.Drawing.Point(153, 424)
        Me.txtTrtAppLimit.MaxLength = 50
        Me.txtTrtAppLimit.Name = "txtTrtAppLimit"
        Me.txtTrtAppLimit.Size = New System.Drawing.Size(73, 27)
        Me.txtTrtAppLimit.TabIndex = 139
        Me.txtTrtAppLimit.TabStop = False
        Me.txtTrtAppLimit.Text = "Limit"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage8.Controls.Add(Me.txtFrequency)
        Me.TabPage8.Controls.Add(Me.Label6)
        Me.TabPage8.Controls.Add(Me.cmdFrequency)
        Me.TabPage8.Controls.Add(Me.dgFrequency)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(998, 454)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Medicine"
        '
        'txtFrequency
        '
        Me.txtFrequency.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFrequency.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.Location = New System.Drawing.Point(338, 424)
        Me.txtFrequency.MaxLength = 20
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(222, 27)
        Me.txtFrequency.TabIndex = 154
        Me.txtFrequency.Text = "Frequency"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.Teal
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(338, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(323, 25)
        Me.Label6.TabIndex = 157
        Me.Label6.Text = "FREQUENCY"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdFrequency
        '
        Me.cmdFrequency.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdFrequency.BackColor = System.Drawing.Color.Transparent
        Me.cmdFrequency.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFrequency.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFrequency.Location = New System.Drawing.Point(566, 421)
        Me.cmdFrequency.Name = "cmdFrequency"
        Me.cmdFrequency.Size = New System.Drawing.Size(95, 31)
        Me.cmdFrequency.TabIndex = 155
        Me.cmdFrequency.TabStop = False
        Me.cmdFrequency.Text = "Add"
        Me.cmdFrequency.UseVisualStyleBackColor = False
        '
        'dgFrequency
        '
        Me.dgFrequency.AllowUserToAddRows = False
        Me.dgFrequency.AllowUserToDeleteRows = False
        Me.dgFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgFrequency.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgFrequency.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgFrequency.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgFrequency.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFrequency.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgFrequency.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn12, Me.DataGridViewTextBoxColumn12})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFrequency.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgFrequency.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgFrequency.EnableHeadersVisualStyles = False
        Me.dgFrequency.Location = New System.Drawing.Point(338, 27)
        Me.dgFrequency.MultiSelect = False
        Me.dgFrequency.Name = "dgFrequency"
        Me.dgFrequency.ReadOnly = True
        Me.dgFrequency.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFrequency.RowHeadersVisible = False
        Me.dgFrequency.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgFrequency.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFrequency.Size = New System.Drawing.Size(323, 391)
        Me.dgFrequency.TabIndex = 156
        Me.dgFrequency.TabStop = False
        '
        'DataGridViewButtonColumn12
        '
        Me.DataGridViewButtonColumn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn12.HeaderText = "Delete"
        Me.DataGridViewButtonColumn12.Name = "DataGridViewButtonColumn12"
        Me.DataGridViewButtonColumn12.ReadOnly = True
        Me.DataGridViewButtonColumn12.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Frequency"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 250
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage5.Controls.Add(Me.txtInstruct)
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.cmdInstruct)
        Me.TabPage5.Controls.Add(Me.dgInstruct)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(998, 454)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Instruction"
        '
        'txtInstruct
        '
        Me.txtInstruct.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtInstruct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInstruct.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstruct.Location = New System.Drawing.Point(338, 424)
        Me.txtInstruct.MaxLength = 50
        Me.txtInstruct.Name = "txtInstruct"
        Me.txtInstruct.Size = New System.Drawing.Size(222, 27)
        Me.txtInstruct.TabIndex = 150
        Me.txtInstruct.Text = "Instruction"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.BackColor = System.Drawing.Color.Teal
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(338, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(323, 25)
        Me.Label8.TabIndex = 153
        Me.Label8.Text = "INSTRUCTION"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdInstruct
        '
        Me.cmdInstruct.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdInstruct.BackColor = System.Drawing.Color.Transparent
        Me.cmdInstruct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInstruct.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstruct.Location = New System.Drawing.Point(566, 421)
        Me.cmdInstruct.Name = "cmdInstruct"
        Me.cmdInstruct.Size = New System.Drawing.Size(95, 31)
        Me.cmdInstruct.TabIndex = 151
        Me.cmdInstruct.TabStop = False
        Me.cmdInstruct.Text = "Add"
        Me.cmdInstruct.UseVisualStyleBackColor = False
        '
        'dgInstruct
        '
        Me.dgInstruct.AllowUserToAddRows = False
        Me.dgInstruct.AllowUserToDeleteRows = False
        Me.dgInstruct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgInstruct.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgInstruct.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgInstruct.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgInstruct.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgInstruct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgInstruct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn8, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInstruct.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgInstruct.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgInstruct.EnableHeadersVisualStyles = False
        Me.dgInstruct.Location = New System.Drawing.Point(338, 27)
        Me.dgInstruct.MultiSelect = False
        Me.dgInstruct.Name = "dgInstruct"
        Me.dgInstruct.ReadOnly = True
        Me.dgInstruct.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgInstruct.RowHeadersVisible = False
        Me.dgInstruct.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgInstruct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInstruct.Size = New System.Drawing.Size(323, 391)
        Me.dgInstruct.TabIndex = 152
        Me.dgInstruct.TabStop = False
        '
        'DataGridViewButtonColumn8
        '
        Me.DataGridViewButtonColumn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn8.HeaderText = "Delete"
        Me.DataGridViewButtonColumn8.Name = "DataGridViewButtonColumn8"
        Me.DataGridViewButtonColumn8.ReadOnly = True
        Me.DataGridViewButtonColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Instruction"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 250
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPage6.Controls.Add(Me.txtAddress)
        Me.TabPage6.Controls.Add(Me.txtShortName)
        Me.TabPage6.Controls.Add(Me.Label9)
        Me.TabPage6.Controls.Add(Me.cmdAddress)
        Me.TabPage6.Controls.Add(Me.dgAddress)
        Me.TabPage6.Controls.Add(Me.txtReview)
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.cmdReview)
        Me.TabPage6.Controls.Add(Me.dgReview)
        Me.TabPage6.Controls.Add(Me.txtComplaint)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.cmdComplaint)
        Me.TabPage6.Controls.Add(Me.dgComplaint)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(998, 454)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Patient"
        '
        'txtAddress
        '
        Me.txtAddress.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(664, 371)
        Me.txtAddress.MaxLength = 50
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(222, 80)
        Me.txtAddress.TabIndex = 157
        Me.txtAddress.Text = "Address"
        '
        'txtShortName
        '
        Me.txtShortName.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtShortName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShortName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortName.Location = New System.Drawing.Point(664, 338)
        Me.txtShortName.MaxLength = 20
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(222, 27)
        Me.txtShortName.TabIndex = 153
        Me.txtShortName.Text = "Short Name"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label9.BackColor = System.Drawing.Color.Teal
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(664, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(304, 25)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "ADDRESS"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdAddress
        '
        Me.cmdAddress.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddress.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddress.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddress.Location = New System.Drawing.Point(892, 371)
        Me.cmdAddress.Name = "cmdAddress"
        Me.cmdAddress.Size = New System.Drawing.Size(76, 80)
        Me.cmdAddress.TabIndex = 154
        Me.cmdAddress.TabStop = False
        Me.cmdAddress.Text = "Add"
        Me.cmdAddress.UseVisualStyleBackColor = False
        '
        'dgAddress
        '
        Me.dgAddress.AllowUserToAddRows = False
        Me.dgAddress.AllowUserToDeleteRows = False
        Me.dgAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAddress.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgAddress.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgAddress.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgAddress.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn13, Me.Column3, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAddress.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgAddress.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgAddress.EnableHeadersVisualStyles = False
        Me.dgAddress.Location = New System.Drawing.Point(664, 27)
        Me.dgAddress.MultiSelect = False
        Me.dgAddress.Name = "dgAddress"
        Me.dgAddress.ReadOnly = True
        Me.dgAddress.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAddress.RowHeadersVisible = False
        Me.dgAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgAddress.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAddress.Size = New System.Drawing.Size(304, 305)
        Me.dgAddress.TabIndex = 155
        Me.dgAddress.TabStop = False
        '
        'DataGridViewButtonColumn13
        '
        Me.DataGridViewButtonColumn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn13.HeaderText = "Delete"
        Me.DataGridViewButtonColumn13.Name = "DataGridViewButtonColumn13"
        Me.DataGridViewButtonColumn13.ReadOnly = True
        Me.DataGridViewButtonColumn13.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "Short Name"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Address"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 150
        '
        'txtReview
        '
        Me.txtReview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtReview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReview.Location = New System.Drawing.Point(29, 424)
        Me.txtReview.MaxLength = 30
        Me.txtReview.Name = "txtReview"
        Me.txtReview.Size = New System.Drawing.Size(222, 27)
        Me.txtReview.TabIndex = 145
        Me.txtReview.Text = "Review"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.BackColor = System.Drawing.Color.Teal
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(29, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 25)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "SYSTEMIC REVIEW"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdReview
        '
        Me.cmdReview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdReview.BackColor = System.Drawing.Color.Transparent
        Me.cmdReview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReview.Location = New System.Drawing.Point(257, 421)
        Me.cmdReview.Name = "cmdReview"
        Me.cmdReview.Size = New System.Drawing.Size(76, 31)
        Me.cmdReview.TabIndex = 146
        Me.cmdReview.TabStop = False
        Me.cmdReview.Text = "Add"
        Me.cmdReview.UseVisualStyleBackColor = False
        '
        'dgReview
        '
        Me.dgReview.AllowUserToAddRows = False
        Me.dgReview.AllowUserToDeleteRows = False
        Me.dgReview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgReview.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgReview.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgReview.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgReview.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgReview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgReview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn9, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgReview.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgReview.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgReview.EnableHeadersVisualStyles = False
        Me.dgReview.Location = New System.Drawing.Point(29, 27)
        Me.dgReview.MultiSelect = False
        Me.dgReview.Name = "dgReview"
        Me.dgReview.ReadOnly = True
        Me.dgReview.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgReview.RowHeadersVisible = False
        Me.dgReview.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgReview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgReview.Size = New System.Drawing.Size(304, 390)
        Me.dgReview.TabIndex = 151
        Me.dgReview.TabStop = False
        '
        'DataGridViewButtonColumn9
        '
        Me.DataGridViewButtonColumn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn9.HeaderText = "Delete"
        Me.DataGridViewButtonColumn9.Name = "DataGridViewButtonColumn9"
        Me.DataGridViewButtonColumn9.ReadOnly = True
        Me.DataGridViewButtonColumn9.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Review"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 230
        '
        'txtComplaint
        '
        Me.txtComplaint.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtComplaint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComplaint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComplaint.Location = New System.Drawing.Point(346, 424)
        Me.txtComplaint.MaxLength = 50
        Me.txtComplaint.Name = "txtComplaint"
        Me.txtComplaint.Size = New System.Drawing.Size(222, 27)
        Me.txtComplaint.TabIndex = 147
        Me.txtComplaint.Text = "Complaint"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.Teal
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(346, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(304, 25)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "CHIEF COMPLAINT"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdComplaint
        '
        Me.cmdComplaint.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdComplaint.BackColor = System.Drawing.Color.Transparent
        Me.cmdComplaint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdComplaint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComplaint.Location = New System.Drawing.Point(574, 421)
        Me.cmdComplaint.Name = "cmdComplaint"
        Me.cmdComplaint.Size = New System.Drawing.Size(76, 31)
        Me.cmdComplaint.TabIndex = 148
        Me.cmdComplaint.TabStop = False
        Me.cmdComplaint.Text = "Add"
        Me.cmdComplaint.UseVisualStyleBackColor = False
        '
        'dgComplaint
        '
        Me.dgComplaint.AllowUserToAddRows = False
        Me.dgComplaint.AllowUserToDeleteRows = False
        Me.dgComplaint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgComplaint.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgComplaint.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgComplaint.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgComplaint.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgComplaint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgComplaint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn10, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgComplaint.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgComplaint.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgComplaint.EnableHeadersVisualStyles = False
        Me.dgComplaint.Location = New System.Drawing.Point(346, 27)
        Me.dgComplaint.MultiSelect = False
        Me.dgComplaint.Name = "dgComplaint"
        Me.dgComplaint.ReadOnly = True
        Me.dgComplaint.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgComplaint.RowHeadersVisible = False
        Me.dgComplaint.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgComplaint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgComplaint.Size = New System.Drawing.Size(304, 390)
        Me.dgComplaint.TabIndex = 149
        Me.dgComplaint.TabStop = False
        '
        'DataGridViewButtonColumn10
        '
        Me.DataGridViewButtonColumn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn10.HeaderText = "Delete"
        Me.DataGridViewButtonColumn10.Name = "DataGridViewButtonColumn10"
        Me.DataGridViewButtonColumn10.ReadOnly = True
        Me.DataGridViewButtonColumn10.Width = 50
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Complaint"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 230
        '
        'CmdRefresh
        '
        Me.CmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.CmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Location = New System.Drawing.Point(43, 0)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(99, 38)
        Me.CmdRefresh.TabIndex = 140
        Me.CmdRefresh.TabStop = False
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn5.HeaderText = "Delete"
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.ReadOnly = True
        Me.DataGridViewButtonColumn5.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Observation Region"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 250
        '
        'Column13
        '
        Me.Column13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column13.HeaderText = "Delete"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 45
        '
        'Column14
        '
        Me.Column14.HeaderText = "Treatment"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "Limit"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 60
        '
        'TemplateEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1003, 546)
        Me.Controls.Add(Me.CmdRefresh)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "TemplateEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TEMPLATES"
        CType(Me.dgTrtApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTrtPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTrtDone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgObsReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgObs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgInvest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgDiaReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.dgCase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.dgFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgInstruct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.dgAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgReview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgComplaint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
