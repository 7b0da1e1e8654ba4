Partial Class Checkup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblpid = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdObsAdd = New System.Windows.Forms.Button()
        Me.cmbObsValue = New System.Windows.Forms.ComboBox()
        Me.cmbObsReg = New System.Windows.Forms.ComboBox()
        Me.dgObserve = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdTrtDoneAdd = New System.Windows.Forms.Button()
        Me.cmbTrtDone = New System.Windows.Forms.ComboBox()
        Me.dgTrtDone = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdTrtPlanAdd = New System.Windows.Forms.Button()
        Me.cmbTrtPlan = New System.Windows.Forms.ComboBox()
        Me.dgTrtPlan = New System.Windows.Forms.DataGridView()
        Me.Column11 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbCheckup = New System.Windows.Forms.TabControl()
        Me.TabComplaint = New System.Windows.Forms.TabPage()
        Me.cmdComplaintSave = New System.Windows.Forms.Button()
        Me.cmdComplaintAdd = New System.Windows.Forms.Button()
        Me.chkComplaintAPQ = New System.Windows.Forms.CheckBox()
        Me.dgComplaint = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbComplaint = New System.Windows.Forms.ComboBox()
        Me.TabObs = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkObsAPQ = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabInvest = New System.Windows.Forms.TabPage()
        Me.cmdCam = New System.Windows.Forms.Button()
        Me.cmdInvestBrowse = New System.Windows.Forms.Button()
        Me.txtInvestNote = New System.Windows.Forms.TextBox()
        Me.cmdInvestAdd = New System.Windows.Forms.Button()
        Me.chkInvestAPQ = New System.Windows.Forms.CheckBox()
        Me.dgInvest = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbInvest = New System.Windows.Forms.ComboBox()
        Me.TabDia = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbDiaValue = New System.Windows.Forms.ComboBox()
        Me.chkDiaAPQ = New System.Windows.Forms.CheckBox()
        Me.cmdDiaAdd = New System.Windows.Forms.Button()
        Me.dgDiagnosis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbDiaReg = New System.Windows.Forms.ComboBox()
        Me.TabTrt = New System.Windows.Forms.TabPage()
        Me.TabTrtIn = New System.Windows.Forms.TabControl()
        Me.TabTrtPlan = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chkTrtPlanAPQ = New System.Windows.Forms.CheckBox()
        Me.TabTrtDone = New System.Windows.Forms.TabPage()
        Me.chkTrtDoneAPQ = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TabTrtData = New System.Windows.Forms.TabPage()
        Me.ChkTrtDataAPQ = New System.Windows.Forms.CheckBox()
        Me.cmdTrtDataAdd = New System.Windows.Forms.Button()
        Me.TxttrtData2 = New System.Windows.Forms.TextBox()
        Me.TxttrtData3 = New System.Windows.Forms.TextBox()
        Me.TxttrtData4 = New System.Windows.Forms.TextBox()
        Me.TxttrtData1 = New System.Windows.Forms.TextBox()
        Me.dgTrtData = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn8 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPresc = New System.Windows.Forms.TabPage()
        Me.chkCatMedicine = New System.Windows.Forms.CheckBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.cmbAfBf = New System.Windows.Forms.ComboBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.cmbMedPrd = New System.Windows.Forms.ComboBox()
        Me.txtMedQty = New System.Windows.Forms.TextBox()
        Me.txtMedRate = New System.Windows.Forms.TextBox()
        Me.TabPrescIn = New System.Windows.Forms.TabControl()
        Me.TabNewPresc = New System.Windows.Forms.TabPage()
        Me.chkPcrbFees = New System.Windows.Forms.CheckBox()
        Me.lblMedRate = New System.Windows.Forms.Label()
        Me.lblMedTotBar = New System.Windows.Forms.Label()
        Me.dgPrescribe = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabOldPresc = New System.Windows.Forms.TabPage()
        Me.dgOldPresc = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnOldPresc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtPcrbDur = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkPcrbAPQ = New System.Windows.Forms.CheckBox()
        Me.cmdMedAdd = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbCat = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.cmbGen = New System.Windows.Forms.ComboBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.cmbMed = New System.Windows.Forms.ComboBox()
        Me.TabOther = New System.Windows.Forms.TabPage()
        Me.cmdInstructAdd = New System.Windows.Forms.Button()
        Me.dgInstruct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkInstructAPQ = New System.Windows.Forms.CheckBox()
        Me.chkOtherAPQ = New System.Windows.Forms.CheckBox()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.cmbInstruct = New System.Windows.Forms.ComboBox()
        Me.TabFees = New System.Windows.Forms.TabPage()
        Me.TabFeesIn = New System.Windows.Forms.TabControl()
        Me.TabNewFees = New System.Windows.Forms.TabPage()
        Me.lblFeesTotal = New System.Windows.Forms.Label()
        Me.dgFees = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblFeesTotBar = New System.Windows.Forms.Label()
        Me.TabOldFees = New System.Windows.Forms.TabPage()
        Me.dgOldFees = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.cmbFeesParticulars = New System.Windows.Forms.ComboBox()
        Me.cmdPrintInvoice = New System.Windows.Forms.Button()
        Me.txtFeesAmount = New System.Windows.Forms.TextBox()
        Me.cmdFeesAdd = New System.Windows.Forms.Button()
        Me.TabCase = New System.Windows.Forms.TabPage()
        Me.dgCaseSum = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbRef = New System.Windows.Forms.ComboBox()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.TabTab = New System.Windows.Forms.TabControl()
        Me.TabPatient = New System.Windows.Forms.TabPage()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.cmbShortName = New System.Windows.Forms.ComboBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.dtDOB = New System.Windows.Forms.DateTimePicker()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.cmbsex = New System.Windows.Forms.ComboBox()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.cmbPGroup = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPrimaryContactNumber = New System.Windows.Forms.TextBox()
        Me.txtadd = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtph = New System.Windows.Forms.TextBox()
        Me.txtage = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CmdAppoint = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSavePic = New System.Windows.Forms.Button()
        Me.picPat = New System.Windows.Forms.PictureBox()
        Me.TabReview = New System.Windows.Forms.TabPage()
        Me.dgReview = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdReviewSave = New System.Windows.Forms.Button()
        Me.cmdReviewAdd = New System.Windows.Forms.Button()
        Me.chkReviewAPQ = New System.Windows.Forms.CheckBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.cmbReview = New System.Windows.Forms.ComboBox()
        Me.TabAllergy = New System.Windows.Forms.TabPage()
        Me.dgAllergy = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn10 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAllergySave = New System.Windows.Forms.Button()
        Me.cmdAllergyAdd = New System.Windows.Forms.Button()
        Me.chkAllergyAPQ = New System.Windows.Forms.CheckBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.cmbAllergy = New System.Windows.Forms.ComboBox()
        Me.TabNote = New System.Windows.Forms.TabPage()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.TabTeeth = New System.Windows.Forms.TabPage()
        Me.dgTeeth = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column22 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cmdEGA = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdEDDCalculate = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.dtLMP = New System.Windows.Forms.DateTimePicker()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.dtEDD = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdSaveApp = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdSavePrint = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.dgDateTime = New System.Windows.Forms.DataGridView()
        Me.ColumnDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.chkPPreview = New System.Windows.Forms.CheckBox()
        Me.grpCam = New System.Windows.Forms.GroupBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.cmbCams = New System.Windows.Forms.ComboBox()
        Me.imgChkPic = New System.Windows.Forms.PictureBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdCamCapture = New System.Windows.Forms.Button()
        Me.lblCam = New System.Windows.Forms.Label()
        Me.imgPatPic = New System.Windows.Forms.PictureBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdMedCerti = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.tmCTime = New System.Windows.Forms.DateTimePicker()
        Me.dgCaseList = New System.Windows.Forms.DataGridView()
        Me.Column38 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GrpCaseCheckup = New System.Windows.Forms.GroupBox()
        Me.tabCaseCheckup = New System.Windows.Forms.TabControl()
        Me.TabCaseList = New System.Windows.Forms.TabPage()
        Me.tabCheckup = New System.Windows.Forms.TabPage()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.cmbCaseTopic = New System.Windows.Forms.ComboBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.ChkTrtDoctorAPQ = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtTrtDoctor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OpenImg = New System.Windows.Forms.OpenFileDialog()
        Me.dgAdd = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDeduct = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgObserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTrtDone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgTrtPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbCheckup.SuspendLayout()
        Me.TabComplaint.SuspendLayout()
        CType(Me.dgComplaint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabObs.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabInvest.SuspendLayout()
        CType(Me.dgInvest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabDia.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dgDiagnosis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TabTrt.SuspendLayout()
        Me.TabTrtIn.SuspendLayout()
        Me.TabTrtPlan.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabTrtDone.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabTrtData.SuspendLayout()
        CType(Me.dgTrtData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPresc.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabPrescIn.SuspendLayout()
        Me.TabNewPresc.SuspendLayout()
        CType(Me.dgPrescribe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOldPresc.SuspendLayout()
        CType(Me.dgOldPresc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabOther.SuspendLayout()
        CType(Me.dgInstruct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.TabFees.SuspendLayout()
        Me.TabFeesIn.SuspendLayout()
        Me.TabNewFees.SuspendLayout()
        CType(Me.dgFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOldFees.SuspendLayout()
        CType(Me.dgOldFees, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.TabCase.SuspendLayout()
        CType(Me.dgCaseSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabTab.SuspendLayout()
        Me.TabPatient.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.picPat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabReview.SuspendLayout()
        CType(Me.dgReview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.TabAllergy.SuspendLayout()
        CType(Me.dgAllergy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        Me.TabNote.SuspendLayout()
        Me.TabTeeth.SuspendLayout()
        CType(Me.dgTeeth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        CType(Me.dgDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCam.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.imgChkPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPatPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgCaseList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCaseCheckup.SuspendLayout()
        Me.tabCaseCheckup.SuspendLayout()
        Me.TabCaseList.SuspendLayout()
        Me.tabCheckup.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblpid
        '
        Me.lblpid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblpid.BackColor = System.Drawing.Color.White
        Me.lblpid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpid.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblpid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblpid.Location = New System.Drawing.Point(126, 2)
        Me.lblpid.Name = "lblpid"
        Me.lblpid.Size = New System.Drawing.Size(107, 26)
        Me.lblpid.TabIndex = 16
        Me.lblpid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label6.Location = New System.Drawing.Point(54, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 18)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Address :"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label5.Location = New System.Drawing.Point(2, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Contact Number :"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(43, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 18)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Patient ID :"
        '
        'cmdObsAdd
        '
        Me.cmdObsAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdObsAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdObsAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdObsAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdObsAdd.Location = New System.Drawing.Point(573, 172)
        Me.cmdObsAdd.Name = "cmdObsAdd"
        Me.cmdObsAdd.Size = New System.Drawing.Size(95, 31)
        Me.cmdObsAdd.TabIndex = 2
        Me.cmdObsAdd.TabStop = False
        Me.cmdObsAdd.Text = "Add"
        Me.cmdObsAdd.UseVisualStyleBackColor = False
        '
        'cmbObsValue
        '
        Me.cmbObsValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbObsValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbObsValue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbObsValue.FormattingEnabled = True
        Me.cmbObsValue.Location = New System.Drawing.Point(0, 0)
        Me.cmbObsValue.MaxLength = 50
        Me.cmbObsValue.Name = "cmbObsValue"
        Me.cmbObsValue.Size = New System.Drawing.Size(244, 27)
        Me.cmbObsValue.TabIndex = 1
        Me.cmbObsValue.TabStop = False
        Me.cmbObsValue.Text = "Observation"
        '
        'cmbObsReg
        '
        Me.cmbObsReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbObsReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbObsReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbObsReg.FormattingEnabled = True
        Me.cmbObsReg.Location = New System.Drawing.Point(0, 0)
        Me.cmbObsReg.MaxLength = 50
        Me.cmbObsReg.Name = "cmbObsReg"
        Me.cmbObsReg.Size = New System.Drawing.Size(244, 27)
        Me.cmbObsReg.TabIndex = 0
        Me.cmbObsReg.Text = "Region"
        '
        'dgObserve
        '
        Me.dgObserve.AllowUserToAddRows = False
        Me.dgObserve.AllowUserToDeleteRows = False
        Me.dgObserve.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgObserve.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgObserve.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgObserve.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgObserve.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgObserve.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgObserve.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10})
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle54.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle54.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle54.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle54.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle54.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgObserve.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgObserve.EnableHeadersVisualStyles = False
        Me.dgObserve.Location = New System.Drawing.Point(13, -2)
        Me.dgObserve.MultiSelect = False
        Me.dgObserve.Name = "dgObserve"
        Me.dgObserve.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgObserve.RowHeadersVisible = False
        Me.dgObserve.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgObserve.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgObserve.Size = New System.Drawing.Size(655, 170)
        Me.dgObserve.TabIndex = 0
        Me.dgObserve.TabStop = False
        '
        'Column8
        '
        Me.Column8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column8.HeaderText = "Delete"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 75
        '
        'Column9
        '
        Me.Column9.HeaderText = "Region"
        Me.Column9.MaxInputLength = 50
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 275
        '
        'Column10
        '
        Me.Column10.HeaderText = "Observation"
        Me.Column10.MaxInputLength = 50
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 275
        '
        'cmdTrtDoneAdd
        '
        Me.cmdTrtDoneAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtDoneAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtDoneAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtDoneAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtDoneAdd.Location = New System.Drawing.Point(187, 135)
        Me.cmdTrtDoneAdd.Name = "cmdTrtDoneAdd"
        Me.cmdTrtDoneAdd.Size = New System.Drawing.Size(95, 31)
        Me.cmdTrtDoneAdd.TabIndex = 23
        Me.cmdTrtDoneAdd.TabStop = False
        Me.cmdTrtDoneAdd.Text = "Add"
        Me.cmdTrtDoneAdd.UseVisualStyleBackColor = False
        '
        'cmbTrtDone
        '
        Me.cmbTrtDone.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmbTrtDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTrtDone.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrtDone.FormattingEnabled = True
        Me.cmbTrtDone.Location = New System.Drawing.Point(0, 0)
        Me.cmbTrtDone.MaxLength = 50
        Me.cmbTrtDone.Name = "cmbTrtDone"
        Me.cmbTrtDone.Size = New System.Drawing.Size(223, 27)
        Me.cmbTrtDone.TabIndex = 0
        Me.cmbTrtDone.Text = "Treatment Done"
        '
        'dgTrtDone
        '
        Me.dgTrtDone.AllowUserToAddRows = False
        Me.dgTrtDone.AllowUserToDeleteRows = False
        Me.dgTrtDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtDone.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgTrtDone.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtDone.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtDone.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgTrtDone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtDone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.Column14})
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle55.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle55.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle55.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle55.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle55.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle55.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtDone.DefaultCellStyle = DataGridViewCellStyle55
        Me.dgTrtDone.EnableHeadersVisualStyles = False
        Me.dgTrtDone.Location = New System.Drawing.Point(349, -1)
        Me.dgTrtDone.MultiSelect = False
        Me.dgTrtDone.Name = "dgTrtDone"
        Me.dgTrtDone.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgTrtDone.RowHeadersVisible = False
        Me.dgTrtDone.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtDone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtDone.Size = New System.Drawing.Size(327, 212)
        Me.dgTrtDone.TabIndex = 4
        Me.dgTrtDone.TabStop = False
        '
        'Column13
        '
        Me.Column13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column13.HeaderText = "Delete"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 75
        '
        'Column14
        '
        Me.Column14.HeaderText = "Treatment Done"
        Me.Column14.MaxInputLength = 50
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 225
        '
        'cmdTrtPlanAdd
        '
        Me.cmdTrtPlanAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtPlanAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtPlanAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtPlanAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtPlanAdd.Location = New System.Drawing.Point(187, 135)
        Me.cmdTrtPlanAdd.Name = "cmdTrtPlanAdd"
        Me.cmdTrtPlanAdd.Size = New System.Drawing.Size(95, 31)
        Me.cmdTrtPlanAdd.TabIndex = 20
        Me.cmdTrtPlanAdd.TabStop = False
        Me.cmdTrtPlanAdd.Text = "Add"
        Me.cmdTrtPlanAdd.UseVisualStyleBackColor = False
        '
        'cmbTrtPlan
        '
        Me.cmbTrtPlan.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmbTrtPlan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTrtPlan.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTrtPlan.FormattingEnabled = True
        Me.cmbTrtPlan.Location = New System.Drawing.Point(-1, 0)
        Me.cmbTrtPlan.MaxLength = 50
        Me.cmbTrtPlan.Name = "cmbTrtPlan"
        Me.cmbTrtPlan.Size = New System.Drawing.Size(224, 27)
        Me.cmbTrtPlan.TabIndex = 0
        Me.cmbTrtPlan.Text = "Treatment Plan"
        '
        'dgTrtPlan
        '
        Me.dgTrtPlan.AllowUserToAddRows = False
        Me.dgTrtPlan.AllowUserToDeleteRows = False
        Me.dgTrtPlan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtPlan.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgTrtPlan.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtPlan.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtPlan.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgTrtPlan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtPlan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column11, Me.Column12})
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle56.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle56.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtPlan.DefaultCellStyle = DataGridViewCellStyle56
        Me.dgTrtPlan.EnableHeadersVisualStyles = False
        Me.dgTrtPlan.Location = New System.Drawing.Point(349, -1)
        Me.dgTrtPlan.MultiSelect = False
        Me.dgTrtPlan.Name = "dgTrtPlan"
        Me.dgTrtPlan.RowHeadersVisible = False
        Me.dgTrtPlan.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtPlan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtPlan.Size = New System.Drawing.Size(327, 212)
        Me.dgTrtPlan.TabIndex = 22
        Me.dgTrtPlan.TabStop = False
        '
        'Column11
        '
        Me.Column11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column11.HeaderText = "Delete"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 75
        '
        'Column12
        '
        Me.Column12.HeaderText = "Treatment Plan"
        Me.Column12.MaxInputLength = 50
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 225
        '
        'tbCheckup
        '
        Me.tbCheckup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.tbCheckup.Controls.Add(Me.TabComplaint)
        Me.tbCheckup.Controls.Add(Me.TabObs)
        Me.tbCheckup.Controls.Add(Me.TabInvest)
        Me.tbCheckup.Controls.Add(Me.TabDia)
        Me.tbCheckup.Controls.Add(Me.TabTrt)
        Me.tbCheckup.Controls.Add(Me.TabPresc)
        Me.tbCheckup.Controls.Add(Me.TabOther)
        Me.tbCheckup.Controls.Add(Me.TabFees)
        Me.tbCheckup.Controls.Add(Me.TabCase)
        Me.tbCheckup.Font = New System.Drawing.Font("Calibri", 10.0!)
        Me.tbCheckup.Location = New System.Drawing.Point(356, 308)
        Me.tbCheckup.Name = "tbCheckup"
        Me.tbCheckup.SelectedIndex = 0
        Me.tbCheckup.Size = New System.Drawing.Size(688, 265)
        Me.tbCheckup.TabIndex = 150
        '
        'TabComplaint
        '
        Me.TabComplaint.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabComplaint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabComplaint.Controls.Add(Me.cmdComplaintSave)
        Me.TabComplaint.Controls.Add(Me.cmdComplaintAdd)
        Me.TabComplaint.Controls.Add(Me.chkComplaintAPQ)
        Me.TabComplaint.Controls.Add(Me.dgComplaint)
        Me.TabComplaint.Controls.Add(Me.Panel1)
        Me.TabComplaint.Location = New System.Drawing.Point(4, 24)
        Me.TabComplaint.Name = "TabComplaint"
        Me.TabComplaint.Padding = New System.Windows.Forms.Padding(3)
        Me.TabComplaint.Size = New System.Drawing.Size(680, 237)
        Me.TabComplaint.TabIndex = 3
        Me.TabComplaint.Text = "Chief Comp."
        '
        'cmdComplaintSave
        '
        Me.cmdComplaintSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdComplaintSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdComplaintSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdComplaintSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComplaintSave.Location = New System.Drawing.Point(183, 105)
        Me.cmdComplaintSave.Name = "cmdComplaintSave"
        Me.cmdComplaintSave.Size = New System.Drawing.Size(95, 32)
        Me.cmdComplaintSave.TabIndex = 2
        Me.cmdComplaintSave.Text = "Save"
        Me.cmdComplaintSave.UseVisualStyleBackColor = False
        '
        'cmdComplaintAdd
        '
        Me.cmdComplaintAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdComplaintAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdComplaintAdd.Enabled = False
        Me.cmdComplaintAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdComplaintAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdComplaintAdd.Location = New System.Drawing.Point(183, 67)
        Me.cmdComplaintAdd.Name = "cmdComplaintAdd"
        Me.cmdComplaintAdd.Size = New System.Drawing.Size(95, 32)
        Me.cmdComplaintAdd.TabIndex = 1
        Me.cmdComplaintAdd.TabStop = False
        Me.cmdComplaintAdd.Text = "Add"
        Me.cmdComplaintAdd.UseVisualStyleBackColor = False
        '
        'chkComplaintAPQ
        '
        Me.chkComplaintAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkComplaintAPQ.AutoSize = True
        Me.chkComplaintAPQ.Checked = True
        Me.chkComplaintAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkComplaintAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkComplaintAPQ.Location = New System.Drawing.Point(127, 162)
        Me.chkComplaintAPQ.Name = "chkComplaintAPQ"
        Me.chkComplaintAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkComplaintAPQ.TabIndex = 123
        Me.chkComplaintAPQ.TabStop = False
        Me.chkComplaintAPQ.Text = "Add To Print Queue"
        Me.chkComplaintAPQ.UseVisualStyleBackColor = True
        '
        'dgComplaint
        '
        Me.dgComplaint.AllowUserToAddRows = False
        Me.dgComplaint.AllowUserToDeleteRows = False
        Me.dgComplaint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgComplaint.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgComplaint.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgComplaint.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgComplaint.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgComplaint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgComplaint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn6, Me.DataGridViewTextBoxColumn10})
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle57.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle57.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle57.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle57.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle57.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgComplaint.DefaultCellStyle = DataGridViewCellStyle57
        Me.dgComplaint.EnableHeadersVisualStyles = False
        Me.dgComplaint.Location = New System.Drawing.Point(352, -2)
        Me.dgComplaint.MultiSelect = False
        Me.dgComplaint.Name = "dgComplaint"
        Me.dgComplaint.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgComplaint.RowHeadersVisible = False
        Me.dgComplaint.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgComplaint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgComplaint.Size = New System.Drawing.Size(327, 238)
        Me.dgComplaint.TabIndex = 127
        Me.dgComplaint.TabStop = False
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn6.HeaderText = "Delete"
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.Width = 75
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Chief Complaint"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 225
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbComplaint)
        Me.Panel1.Location = New System.Drawing.Point(46, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 29)
        Me.Panel1.TabIndex = 1
        Me.Panel1.TabStop = True
        '
        'cmbComplaint
        '
        Me.cmbComplaint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbComplaint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbComplaint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbComplaint.FormattingEnabled = True
        Me.cmbComplaint.Location = New System.Drawing.Point(0, 0)
        Me.cmbComplaint.MaxLength = 50
        Me.cmbComplaint.Name = "cmbComplaint"
        Me.cmbComplaint.Size = New System.Drawing.Size(231, 27)
        Me.cmbComplaint.TabIndex = 1
        Me.cmbComplaint.Text = "Chief Complaint"
        '
        'TabObs
        '
        Me.TabObs.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabObs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabObs.Controls.Add(Me.Panel2)
        Me.TabObs.Controls.Add(Me.chkObsAPQ)
        Me.TabObs.Controls.Add(Me.cmdObsAdd)
        Me.TabObs.Controls.Add(Me.dgObserve)
        Me.TabObs.Controls.Add(Me.Panel3)
        Me.TabObs.Location = New System.Drawing.Point(4, 24)
        Me.TabObs.Name = "TabObs"
        Me.TabObs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabObs.Size = New System.Drawing.Size(680, 237)
        Me.TabObs.TabIndex = 0
        Me.TabObs.Text = "Observation"
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbObsReg)
        Me.Panel2.Location = New System.Drawing.Point(69, 172)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(246, 29)
        Me.Panel2.TabIndex = 0
        Me.Panel2.TabStop = True
        '
        'chkObsAPQ
        '
        Me.chkObsAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkObsAPQ.AutoSize = True
        Me.chkObsAPQ.Checked = True
        Me.chkObsAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkObsAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkObsAPQ.Location = New System.Drawing.Point(517, 209)
        Me.chkObsAPQ.Name = "chkObsAPQ"
        Me.chkObsAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkObsAPQ.TabIndex = 3
        Me.chkObsAPQ.TabStop = False
        Me.chkObsAPQ.Text = "Add To Print Queue"
        Me.chkObsAPQ.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbObsValue)
        Me.Panel3.Location = New System.Drawing.Point(321, 172)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(246, 29)
        Me.Panel3.TabIndex = 1
        '
        'TabInvest
        '
        Me.TabInvest.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabInvest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabInvest.Controls.Add(Me.cmdCam)
        Me.TabInvest.Controls.Add(Me.cmdInvestBrowse)
        Me.TabInvest.Controls.Add(Me.txtInvestNote)
        Me.TabInvest.Controls.Add(Me.cmdInvestAdd)
        Me.TabInvest.Controls.Add(Me.chkInvestAPQ)
        Me.TabInvest.Controls.Add(Me.dgInvest)
        Me.TabInvest.Controls.Add(Me.Panel4)
        Me.TabInvest.Location = New System.Drawing.Point(4, 24)
        Me.TabInvest.Name = "TabInvest"
        Me.TabInvest.Size = New System.Drawing.Size(680, 237)
        Me.TabInvest.TabIndex = 5
        Me.TabInvest.Text = "Investigation"
        '
        'cmdCam
        '
        Me.cmdCam.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCam.BackColor = System.Drawing.Color.Transparent
        Me.cmdCam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCam.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCam.Location = New System.Drawing.Point(544, 175)
        Me.cmdCam.Name = "cmdCam"
        Me.cmdCam.Size = New System.Drawing.Size(52, 31)
        Me.cmdCam.TabIndex = 3
        Me.cmdCam.Tag = "Camera"
        Me.cmdCam.Text = "[]o[]"
        Me.cmdCam.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCam.UseVisualStyleBackColor = False
        '
        'cmdInvestBrowse
        '
        Me.cmdInvestBrowse.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdInvestBrowse.BackColor = System.Drawing.Color.Transparent
        Me.cmdInvestBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInvestBrowse.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInvestBrowse.Location = New System.Drawing.Point(506, 175)
        Me.cmdInvestBrowse.Name = "cmdInvestBrowse"
        Me.cmdInvestBrowse.Size = New System.Drawing.Size(34, 31)
        Me.cmdInvestBrowse.TabIndex = 2
        Me.cmdInvestBrowse.Text = "..."
        Me.cmdInvestBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdInvestBrowse.UseVisualStyleBackColor = False
        '
        'txtInvestNote
        '
        Me.txtInvestNote.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtInvestNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInvestNote.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvestNote.Location = New System.Drawing.Point(234, 175)
        Me.txtInvestNote.MaxLength = 300
        Me.txtInvestNote.Multiline = True
        Me.txtInvestNote.Name = "txtInvestNote"
        Me.txtInvestNote.Size = New System.Drawing.Size(269, 55)
        Me.txtInvestNote.TabIndex = 1
        Me.txtInvestNote.Text = "Note"
        '
        'cmdInvestAdd
        '
        Me.cmdInvestAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdInvestAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdInvestAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInvestAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInvestAdd.Location = New System.Drawing.Point(600, 175)
        Me.cmdInvestAdd.Name = "cmdInvestAdd"
        Me.cmdInvestAdd.Size = New System.Drawing.Size(68, 31)
        Me.cmdInvestAdd.TabIndex = 4
        Me.cmdInvestAdd.Text = "Add"
        Me.cmdInvestAdd.UseVisualStyleBackColor = False
        '
        'chkInvestAPQ
        '
        Me.chkInvestAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkInvestAPQ.AutoSize = True
        Me.chkInvestAPQ.Checked = True
        Me.chkInvestAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvestAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInvestAPQ.Location = New System.Drawing.Point(517, 209)
        Me.chkInvestAPQ.Name = "chkInvestAPQ"
        Me.chkInvestAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkInvestAPQ.TabIndex = 9
        Me.chkInvestAPQ.Text = "Add To Print Queue"
        Me.chkInvestAPQ.UseVisualStyleBackColor = True
        '
        'dgInvest
        '
        Me.dgInvest.AllowUserToAddRows = False
        Me.dgInvest.AllowUserToDeleteRows = False
        Me.dgInvest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgInvest.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgInvest.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgInvest.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgInvest.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgInvest.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgInvest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgInvest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.Column16, Me.Column15, Me.Column39})
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInvest.DefaultCellStyle = DataGridViewCellStyle58
        Me.dgInvest.EnableHeadersVisualStyles = False
        Me.dgInvest.Location = New System.Drawing.Point(13, -2)
        Me.dgInvest.MultiSelect = False
        Me.dgInvest.Name = "dgInvest"
        Me.dgInvest.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        Me.dgInvest.RowHeadersVisible = False
        Me.dgInvest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInvest.Size = New System.Drawing.Size(655, 172)
        Me.dgInvest.TabIndex = 1
        Me.dgInvest.TabStop = False
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn3.HeaderText = "Delete"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Width = 75
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Investigation"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 175
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 300
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 300
        '
        'Column16
        '
        Me.Column16.HeaderText = "RepLink"
        Me.Column16.Name = "Column16"
        Me.Column16.Visible = False
        '
        'Column15
        '
        Me.Column15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column15.HeaderText = "View"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 50
        '
        'Column39
        '
        Me.Column39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column39.HeaderText = "..."
        Me.Column39.Name = "Column39"
        Me.Column39.Width = 30
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbInvest)
        Me.Panel4.Location = New System.Drawing.Point(13, 175)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(220, 27)
        Me.Panel4.TabIndex = 0
        Me.Panel4.TabStop = True
        '
        'cmbInvest
        '
        Me.cmbInvest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInvest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
