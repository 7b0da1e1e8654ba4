Partial Class Checkup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabFeesIn.Controls.Add(Me.TabNewFees)
        Me.TabFeesIn.Controls.Add(Me.TabOldFees)
        Me.TabFeesIn.Location = New System.Drawing.Point(5, 3)
        Me.TabFeesIn.Name = "TabFeesIn"
        Me.TabFeesIn.SelectedIndex = 0
        Me.TabFeesIn.Size = New System.Drawing.Size(667, 194)
        Me.TabFeesIn.TabIndex = 137
        '
        'TabNewFees
        '
        Me.TabNewFees.BackColor = System.Drawing.Color.Gainsboro
        Me.TabNewFees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabNewFees.Controls.Add(Me.lblFeesTotal)
        Me.TabNewFees.Controls.Add(Me.dgFees)
        Me.TabNewFees.Controls.Add(Me.lblFeesTotBar)
        Me.TabNewFees.Location = New System.Drawing.Point(4, 24)
        Me.TabNewFees.Name = "TabNewFees"
        Me.TabNewFees.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNewFees.Size = New System.Drawing.Size(659, 166)
        Me.TabNewFees.TabIndex = 0
        Me.TabNewFees.Text = "Invoice"
        '
        'lblFeesTotal
        '
        Me.lblFeesTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFeesTotal.BackColor = System.Drawing.Color.Teal
        Me.lblFeesTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeesTotal.ForeColor = System.Drawing.Color.Lime
        Me.lblFeesTotal.Location = New System.Drawing.Point(477, 140)
        Me.lblFeesTotal.Name = "lblFeesTotal"
        Me.lblFeesTotal.Size = New System.Drawing.Size(146, 25)
        Me.lblFeesTotal.TabIndex = 136
        Me.lblFeesTotal.Text = "0.00"
        Me.lblFeesTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgFees
        '
        Me.dgFees.AllowUserToAddRows = False
        Me.dgFees.AllowUserToDeleteRows = False
        Me.dgFees.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgFees.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgFees.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgFees.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgFees.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgFees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFees.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgFees.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgFees.EnableHeadersVisualStyles = False
        Me.dgFees.Location = New System.Drawing.Point(-1, -1)
        Me.dgFees.MultiSelect = False
        Me.dgFees.Name = "dgFees"
        Me.dgFees.ReadOnly = True
        Me.dgFees.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgFees.RowHeadersVisible = False
        Me.dgFees.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgFees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFees.Size = New System.Drawing.Size(659, 141)
        Me.dgFees.TabIndex = 4
        Me.dgFees.TabStop = False
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn2.HeaderText = "Delete"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Particulars"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 400
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn5.MaxInputLength = 8
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'lblFeesTotBar
        '
        Me.lblFeesTotBar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblFeesTotBar.BackColor = System.Drawing.Color.Teal
        Me.lblFeesTotBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFeesTotBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFeesTotBar.ForeColor = System.Drawing.Color.White
        Me.lblFeesTotBar.Location = New System.Drawing.Point(-1, 140)
        Me.lblFeesTotBar.Name = "lblFeesTotBar"
        Me.lblFeesTotBar.Size = New System.Drawing.Size(659, 25)
        Me.lblFeesTotBar.TabIndex = 135
        Me.lblFeesTotBar.Text = "Total :"
        Me.lblFeesTotBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabOldFees
        '
        Me.TabOldFees.BackColor = System.Drawing.Color.Gainsboro
        Me.TabOldFees.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabOldFees.Controls.Add(Me.dgOldFees)
        Me.TabOldFees.Location = New System.Drawing.Point(4, 24)
        Me.TabOldFees.Name = "TabOldFees"
        Me.TabOldFees.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOldFees.Size = New System.Drawing.Size(659, 166)
        Me.TabOldFees.TabIndex = 1
        Me.TabOldFees.Text = "Load From Old Invoice"
        '
        'dgOldFees
        '
        Me.dgOldFees.AllowUserToAddRows = False
        Me.dgOldFees.AllowUserToDeleteRows = False
        Me.dgOldFees.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgOldFees.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgOldFees.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgOldFees.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOldFees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgOldFees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn12, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgOldFees.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgOldFees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgOldFees.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgOldFees.EnableHeadersVisualStyles = False
        Me.dgOldFees.Location = New System.Drawing.Point(3, 3)
        Me.dgOldFees.MultiSelect = False
        Me.dgOldFees.Name = "dgOldFees"
        Me.dgOldFees.ReadOnly = True
        Me.dgOldFees.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgOldFees.RowHeadersVisible = False
        Me.dgOldFees.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgOldFees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgOldFees.Size = New System.Drawing.Size(651, 158)
        Me.dgOldFees.TabIndex = 129
        Me.dgOldFees.TabStop = False
        '
        'DataGridViewButtonColumn12
        '
        Me.DataGridViewButtonColumn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn12.HeaderText = "Load"
        Me.DataGridViewButtonColumn12.Name = "DataGridViewButtonColumn12"
        Me.DataGridViewButtonColumn12.ReadOnly = True
        Me.DataGridViewButtonColumn12.Width = 75
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle6.Format = "F"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn19.HeaderText = "Invoice Date & Time"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 275
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Checkup Number"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 275
        '
        'Panel15
        '
        Me.Panel15.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.cmbFeesParticulars)
        Me.Panel15.Location = New System.Drawing.Point(12, 204)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(309, 26)
        Me.Panel15.TabIndex = 0
        Me.Panel15.TabStop = True
        '
        'cmbFeesParticulars
        '
        Me.cmbFeesParticulars.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFeesParticulars.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbFeesParticulars.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFeesParticulars.FormattingEnabled = True
        Me.cmbFeesParticulars.Location = New System.Drawing.Point(0, 0)
        Me.cmbFeesParticulars.MaxLength = 30
        Me.cmbFeesParticulars.Name = "cmbFeesParticulars"
        Me.cmbFeesParticulars.Size = New System.Drawing.Size(307, 27)
        Me.cmbFeesParticulars.TabIndex = 0
        Me.cmbFeesParticulars.Text = "Particulars"
        '
        'cmdPrintInvoice
        '
        Me.cmdPrintInvoice.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdPrintInvoice.BackColor = System.Drawing.Color.Transparent
        Me.cmdPrintInvoice.Enabled = False
        Me.cmdPrintInvoice.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrintInvoice.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintInvoice.Location = New System.Drawing.Point(567, 203)
        Me.cmdPrintInvoice.Name = "cmdPrintInvoice"
        Me.cmdPrintInvoice.Size = New System.Drawing.Size(95, 29)
        Me.cmdPrintInvoice.TabIndex = 3
        Me.cmdPrintInvoice.Text = "Print"
        Me.cmdPrintInvoice.UseVisualStyleBackColor = False
        '
        'txtFeesAmount
        '
        Me.txtFeesAmount.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtFeesAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFeesAmount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFeesAmount.Location = New System.Drawing.Point(327, 204)
        Me.txtFeesAmount.MaxLength = 10
        Me.txtFeesAmount.Name = "txtFeesAmount"
        Me.txtFeesAmount.Size = New System.Drawing.Size(112, 27)
        Me.txtFeesAmount.TabIndex = 1
        Me.txtFeesAmount.TabStop = False
        Me.txtFeesAmount.Text = "Amount"
        Me.txtFeesAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdFeesAdd
        '
        Me.cmdFeesAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdFeesAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdFeesAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFeesAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFeesAdd.Location = New System.Drawing.Point(446, 203)
        Me.cmdFeesAdd.Name = "cmdFeesAdd"
        Me.cmdFeesAdd.Size = New System.Drawing.Size(95, 29)
        Me.cmdFeesAdd.TabIndex = 31
        Me.cmdFeesAdd.TabStop = False
        Me.cmdFeesAdd.Text = "Add"
        Me.cmdFeesAdd.UseVisualStyleBackColor = False
        '
        'TabCase
        '
        Me.TabCase.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabCase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabCase.Controls.Add(Me.dgCaseSum)
        Me.TabCase.Location = New System.Drawing.Point(4, 24)
        Me.TabCase.Name = "TabCase"
        Me.TabCase.Size = New System.Drawing.Size(680, 237)
        Me.TabCase.TabIndex = 2
        Me.TabCase.Text = "Case Sum."
        '
        'dgCaseSum
        '
        Me.dgCaseSum.AllowUserToAddRows = False
        Me.dgCaseSum.AllowUserToDeleteRows = False
        Me.dgCaseSum.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgCaseSum.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgCaseSum.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgCaseSum.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgCaseSum.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCaseSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCaseSum.ColumnHeadersVisible = False
        Me.dgCaseSum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 10.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCaseSum.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgCaseSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgCaseSum.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgCaseSum.Location = New System.Drawing.Point(0, 0)
        Me.dgCaseSum.Name = "dgCaseSum"
        Me.dgCaseSum.ReadOnly = True
        Me.dgCaseSum.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgCaseSum.RowHeadersVisible = False
        Me.dgCaseSum.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgCaseSum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCaseSum.Size = New System.Drawing.Size(678, 235)
        Me.dgCaseSum.TabIndex = 1
        Me.dgCaseSum.TabStop = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Case Summary"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 650
        '
        'cmbRef
        '
        Me.cmbRef.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbRef.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRef.FormattingEnabled = True
        Me.cmbRef.Location = New System.Drawing.Point(0, 0)
        Me.cmbRef.MaxLength = 30
        Me.cmbRef.Name = "cmbRef"
        Me.cmbRef.Size = New System.Drawing.Size(228, 27)
        Me.cmbRef.TabIndex = 154
        Me.cmbRef.TabStop = False
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(-3, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(1055, 38)
        Me.lblhead.TabIndex = 24
        Me.lblhead.Text = "CHECKUP"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabTab
        '
        Me.TabTab.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabTab.Controls.Add(Me.TabPatient)
        Me.TabTab.Controls.Add(Me.TabReview)
        Me.TabTab.Controls.Add(Me.TabAllergy)
        Me.TabTab.Controls.Add(Me.TabNote)
        Me.TabTab.Controls.Add(Me.TabTeeth)
        Me.TabTab.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabTab.Location = New System.Drawing.Point(355, 39)
        Me.TabTab.Name = "TabTab"
        Me.TabTab.SelectedIndex = 0
        Me.TabTab.Size = New System.Drawing.Size(688, 261)
        Me.TabTab.TabIndex = 128
        '
        'TabPatient
        '
        Me.TabPatient.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPatient.Controls.Add(Me.Panel26)
        Me.TabPatient.Controls.Add(Me.Panel24)
        Me.TabPatient.Controls.Add(Me.lblamt)
        Me.TabPatient.Controls.Add(Me.Label17)
        Me.TabPatient.Controls.Add(Me.Panel18)
        Me.TabPatient.Controls.Add(Me.Panel17)
        Me.TabPatient.Controls.Add(Me.Label16)
        Me.TabPatient.Controls.Add(Me.txtPrimaryContactNumber)
        Me.TabPatient.Controls.Add(Me.txtadd)
        Me.TabPatient.Controls.Add(Me.txtname)
        Me.TabPatient.Controls.Add(Me.txtph)
        Me.TabPatient.Controls.Add(Me.txtage)
        Me.TabPatient.Controls.Add(Me.Label20)
        Me.TabPatient.Controls.Add(Me.CmdAppoint)
        Me.TabPatient.Controls.Add(Me.Label11)
        Me.TabPatient.Controls.Add(Me.cmdSavePic)
        Me.TabPatient.Controls.Add(Me.picPat)
        Me.TabPatient.Controls.Add(Me.lblpid)
        Me.TabPatient.Controls.Add(Me.Label5)
        Me.TabPatient.Controls.Add(Me.Label6)
        Me.TabPatient.Controls.Add(Me.Label1)
        Me.TabPatient.Location = New System.Drawing.Point(4, 28)
        Me.TabPatient.Name = "TabPatient"
        Me.TabPatient.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPatient.Size = New System.Drawing.Size(680, 229)
        Me.TabPatient.TabIndex = 0
        Me.TabPatient.Text = "Patient Detail"
        '
        'Panel26
        '
        Me.Panel26.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.cmbShortName)
        Me.Panel26.ForeColor = System.Drawing.Color.Black
        Me.Panel26.Location = New System.Drawing.Point(126, 134)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(107, 21)
        Me.Panel26.TabIndex = 153
        Me.Panel26.TabStop = True
        '
        'cmbShortName
        '
        Me.cmbShortName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbShortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShortName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbShortName.Font = New System.Drawing.Font("Calibri", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbShortName.FormattingEnabled = True
        Me.cmbShortName.Location = New System.Drawing.Point(0, 0)
        Me.cmbShortName.MaxLength = 30
        Me.cmbShortName.Name = "cmbShortName"
        Me.cmbShortName.Size = New System.Drawing.Size(105, 19)
        Me.cmbShortName.TabIndex = 2
        '
        'Panel24
        '
        Me.Panel24.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.dtDOB)
        Me.Panel24.Location = New System.Drawing.Point(126, 82)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(176, 25)
        Me.Panel24.TabIndex = 151
        Me.Panel24.TabStop = True
        '
        'dtDOB
        '
        Me.dtDOB.CalendarForeColor = System.Drawing.Color.Black
        Me.dtDOB.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtDOB.CustomFormat = "dd MMMM yyyy"
        Me.dtDOB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtDOB.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.dtDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDOB.Location = New System.Drawing.Point(0, 0)
        Me.dtDOB.Name = "dtDOB"
        Me.dtDOB.Size = New System.Drawing.Size(174, 25)
        Me.dtDOB.TabIndex = 3
        '
        'lblamt
        '
        Me.lblamt.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblamt.AutoSize = True
        Me.lblamt.BackColor = System.Drawing.Color.Transparent
        Me.lblamt.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblamt.Location = New System.Drawing.Point(77, 83)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(42, 18)
        Me.lblamt.TabIndex = 152
        Me.lblamt.Text = "DOB :"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label17.Location = New System.Drawing.Point(302, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 18)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "*Age :"
        '
        'Panel18
        '
        Me.Panel18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.cmbsex)
        Me.Panel18.Location = New System.Drawing.Point(355, 81)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(85, 26)
        Me.Panel18.TabIndex = 144
        Me.Panel18.TabStop = True
        '
        'cmbsex
        '
        Me.cmbsex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbsex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbsex.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.cmbsex.FormattingEnabled = True
        Me.cmbsex.Items.AddRange(New Object() {"Male", "Female"})
        Me.cmbsex.Location = New System.Drawing.Point(0, 0)
        Me.cmbsex.MaxLength = 6
        Me.cmbsex.Name = "cmbsex"
        Me.cmbsex.Size = New System.Drawing.Size(83, 26)
        Me.cmbsex.TabIndex = 144
        '
        'Panel17
        '
        Me.Panel17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.cmbPGroup)
        Me.Panel17.Location = New System.Drawing.Point(126, 55)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(176, 26)
        Me.Panel17.TabIndex = 142
        Me.Panel17.TabStop = True
        '
        'cmbPGroup
        '
        Me.cmbPGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbPGroup.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.cmbPGroup.FormattingEnabled = True
        Me.cmbPGroup.Location = New System.Drawing.Point(0, 0)
        Me.cmbPGroup.MaxLength = 30
        Me.cmbPGroup.Name = "cmbPGroup"
        Me.cmbPGroup.Size = New System.Drawing.Size(174, 26)
        Me.cmbPGroup.TabIndex = 142
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label16.Location = New System.Drawing.Point(61, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 18)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "*Name :"
        '
        'txtPrimaryContactNumber
        '
        Me.txtPrimaryContactNumber.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPrimaryContactNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrimaryContactNumber.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.txtPrimaryContactNumber.Location = New System.Drawing.Point(126, 108)
        Me.txtPrimaryContactNumber.MaxLength = 10
        Me.txtPrimaryContactNumber.Name = "txtPrimaryContactNumber"
        Me.txtPrimaryContactNumber.Size = New System.Drawing.Size(107, 25)
        Me.txtPrimaryContactNumber.TabIndex = 145
        '
        'txtadd
        '
        Me.txtadd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtadd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtadd.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.txtadd.Location = New System.Drawing.Point(126, 156)
        Me.txtadd.MaxLength = 50
        Me.txtadd.Multiline = True
        Me.txtadd.Name = "txtadd"
        Me.txtadd.Size = New System.Drawing.Size(314, 69)
        Me.txtadd.TabIndex = 147
        '
        'txtname
        '
        Me.txtname.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtname.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.txtname.Location = New System.Drawing.Point(126, 29)
        Me.txtname.MaxLength = 30
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(314, 25)
        Me.txtname.TabIndex = 141
        '
        'txtph
        '
        Me.txtph.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtph.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.txtph.Location = New System.Drawing.Point(236, 108)
        Me.txtph.MaxLength = 35
        Me.txtph.Name = "txtph"
        Me.txtph.Size = New System.Drawing.Size(204, 25)
        Me.txtph.TabIndex = 146
        '
        'txtage
        '
        Me.txtage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtage.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.txtage.Location = New System.Drawing.Point(355, 55)
        Me.txtage.MaxLength = 2
        Me.txtage.Name = "txtage"
        Me.txtage.Size = New System.Drawing.Size(85, 25)
        Me.txtage.TabIndex = 143
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label20.Location = New System.Drawing.Point(304, 83)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(44, 18)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "*Sex :"
        '
        'CmdAppoint
        '
        Me.CmdAppoint.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CmdAppoint.BackColor = System.Drawing.Color.Transparent
        Me.CmdAppoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdAppoint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdAppoint.Location = New System.Drawing.Point(579, 194)
        Me.CmdAppoint.Name = "CmdAppoint"
        Me.CmdAppoint.Size = New System.Drawing.Size(89, 30)
        Me.CmdAppoint.TabIndex = 150
        Me.CmdAppoint.Text = "Appoint"
        Me.CmdAppoint.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.Label11.Location = New System.Drawing.Point(18, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 18)
        Me.Label11.TabIndex = 140
        Me.Label11.Text = "Patient Group :"
        '
        'cmdSavePic
        '
        Me.cmdSavePic.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSavePic.BackColor = System.Drawing.Color.Transparent
        Me.cmdSavePic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSavePic.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePic.Location = New System.Drawing.Point(459, 194)
        Me.cmdSavePic.Name = "cmdSavePic"
        Me.cmdSavePic.Size = New System.Drawing.Size(89, 30)
        Me.cmdSavePic.TabIndex = 149
        Me.cmdSavePic.Text = "Save"
        Me.cmdSavePic.UseVisualStyleBackColor = False
        '
        'picPat
        '
        Me.picPat.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picPat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPat.Image = My.Resources.Resources.DefaultPic
        Me.picPat.Location = New System.Drawing.Point(459, 2)
        Me.picPat.Name = "picPat"
        Me.picPat.Size = New System.Drawing.Size(209, 186)
        Me.picPat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPat.TabIndex = 126
        Me.picPat.TabStop = False
        '
        'TabReview
        '
        Me.TabReview.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabReview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabReview.Controls.Add(Me.dgReview)
        Me.TabReview.Controls.Add(Me.cmdReviewSave)
        Me.TabReview.Controls.Add(Me.cmdReviewAdd)
        Me.TabReview.Controls.Add(Me.chkReviewAPQ)
        Me.TabReview.Controls.Add(Me.Panel19)
        Me.TabReview.Location = New System.Drawing.Point(4, 28)
        Me.TabReview.Name = "TabReview"
        Me.TabReview.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReview.Size = New System.Drawing.Size(680, 229)
        Me.TabReview.TabIndex = 1
        Me.TabReview.Text = "Systemic Review"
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
        Me.dgReview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn4, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgReview.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgReview.EnableHeadersVisualStyles = False
        Me.dgReview.Location = New System.Drawing.Point(346, -2)
        Me.dgReview.Name = "dgReview"
        Me.dgReview.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgReview.RowHeadersVisible = False
        Me.dgReview.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgReview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgReview.Size = New System.Drawing.Size(333, 230)
        Me.dgReview.TabIndex = 122
        Me.dgReview.TabStop = False
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn4.HeaderText = "Delete"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Systemic Review"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 225
        '
        'cmdReviewSave
        '
        Me.cmdReviewSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdReviewSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdReviewSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReviewSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReviewSave.Location = New System.Drawing.Point(183, 107)
        Me.cmdReviewSave.Name = "cmdReviewSave"
        Me.cmdReviewSave.Size = New System.Drawing.Size(95, 32)
        Me.cmdReviewSave.TabIndex = 121
        Me.cmdReviewSave.TabStop = False
        Me.cmdReviewSave.Text = "Save"
        Me.cmdReviewSave.UseVisualStyleBackColor = False
        '
        'cmdReviewAdd
        '
        Me.cmdReviewAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdReviewAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdReviewAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReviewAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReviewAdd.Location = New System.Drawing.Point(183, 69)
        Me.cmdReviewAdd.Name = "cmdReviewAdd"
        Me.cmdReviewAdd.Size = New System.Drawing.Size(95, 32)
        Me.cmdReviewAdd.TabIndex = 120
        Me.cmdReviewAdd.TabStop = False
        Me.cmdReviewAdd.Text = "Add"
        Me.cmdReviewAdd.UseVisualStyleBackColor = False
        '
        'chkReviewAPQ
        '
        Me.chkReviewAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkReviewAPQ.AutoSize = True
        Me.chkReviewAPQ.Checked = True
        Me.chkReviewAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReviewAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkReviewAPQ.Location = New System.Drawing.Point(127, 162)
        Me.chkReviewAPQ.Name = "chkReviewAPQ"
        Me.chkReviewAPQ.Size = New System.Drawing.Size(150, 23)
        Me.chkReviewAPQ.TabIndex = 118
        Me.chkReviewAPQ.Text = "Add To Print Queue"
        Me.chkReviewAPQ.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.cmbReview)
        Me.Panel19.Location = New System.Drawing.Point(43, 37)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(235, 28)
        Me.Panel19.TabIndex = 123
        '
        'cmbReview
        '
        Me.cmbReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbReview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbReview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReview.FormattingEnabled = True
        Me.cmbReview.Location = New System.Drawing.Point(0, 0)
        Me.cmbReview.MaxLength = 30
        Me.cmbReview.Name = "cmbReview"
        Me.cmbReview.Size = New System.Drawing.Size(233, 27)
        Me.cmbReview.TabIndex = 119
        Me.cmbReview.Text = "Systemic Review"
        '
        'TabAllergy
        '
        Me.TabAllergy.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabAllergy.Controls.Add(Me.dgAllergy)
        Me.TabAllergy.Controls.Add(Me.cmdAllergySave)
        Me.TabAllergy.Controls.Add(Me.cmdAllergyAdd)
        Me.TabAllergy.Controls.Add(Me.chkAllergyAPQ)
        Me.TabAllergy.Controls.Add(Me.Panel25)
        Me.TabAllergy.Location = New System.Drawing.Point(4, 28)
        Me.TabAllergy.Name = "TabAllergy"
        Me.TabAllergy.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAllergy.Size = New System.Drawing.Size(680, 229)
        Me.TabAllergy.TabIndex = 4
        Me.TabAllergy.Text = "History of Allergy"
        '
        'dgAllergy
        '
        Me.dgAllergy.AllowUserToAddRows = False
        Me.dgAllergy.AllowUserToDeleteRows = False
        Me.dgAllergy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAllergy.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgAllergy.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgAllergy.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgAllergy.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAllergy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgAllergy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn10, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAllergy.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgAllergy.EnableHeadersVisualStyles = False
        Me.dgAllergy.Location = New System.Drawing.Point(347, -1)
        Me.dgAllergy.Name = "dgAllergy"
        Me.dgAllergy.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAllergy.RowHeadersVisible = False
        Me.dgAllergy.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgAllergy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAllergy.Size = New System.Drawing.Size(333, 230)
        Me.dgAllergy.TabIndex = 127
        Me.dgAllergy.TabStop = False
        '
        'DataGridViewButtonColumn10
        '
        Me.DataGridViewButtonColumn10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn10.HeaderText = "Delete"
        Me.DataGridViewButtonColumn10.Name = "DataGridViewButtonColumn10"
        Me.DataGridViewButtonColumn10.Width = 75
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "History of Allergy"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 30
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 225
        '
        'cmdAllergySave
        '
        Me.cmdAllergySave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAllergySave.BackColor = System.Drawing.Color.Transparent
        Me.cmdAllergySave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAllergySave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAllergySave.Location = New System.Drawing.Point(184, 108)
        Me.cmdAllergySave.Name = "cmdAllergySave"
        Me.cmdAllergySave.Size = New System.Drawing.Size(95, 32)
        Me.cmdAllergySave.TabIndex = 126
        Me.cmdAllergySave.TabStop = False
        Me.cmdAllergySave.Text = "Save"
        Me.cmdAllergySave.UseVisualStyleBackColor = False
        '
        'cmdAllergyAdd
        '
        Me.cmdAllergyAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAllergyAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdAllergyAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAllergyAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAllergyAdd.Location = New System.Drawing.Point(184, 70)
        Me.cmdAllergyAdd.Name = "cmdAllergyAdd"
        Me.cmdAllergyAdd.Size = New System.Drawing.Size(95, 32)
        Me.cmdAllergyAdd.TabIndex = 125
        Me.cmdAllergyAdd.TabStop = False
        Me.cmdAllergyAdd.Text = "Add"
        Me.cmdAllergyAdd.UseVisualStyleBackColor = False
        '
        'chkAllergyAPQ
        '
        Me.chkAllergyAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkAllergyAPQ.AutoSize = True
        Me.chkAllergyAPQ.Checked = True
        Me.chkAllergyAPQ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllergyAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkAllergyAPQ.Location = New System.Drawing.Point(128, 163)
        Me.chkAllergyAPQ.Name = "chkAllergyAPQ"
        Me.chkAllergyAPQ.Size = New System.Drawing.Size(150, 23)
        Me.chkAllergyAPQ.TabIndex = 124
        Me.chkAllergyAPQ.Text = "Add To Print Queue"
        Me.chkAllergyAPQ.UseVisualStyleBackColor = True
        '
        'Panel25
        '
        Me.Panel25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.cmbAllergy)
        Me.Panel25.Location = New System.Drawing.Point(44, 38)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(235, 28)
        Me.Panel25.TabIndex = 128
        '
        'cmbAllergy
        '
        Me.cmbAllergy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAllergy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbAllergy.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAllergy.FormattingEnabled = True
        Me.cmbAllergy.Location = New System.Drawing.Point(0, 0)
        Me.cmbAllergy.MaxLength = 30
        Me.cmbAllergy.Name = "cmbAllergy"
        Me.cmbAllergy.Size = New System.Drawing.Size(233, 27)
        Me.cmbAllergy.TabIndex = 119
        Me.cmbAllergy.Text = "History of Allergy"
        '
        'TabNote
        '
        Me.TabNote.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabNote.Controls.Add(Me.txtNote)
        Me.TabNote.Location = New System.Drawing.Point(4, 28)
        Me.TabNote.Name = "TabNote"
        Me.TabNote.Size = New System.Drawing.Size(680, 229)
        Me.TabNote.TabIndex = 3
        Me.TabNote.Text = "Note"
        '
        'txtNote
        '
        Me.txtNote.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNote.Location = New System.Drawing.Point(55, 22)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(575, 183)
        Me.txtNote.TabIndex = 0
        '
        'TabTeeth
        '
        Me.TabTeeth.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabTeeth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabTeeth.Controls.Add(Me.dgTeeth)
        Me.TabTeeth.Controls.Add(Me.cmdEGA)
        Me.TabTeeth.Controls.Add(Me.Label13)
        Me.TabTeeth.Controls.Add(Me.Label12)
        Me.TabTeeth.Controls.Add(Me.cmdEDDCalculate)
        Me.TabTeeth.Controls.Add(Me.Panel20)
        Me.TabTeeth.Controls.Add(Me.Panel21)
        Me.TabTeeth.Location = New System.Drawing.Point(4, 28)
        Me.TabTeeth.Name = "TabTeeth"
        Me.TabTeeth.Size = New System.Drawing.Size(680, 229)
        Me.TabTeeth.TabIndex = 2
        Me.TabTeeth.Text = "Teeth Number"
        '
        'dgTeeth
        '
        Me.dgTeeth.AllowUserToAddRows = False
        Me.dgTeeth.AllowUserToDeleteRows = False
        Me.dgTeeth.AllowUserToResizeColumns = False
        Me.dgTeeth.AllowUserToResizeRows = False
        Me.dgTeeth.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dgTeeth.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgTeeth.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgTeeth.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTeeth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgTeeth.ColumnHeadersVisible = False
        Me.dgTeeth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column20, Me.Column21, Me.Column22, Me.Column23, Me.Column24, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31})
        Me.dgTeeth.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgTeeth.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgTeeth.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgTeeth.Location = New System.Drawing.Point(16, 31)
        Me.dgTeeth.MultiSelect = False
        Me.dgTeeth.Name = "dgTeeth"
        Me.dgTeeth.ReadOnly = True
        Me.dgTeeth.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgTeeth.RowHeadersVisible = False
        Me.dgTeeth.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgTeeth.RowTemplate.Height = 40
        Me.dgTeeth.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgTeeth.Size = New System.Drawing.Size(643, 164)
        Me.dgTeeth.TabIndex = 138
        Me.dgTeeth.TabStop = False
        '
        'Column4
        '
        Me.Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column4.HeaderText = "A8"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 40
        '
        'Column5
        '
        Me.Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column5.HeaderText = "A7"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 40
        '
        'Column6
        '
        Me.Column6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column6.HeaderText = "A6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 40
        '
        'Column7
        '
        Me.Column7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column7.HeaderText = "A5"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 40
        '
        'Column20
        '
        Me.Column20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column20.HeaderText = "A4"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 40
        '
        'Column21
        '
        Me.Column21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column21.HeaderText = "A3"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 40
        '
        'Column22
        '
        Me.Column22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column22.HeaderText = "A2"
        Me.Column22.Name = "Column22"
        Me.Column22.ReadOnly = True
        Me.Column22.Width = 40
        '
        'Column23
        '
        Me.Column23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column23.HeaderText = "A1"
        Me.Column23.Name = "Column23"
        Me.Column23.ReadOnly = True
        Me.Column23.Width = 40
        '
        'Column24
        '
        Me.Column24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column24.HeaderText = "B1"
        Me.Column24.Name = "Column24"
        Me.Column24.ReadOnly = True
        Me.Column24.Width = 40
        '
        'Column25
        '
        Me.Column25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column25.HeaderText = "B2"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        Me.Column25.Width = 40
        '
        'Column26
        '
        Me.Column26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column26.HeaderText = "B3"
    End Sub

End Class
