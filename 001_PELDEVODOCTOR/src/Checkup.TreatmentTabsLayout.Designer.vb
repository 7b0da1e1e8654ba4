Partial Class Checkup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'cmbInvest
        '
        Me.cmbInvest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInvest.FormattingEnabled = True
        Me.cmbInvest.Location = New System.Drawing.Point(0, 0)
        Me.cmbInvest.MaxLength = 50
        Me.cmbInvest.Name = "cmbInvest"
        Me.cmbInvest.Size = New System.Drawing.Size(218, 27)
        Me.cmbInvest.TabIndex = 0
        Me.cmbInvest.Text = "Investigation"
        '
        'TabDia
        '
        Me.TabDia.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabDia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabDia.Controls.Add(Me.Panel6)
        Me.TabDia.Controls.Add(Me.chkDiaAPQ)
        Me.TabDia.Controls.Add(Me.cmdDiaAdd)
        Me.TabDia.Controls.Add(Me.dgDiagnosis)
        Me.TabDia.Controls.Add(Me.Panel5)
        Me.TabDia.Location = New System.Drawing.Point(4, 24)
        Me.TabDia.Name = "TabDia"
        Me.TabDia.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDia.Size = New System.Drawing.Size(680, 237)
        Me.TabDia.TabIndex = 1
        Me.TabDia.Text = "Diagnosis"
        '
        'Panel6
        '
        Me.Panel6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbDiaValue)
        Me.Panel6.Location = New System.Drawing.Point(321, 172)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(246, 29)
        Me.Panel6.TabIndex = 1
        '
        'cmbDiaValue
        '
        Me.cmbDiaValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDiaValue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDiaValue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiaValue.FormattingEnabled = True
        Me.cmbDiaValue.Location = New System.Drawing.Point(0, 0)
        Me.cmbDiaValue.MaxLength = 50
        Me.cmbDiaValue.Name = "cmbDiaValue"
        Me.cmbDiaValue.Size = New System.Drawing.Size(244, 27)
        Me.cmbDiaValue.TabIndex = 1
        Me.cmbDiaValue.TabStop = False
        Me.cmbDiaValue.Text = "Diagnosis"
        '
        'chkDiaAPQ
        '
        Me.chkDiaAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkDiaAPQ.AutoSize = True
        Me.chkDiaAPQ.Checked = True
        Me.chkDiaAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDiaAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkDiaAPQ.Location = New System.Drawing.Point(517, 209)
        Me.chkDiaAPQ.Name = "chkDiaAPQ"
        Me.chkDiaAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkDiaAPQ.TabIndex = 12
        Me.chkDiaAPQ.TabStop = False
        Me.chkDiaAPQ.Text = "Add To Print Queue"
        Me.chkDiaAPQ.UseVisualStyleBackColor = True
        '
        'cmdDiaAdd
        '
        Me.cmdDiaAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDiaAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdDiaAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDiaAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDiaAdd.Location = New System.Drawing.Point(573, 172)
        Me.cmdDiaAdd.Name = "cmdDiaAdd"
        Me.cmdDiaAdd.Size = New System.Drawing.Size(95, 31)
        Me.cmdDiaAdd.TabIndex = 11
        Me.cmdDiaAdd.TabStop = False
        Me.cmdDiaAdd.Text = "Add"
        Me.cmdDiaAdd.UseVisualStyleBackColor = False
        '
        'dgDiagnosis
        '
        Me.dgDiagnosis.AllowUserToAddRows = False
        Me.dgDiagnosis.AllowUserToDeleteRows = False
        Me.dgDiagnosis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDiagnosis.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgDiagnosis.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgDiagnosis.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgDiagnosis.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDiagnosis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDiagnosis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDiagnosis.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgDiagnosis.EnableHeadersVisualStyles = False
        Me.dgDiagnosis.Location = New System.Drawing.Point(13, -2)
        Me.dgDiagnosis.MultiSelect = False
        Me.dgDiagnosis.Name = "dgDiagnosis"
        Me.dgDiagnosis.RowHeadersVisible = False
        Me.dgDiagnosis.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgDiagnosis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDiagnosis.Size = New System.Drawing.Size(655, 170)
        Me.dgDiagnosis.TabIndex = 5
        Me.dgDiagnosis.TabStop = False
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn1.HeaderText = "Delete"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Region"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 275
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Diagnosis"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 275
        '
        'Panel5
        '
        Me.Panel5.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbDiaReg)
        Me.Panel5.Location = New System.Drawing.Point(69, 172)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(246, 29)
        Me.Panel5.TabIndex = 0
        Me.Panel5.TabStop = True
        '
        'cmbDiaReg
        '
        Me.cmbDiaReg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDiaReg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbDiaReg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDiaReg.FormattingEnabled = True
        Me.cmbDiaReg.Location = New System.Drawing.Point(0, 0)
        Me.cmbDiaReg.MaxLength = 50
        Me.cmbDiaReg.Name = "cmbDiaReg"
        Me.cmbDiaReg.Size = New System.Drawing.Size(244, 27)
        Me.cmbDiaReg.TabIndex = 0
        Me.cmbDiaReg.Text = "Region"
        '
        'TabTrt
        '
        Me.TabTrt.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabTrt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabTrt.Controls.Add(Me.TabTrtIn)
        Me.TabTrt.Location = New System.Drawing.Point(4, 24)
        Me.TabTrt.Name = "TabTrt"
        Me.TabTrt.Size = New System.Drawing.Size(680, 237)
        Me.TabTrt.TabIndex = 3
        Me.TabTrt.Text = "Treatment"
        '
        'TabTrtIn
        '
        Me.TabTrtIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabTrtIn.Controls.Add(Me.TabTrtPlan)
        Me.TabTrtIn.Controls.Add(Me.TabTrtDone)
        Me.TabTrtIn.Controls.Add(Me.TabTrtData)
        Me.TabTrtIn.Location = New System.Drawing.Point(-1, 0)
        Me.TabTrtIn.Name = "TabTrtIn"
        Me.TabTrtIn.SelectedIndex = 0
        Me.TabTrtIn.Size = New System.Drawing.Size(683, 239)
        Me.TabTrtIn.TabIndex = 25
        '
        'TabTrtPlan
        '
        Me.TabTrtPlan.BackColor = System.Drawing.Color.Gainsboro
        Me.TabTrtPlan.Controls.Add(Me.Panel7)
        Me.TabTrtPlan.Controls.Add(Me.dgTrtPlan)
        Me.TabTrtPlan.Controls.Add(Me.chkTrtPlanAPQ)
        Me.TabTrtPlan.Controls.Add(Me.cmdTrtPlanAdd)
        Me.TabTrtPlan.Location = New System.Drawing.Point(4, 24)
        Me.TabTrtPlan.Name = "TabTrtPlan"
        Me.TabTrtPlan.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrtPlan.Size = New System.Drawing.Size(675, 211)
        Me.TabTrtPlan.TabIndex = 0
        Me.TabTrtPlan.Text = "Treatment Plan"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbTrtPlan)
        Me.Panel7.Location = New System.Drawing.Point(57, 101)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(225, 28)
        Me.Panel7.TabIndex = 0
        Me.Panel7.TabStop = True
        '
        'chkTrtPlanAPQ
        '
        Me.chkTrtPlanAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkTrtPlanAPQ.AutoSize = True
        Me.chkTrtPlanAPQ.Checked = True
        Me.chkTrtPlanAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrtPlanAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTrtPlanAPQ.Location = New System.Drawing.Point(131, 174)
        Me.chkTrtPlanAPQ.Name = "chkTrtPlanAPQ"
        Me.chkTrtPlanAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkTrtPlanAPQ.TabIndex = 21
        Me.chkTrtPlanAPQ.TabStop = False
        Me.chkTrtPlanAPQ.Text = "Add To Print Queue"
        Me.chkTrtPlanAPQ.UseVisualStyleBackColor = True
        '
        'TabTrtDone
        '
        Me.TabTrtDone.BackColor = System.Drawing.Color.Gainsboro
        Me.TabTrtDone.Controls.Add(Me.chkTrtDoneAPQ)
        Me.TabTrtDone.Controls.Add(Me.dgTrtDone)
        Me.TabTrtDone.Controls.Add(Me.cmdTrtDoneAdd)
        Me.TabTrtDone.Controls.Add(Me.Panel8)
        Me.TabTrtDone.Location = New System.Drawing.Point(4, 24)
        Me.TabTrtDone.Name = "TabTrtDone"
        Me.TabTrtDone.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrtDone.Size = New System.Drawing.Size(675, 211)
        Me.TabTrtDone.TabIndex = 1
        Me.TabTrtDone.Text = "Treatment Done"
        '
        'chkTrtDoneAPQ
        '
        Me.chkTrtDoneAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkTrtDoneAPQ.AutoSize = True
        Me.chkTrtDoneAPQ.Checked = True
        Me.chkTrtDoneAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTrtDoneAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkTrtDoneAPQ.Location = New System.Drawing.Point(131, 174)
        Me.chkTrtDoneAPQ.Name = "chkTrtDoneAPQ"
        Me.chkTrtDoneAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkTrtDoneAPQ.TabIndex = 24
        Me.chkTrtDoneAPQ.TabStop = False
        Me.chkTrtDoneAPQ.Text = "Add To Print Queue"
        Me.chkTrtDoneAPQ.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.cmbTrtDone)
        Me.Panel8.Location = New System.Drawing.Point(57, 101)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(225, 28)
        Me.Panel8.TabIndex = 0
        Me.Panel8.TabStop = True
        '
        'TabTrtData
        '
        Me.TabTrtData.BackColor = System.Drawing.Color.Gainsboro
        Me.TabTrtData.Controls.Add(Me.ChkTrtDataAPQ)
        Me.TabTrtData.Controls.Add(Me.cmdTrtDataAdd)
        Me.TabTrtData.Controls.Add(Me.TxttrtData2)
        Me.TabTrtData.Controls.Add(Me.TxttrtData3)
        Me.TabTrtData.Controls.Add(Me.TxttrtData4)
        Me.TabTrtData.Controls.Add(Me.TxttrtData1)
        Me.TabTrtData.Controls.Add(Me.dgTrtData)
        Me.TabTrtData.Location = New System.Drawing.Point(4, 24)
        Me.TabTrtData.Name = "TabTrtData"
        Me.TabTrtData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrtData.Size = New System.Drawing.Size(675, 211)
        Me.TabTrtData.TabIndex = 2
        Me.TabTrtData.Text = "Treatment Data"
        '
        'ChkTrtDataAPQ
        '
        Me.ChkTrtDataAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ChkTrtDataAPQ.AutoSize = True
        Me.ChkTrtDataAPQ.Checked = True
        Me.ChkTrtDataAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTrtDataAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkTrtDataAPQ.Location = New System.Drawing.Point(59, 178)
        Me.ChkTrtDataAPQ.Name = "ChkTrtDataAPQ"
        Me.ChkTrtDataAPQ.Size = New System.Drawing.Size(132, 21)
        Me.ChkTrtDataAPQ.TabIndex = 4
        Me.ChkTrtDataAPQ.TabStop = False
        Me.ChkTrtDataAPQ.Text = "Add To Print Queue"
        Me.ChkTrtDataAPQ.UseVisualStyleBackColor = True
        '
        'cmdTrtDataAdd
        '
        Me.cmdTrtDataAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdTrtDataAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdTrtDataAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTrtDataAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrtDataAdd.Location = New System.Drawing.Point(541, 177)
        Me.cmdTrtDataAdd.Name = "cmdTrtDataAdd"
        Me.cmdTrtDataAdd.Size = New System.Drawing.Size(95, 29)
        Me.cmdTrtDataAdd.TabIndex = 4
        Me.cmdTrtDataAdd.TabStop = False
        Me.cmdTrtDataAdd.Text = "Add"
        Me.cmdTrtDataAdd.UseVisualStyleBackColor = False
        '
        'TxttrtData2
        '
        Me.TxttrtData2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxttrtData2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxttrtData2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxttrtData2.Location = New System.Drawing.Point(205, 148)
        Me.TxttrtData2.MaxLength = 20
        Me.TxttrtData2.Name = "TxttrtData2"
        Me.TxttrtData2.Size = New System.Drawing.Size(140, 27)
        Me.TxttrtData2.TabIndex = 1
        Me.TxttrtData2.TabStop = False
        '
        'TxttrtData3
        '
        Me.TxttrtData3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxttrtData3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxttrtData3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxttrtData3.Location = New System.Drawing.Point(351, 148)
        Me.TxttrtData3.MaxLength = 20
        Me.TxttrtData3.Name = "TxttrtData3"
        Me.TxttrtData3.Size = New System.Drawing.Size(140, 27)
        Me.TxttrtData3.TabIndex = 2
        Me.TxttrtData3.TabStop = False
        '
        'TxttrtData4
        '
        Me.TxttrtData4.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxttrtData4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxttrtData4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxttrtData4.Location = New System.Drawing.Point(497, 148)
        Me.TxttrtData4.MaxLength = 20
        Me.TxttrtData4.Name = "TxttrtData4"
        Me.TxttrtData4.Size = New System.Drawing.Size(140, 27)
        Me.TxttrtData4.TabIndex = 3
        Me.TxttrtData4.TabStop = False
        '
        'TxttrtData1
        '
        Me.TxttrtData1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxttrtData1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxttrtData1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxttrtData1.Location = New System.Drawing.Point(59, 148)
        Me.TxttrtData1.MaxLength = 20
        Me.TxttrtData1.Name = "TxttrtData1"
        Me.TxttrtData1.Size = New System.Drawing.Size(140, 27)
        Me.TxttrtData1.TabIndex = 0
        '
        'dgTrtData
        '
        Me.dgTrtData.AllowUserToAddRows = False
        Me.dgTrtData.AllowUserToDeleteRows = False
        Me.dgTrtData.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgTrtData.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgTrtData.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgTrtData.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTrtData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTrtData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn8, Me.DataGridViewTextBoxColumn12, Me.Column33, Me.Column34, Me.Column35})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTrtData.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgTrtData.EnableHeadersVisualStyles = False
        Me.dgTrtData.Location = New System.Drawing.Point(0, 0)
        Me.dgTrtData.MultiSelect = False
        Me.dgTrtData.Name = "dgTrtData"
        Me.dgTrtData.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTrtData.RowHeadersVisible = False
        Me.dgTrtData.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTrtData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgTrtData.Size = New System.Drawing.Size(676, 144)
        Me.dgTrtData.TabIndex = 5
        Me.dgTrtData.TabStop = False
        '
        'DataGridViewButtonColumn8
        '
        Me.DataGridViewButtonColumn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn8.HeaderText = "Delete"
        Me.DataGridViewButtonColumn8.Name = "DataGridViewButtonColumn8"
        Me.DataGridViewButtonColumn8.Width = 85
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Column 1"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 20
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 140
        '
        'Column33
        '
        Me.Column33.HeaderText = "Column2"
        Me.Column33.MaxInputLength = 20
        Me.Column33.Name = "Column33"
        Me.Column33.Width = 140
        '
        'Column34
        '
        Me.Column34.HeaderText = "Column3"
        Me.Column34.MaxInputLength = 20
        Me.Column34.Name = "Column34"
        Me.Column34.Width = 140
        '
        'Column35
        '
        Me.Column35.HeaderText = "Column4"
        Me.Column35.MaxInputLength = 20
        Me.Column35.Name = "Column35"
        Me.Column35.Width = 140
        '
        'TabPresc
        '
        Me.TabPresc.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPresc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPresc.Controls.Add(Me.chkCatMedicine)
        Me.TabPresc.Controls.Add(Me.Panel13)
        Me.TabPresc.Controls.Add(Me.Panel12)
        Me.TabPresc.Controls.Add(Me.txtMedQty)
        Me.TabPresc.Controls.Add(Me.txtMedRate)
        Me.TabPresc.Controls.Add(Me.TabPrescIn)
        Me.TabPresc.Controls.Add(Me.txtPcrbDur)
        Me.TabPresc.Controls.Add(Me.Label8)
        Me.TabPresc.Controls.Add(Me.chkPcrbAPQ)
        Me.TabPresc.Controls.Add(Me.cmdMedAdd)
        Me.TabPresc.Controls.Add(Me.Panel9)
        Me.TabPresc.Controls.Add(Me.Panel10)
        Me.TabPresc.Controls.Add(Me.Panel11)
        Me.TabPresc.Location = New System.Drawing.Point(4, 24)
        Me.TabPresc.Name = "TabPresc"
        Me.TabPresc.Size = New System.Drawing.Size(680, 237)
        Me.TabPresc.TabIndex = 4
        Me.TabPresc.Text = "Prescription"
        '
        'chkCatMedicine
        '
        Me.chkCatMedicine.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkCatMedicine.AutoSize = True
        Me.chkCatMedicine.Checked = True
        Me.chkCatMedicine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCatMedicine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkCatMedicine.Location = New System.Drawing.Point(8, 174)
        Me.chkCatMedicine.Name = "chkCatMedicine"
        Me.chkCatMedicine.Size = New System.Drawing.Size(12, 11)
        Me.chkCatMedicine.TabIndex = 136
        Me.chkCatMedicine.TabStop = False
        Me.chkCatMedicine.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.cmbAfBf)
        Me.Panel13.Location = New System.Drawing.Point(23, 204)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(65, 26)
        Me.Panel13.TabIndex = 135
        '
        'cmbAfBf
        '
        Me.cmbAfBf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAfBf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAfBf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAfBf.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAfBf.FormattingEnabled = True
        Me.cmbAfBf.Items.AddRange(New Object() {"AF", "BF"})
        Me.cmbAfBf.Location = New System.Drawing.Point(0, 0)
        Me.cmbAfBf.MaxLength = 6
        Me.cmbAfBf.Name = "cmbAfBf"
        Me.cmbAfBf.Size = New System.Drawing.Size(63, 27)
        Me.cmbAfBf.TabIndex = 28
        Me.cmbAfBf.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.cmbMedPrd)
        Me.Panel12.Location = New System.Drawing.Point(518, 173)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(147, 28)
        Me.Panel12.TabIndex = 134
        '
        'cmbMedPrd
        '
        Me.cmbMedPrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMedPrd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMedPrd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMedPrd.FormattingEnabled = True
        Me.cmbMedPrd.Location = New System.Drawing.Point(0, 0)
        Me.cmbMedPrd.MaxLength = 20
        Me.cmbMedPrd.Name = "cmbMedPrd"
        Me.cmbMedPrd.Size = New System.Drawing.Size(145, 27)
        Me.cmbMedPrd.TabIndex = 27
        Me.cmbMedPrd.TabStop = False
        Me.cmbMedPrd.Text = "Frequency"
        '
        'txtMedQty
        '
        Me.txtMedQty.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtMedQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMedQty.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedQty.Location = New System.Drawing.Point(163, 204)
        Me.txtMedQty.MaxLength = 2
        Me.txtMedQty.Name = "txtMedQty"
        Me.txtMedQty.Size = New System.Drawing.Size(50, 27)
        Me.txtMedQty.TabIndex = 30
        Me.txtMedQty.TabStop = False
        Me.txtMedQty.Text = "Qty"
        Me.txtMedQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedRate
        '
        Me.txtMedRate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtMedRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMedRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedRate.Location = New System.Drawing.Point(216, 204)
        Me.txtMedRate.MaxLength = 10
        Me.txtMedRate.Name = "txtMedRate"
        Me.txtMedRate.Size = New System.Drawing.Size(86, 27)
        Me.txtMedRate.TabIndex = 31
        Me.txtMedRate.TabStop = False
        Me.txtMedRate.Text = "Rate"
        Me.txtMedRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPrescIn
        '
        Me.TabPrescIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.TabPrescIn.Controls.Add(Me.TabNewPresc)
        Me.TabPrescIn.Controls.Add(Me.TabOldPresc)
        Me.TabPrescIn.Location = New System.Drawing.Point(4, 0)
        Me.TabPrescIn.Name = "TabPrescIn"
        Me.TabPrescIn.SelectedIndex = 0
        Me.TabPrescIn.Size = New System.Drawing.Size(666, 167)
        Me.TabPrescIn.TabIndex = 130
        '
        'TabNewPresc
        '
        Me.TabNewPresc.BackColor = System.Drawing.Color.Gainsboro
        Me.TabNewPresc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabNewPresc.Controls.Add(Me.dgAdd)
        Me.TabNewPresc.Controls.Add(Me.dgDeduct)
        Me.TabNewPresc.Controls.Add(Me.chkPcrbFees)
        Me.TabNewPresc.Controls.Add(Me.lblMedRate)
        Me.TabNewPresc.Controls.Add(Me.lblMedTotBar)
        Me.TabNewPresc.Controls.Add(Me.dgPrescribe)
        Me.TabNewPresc.Location = New System.Drawing.Point(4, 24)
        Me.TabNewPresc.Name = "TabNewPresc"
        Me.TabNewPresc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNewPresc.Size = New System.Drawing.Size(658, 139)
        Me.TabNewPresc.TabIndex = 0
        Me.TabNewPresc.Text = "Prescription"
        '
        'chkPcrbFees
        '
        Me.chkPcrbFees.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkPcrbFees.AutoSize = True
        Me.chkPcrbFees.BackColor = System.Drawing.Color.Teal
        Me.chkPcrbFees.Checked = True
        Me.chkPcrbFees.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPcrbFees.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPcrbFees.ForeColor = System.Drawing.Color.White
        Me.chkPcrbFees.Location = New System.Drawing.Point(2, 115)
        Me.chkPcrbFees.Name = "chkPcrbFees"
        Me.chkPcrbFees.Size = New System.Drawing.Size(59, 21)
        Me.chkPcrbFees.TabIndex = 139
        Me.chkPcrbFees.TabStop = False
        Me.chkPcrbFees.Text = "Total :"
        Me.chkPcrbFees.UseVisualStyleBackColor = False
        '
        'lblMedRate
        '
        Me.lblMedRate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMedRate.BackColor = System.Drawing.Color.Teal
        Me.lblMedRate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedRate.ForeColor = System.Drawing.Color.Lime
        Me.lblMedRate.Location = New System.Drawing.Point(470, 112)
        Me.lblMedRate.Name = "lblMedRate"
        Me.lblMedRate.Size = New System.Drawing.Size(152, 25)
        Me.lblMedRate.TabIndex = 138
        Me.lblMedRate.Text = "0.00"
        Me.lblMedRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMedTotBar
        '
        Me.lblMedTotBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblMedTotBar.BackColor = System.Drawing.Color.Teal
        Me.lblMedTotBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMedTotBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMedTotBar.ForeColor = System.Drawing.Color.White
        Me.lblMedTotBar.Location = New System.Drawing.Point(-1, 112)
        Me.lblMedTotBar.Name = "lblMedTotBar"
        Me.lblMedTotBar.Size = New System.Drawing.Size(658, 25)
        Me.lblMedTotBar.TabIndex = 137
        Me.lblMedTotBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgPrescribe
        '
        Me.dgPrescribe.AllowUserToAddRows = False
        Me.dgPrescribe.AllowUserToDeleteRows = False
        Me.dgPrescribe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgPrescribe.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgPrescribe.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgPrescribe.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgPrescribe.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPrescribe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgPrescribe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column32, Me.Column17})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgPrescribe.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgPrescribe.EnableHeadersVisualStyles = False
        Me.dgPrescribe.Location = New System.Drawing.Point(-1, -1)
        Me.dgPrescribe.MultiSelect = False
        Me.dgPrescribe.Name = "dgPrescribe"
        Me.dgPrescribe.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgPrescribe.RowHeadersVisible = False
        Me.dgPrescribe.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgPrescribe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrescribe.Size = New System.Drawing.Size(659, 113)
        Me.dgPrescribe.TabIndex = 0
        Me.dgPrescribe.TabStop = False
        '
        'Column1
        '
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = "Delete"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 65
        '
        'Column2
        '
        Me.Column2.HeaderText = "Medicine"
        Me.Column2.MaxInputLength = 30
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column3
        '
        Me.Column3.HeaderText = "Period"
        Me.Column3.MaxInputLength = 30
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        '
        'Column32
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column32.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column32.HeaderText = "Quantity"
        Me.Column32.MaxInputLength = 3
        Me.Column32.Name = "Column32"
        Me.Column32.Width = 75
        '
        'Column17
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column17.HeaderText = "Rate"
        Me.Column17.MaxInputLength = 8
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 85
        '
        'TabOldPresc
        '
        Me.TabOldPresc.BackColor = System.Drawing.Color.Gainsboro
        Me.TabOldPresc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabOldPresc.Controls.Add(Me.dgOldPresc)
        Me.TabOldPresc.Location = New System.Drawing.Point(4, 24)
        Me.TabOldPresc.Name = "TabOldPresc"
        Me.TabOldPresc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOldPresc.Size = New System.Drawing.Size(658, 139)
        Me.TabOldPresc.TabIndex = 1
        Me.TabOldPresc.Text = "Load From Old Prescription"
        '
        'dgOldPresc
        '
        Me.dgOldPresc.AllowUserToAddRows = False
        Me.dgOldPresc.AllowUserToDeleteRows = False
        Me.dgOldPresc.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgOldPresc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgOldPresc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgOldPresc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOldPresc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOldPresc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn7, Me.ColumnOldPresc, Me.DataGridViewTextBoxColumn11})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgOldPresc.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgOldPresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgOldPresc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgOldPresc.EnableHeadersVisualStyles = False
        Me.dgOldPresc.Location = New System.Drawing.Point(3, 3)
        Me.dgOldPresc.MultiSelect = False
        Me.dgOldPresc.Name = "dgOldPresc"
        Me.dgOldPresc.ReadOnly = True
        Me.dgOldPresc.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOldPresc.RowHeadersVisible = False
        Me.dgOldPresc.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgOldPresc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgOldPresc.Size = New System.Drawing.Size(650, 131)
        Me.dgOldPresc.TabIndex = 129
        Me.dgOldPresc.TabStop = False
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn7.HeaderText = "Load"
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Width = 75
        '
        'ColumnOldPresc
        '
        DataGridViewCellStyle5.Format = "F"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ColumnOldPresc.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColumnOldPresc.HeaderText = "Checkup Date & Time"
        Me.ColumnOldPresc.Name = "ColumnOldPresc"
        Me.ColumnOldPresc.ReadOnly = True
        Me.ColumnOldPresc.Width = 275
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Checkup Number"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 275
        '
        'txtPcrbDur
        '
        Me.txtPcrbDur.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtPcrbDur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPcrbDur.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPcrbDur.Location = New System.Drawing.Point(110, 204)
        Me.txtPcrbDur.MaxLength = 2
        Me.txtPcrbDur.Name = "txtPcrbDur"
        Me.txtPcrbDur.Size = New System.Drawing.Size(50, 27)
        Me.txtPcrbDur.TabIndex = 29
        Me.txtPcrbDur.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(91, 209)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 19)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "X"
        '
        'chkPcrbAPQ
        '
        Me.chkPcrbAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkPcrbAPQ.AutoSize = True
        Me.chkPcrbAPQ.Checked = True
        Me.chkPcrbAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPcrbAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPcrbAPQ.Location = New System.Drawing.Point(518, 209)
        Me.chkPcrbAPQ.Name = "chkPcrbAPQ"
        Me.chkPcrbAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkPcrbAPQ.TabIndex = 33
        Me.chkPcrbAPQ.TabStop = False
        Me.chkPcrbAPQ.Text = "Add To Print Queue"
        Me.chkPcrbAPQ.UseVisualStyleBackColor = True
        '
        'cmdMedAdd
        '
        Me.cmdMedAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdMedAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdMedAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMedAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMedAdd.Location = New System.Drawing.Point(306, 203)
        Me.cmdMedAdd.Name = "cmdMedAdd"
        Me.cmdMedAdd.Size = New System.Drawing.Size(95, 29)
        Me.cmdMedAdd.TabIndex = 32
        Me.cmdMedAdd.TabStop = False
        Me.cmdMedAdd.Text = "Add"
        Me.cmdMedAdd.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cmbCat)
        Me.Panel9.Location = New System.Drawing.Point(23, 173)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(137, 28)
        Me.Panel9.TabIndex = 0
        Me.Panel9.TabStop = True
        '
        'cmbCat
        '
        Me.cmbCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCat.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCat.FormattingEnabled = True
        Me.cmbCat.Location = New System.Drawing.Point(0, 0)
        Me.cmbCat.MaxLength = 6
        Me.cmbCat.Name = "cmbCat"
        Me.cmbCat.Size = New System.Drawing.Size(135, 27)
        Me.cmbCat.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cmbGen)
        Me.Panel10.Location = New System.Drawing.Point(162, 173)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(140, 28)
        Me.Panel10.TabIndex = 1
        '
        'cmbGen
        '
        Me.cmbGen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbGen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbGen.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGen.FormattingEnabled = True
        Me.cmbGen.Location = New System.Drawing.Point(0, 0)
        Me.cmbGen.MaxLength = 6
        Me.cmbGen.Name = "cmbGen"
        Me.cmbGen.Size = New System.Drawing.Size(138, 27)
        Me.cmbGen.TabIndex = 1
        Me.cmbGen.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.cmbMed)
        Me.Panel11.Location = New System.Drawing.Point(305, 173)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(210, 28)
        Me.Panel11.TabIndex = 2
        Me.Panel11.TabStop = True
        '
        'cmbMed
        '
        Me.cmbMed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbMed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMed.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMed.FormattingEnabled = True
        Me.cmbMed.Location = New System.Drawing.Point(0, 0)
        Me.cmbMed.MaxLength = 30
        Me.cmbMed.Name = "cmbMed"
        Me.cmbMed.Size = New System.Drawing.Size(208, 27)
        Me.cmbMed.TabIndex = 2
        Me.cmbMed.Text = "Trade Name"
        '
        'TabOther
        '
        Me.TabOther.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabOther.Controls.Add(Me.cmdInstructAdd)
        Me.TabOther.Controls.Add(Me.dgInstruct)
        Me.TabOther.Controls.Add(Me.chkInstructAPQ)
        Me.TabOther.Controls.Add(Me.chkOtherAPQ)
        Me.TabOther.Controls.Add(Me.txtOther)
        Me.TabOther.Controls.Add(Me.Panel14)
        Me.TabOther.Location = New System.Drawing.Point(4, 24)
        Me.TabOther.Name = "TabOther"
        Me.TabOther.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOther.Size = New System.Drawing.Size(680, 237)
        Me.TabOther.TabIndex = 7
        Me.TabOther.Text = "Other"
        '
        'cmdInstructAdd
        '
        Me.cmdInstructAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdInstructAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdInstructAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInstructAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstructAdd.Location = New System.Drawing.Point(241, 172)
        Me.cmdInstructAdd.Name = "cmdInstructAdd"
        Me.cmdInstructAdd.Size = New System.Drawing.Size(95, 31)
        Me.cmdInstructAdd.TabIndex = 15
        Me.cmdInstructAdd.TabStop = False
        Me.cmdInstructAdd.Text = "Add"
        Me.cmdInstructAdd.UseVisualStyleBackColor = False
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
        Me.dgInstruct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn5, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgInstruct.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgInstruct.EnableHeadersVisualStyles = False
        Me.dgInstruct.Location = New System.Drawing.Point(13, -1)
        Me.dgInstruct.MultiSelect = False
        Me.dgInstruct.Name = "dgInstruct"
        Me.dgInstruct.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgInstruct.RowHeadersVisible = False
        Me.dgInstruct.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgInstruct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgInstruct.Size = New System.Drawing.Size(323, 165)
        Me.dgInstruct.TabIndex = 13
        Me.dgInstruct.TabStop = False
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn5.HeaderText = "Delete"
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.Width = 75
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Instructions"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 225
        '
        'chkInstructAPQ
        '
        Me.chkInstructAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkInstructAPQ.AutoSize = True
        Me.chkInstructAPQ.Checked = True
        Me.chkInstructAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInstructAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkInstructAPQ.Location = New System.Drawing.Point(185, 211)
        Me.chkInstructAPQ.Name = "chkInstructAPQ"
        Me.chkInstructAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkInstructAPQ.TabIndex = 1
        Me.chkInstructAPQ.TabStop = False
        Me.chkInstructAPQ.Text = "Add To Print Queue"
        Me.chkInstructAPQ.UseVisualStyleBackColor = True
        '
        'chkOtherAPQ
        '
        Me.chkOtherAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkOtherAPQ.AutoSize = True
        Me.chkOtherAPQ.Checked = True
        Me.chkOtherAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOtherAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOtherAPQ.Location = New System.Drawing.Point(518, 211)
        Me.chkOtherAPQ.Name = "chkOtherAPQ"
        Me.chkOtherAPQ.Size = New System.Drawing.Size(132, 21)
        Me.chkOtherAPQ.TabIndex = 18
        Me.chkOtherAPQ.TabStop = False
        Me.chkOtherAPQ.Text = "Add To Print Queue"
        Me.chkOtherAPQ.UseVisualStyleBackColor = True
        '
        'txtOther
        '
        Me.txtOther.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOther.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther.Location = New System.Drawing.Point(342, -1)
        Me.txtOther.MaxLength = 3000
        Me.txtOther.Multiline = True
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(324, 204)
        Me.txtOther.TabIndex = 2
        '
        'Panel14
        '
        Me.Panel14.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.cmbInstruct)
        Me.Panel14.Location = New System.Drawing.Point(13, 173)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(222, 29)
        Me.Panel14.TabIndex = 0
        Me.Panel14.TabStop = True
        '
        'cmbInstruct
        '
        Me.cmbInstruct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbInstruct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbInstruct.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbInstruct.FormattingEnabled = True
        Me.cmbInstruct.Location = New System.Drawing.Point(0, 0)
        Me.cmbInstruct.MaxLength = 50
        Me.cmbInstruct.Name = "cmbInstruct"
        Me.cmbInstruct.Size = New System.Drawing.Size(220, 27)
        Me.cmbInstruct.TabIndex = 0
        Me.cmbInstruct.Text = "Instruction"
        '
        'TabFees
        '
        Me.TabFees.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabFees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabFees.Controls.Add(Me.TabFeesIn)
        Me.TabFees.Controls.Add(Me.Panel15)
        Me.TabFees.Controls.Add(Me.cmdPrintInvoice)
        Me.TabFees.Controls.Add(Me.txtFeesAmount)
        Me.TabFees.Controls.Add(Me.cmdFeesAdd)
        Me.TabFees.Location = New System.Drawing.Point(4, 24)
        Me.TabFees.Name = "TabFees"
        Me.TabFees.Size = New System.Drawing.Size(680, 237)
        Me.TabFees.TabIndex = 6
        Me.TabFees.Text = "Fees"
        '
        'TabFeesIn
        '
        Me.TabFeesIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
    End Sub

End Class
