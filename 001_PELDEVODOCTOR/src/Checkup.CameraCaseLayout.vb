Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Checkup))
        '
        'Column26
        '
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        Me.Column26.Width = 40
        '
        'Column27
        '
        Me.Column27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column27.HeaderText = "B4"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        Me.Column27.Width = 40
        '
        'Column28
        '
        Me.Column28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column28.HeaderText = "B5"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Width = 40
        '
        'Column29
        '
        Me.Column29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column29.HeaderText = "B6"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        Me.Column29.Width = 40
        '
        'Column30
        '
        Me.Column30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column30.HeaderText = "B7"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        Me.Column30.Width = 40
        '
        'Column31
        '
        Me.Column31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column31.HeaderText = "B8"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        Me.Column31.Width = 40
        '
        'cmdEGA
        '
        Me.cmdEGA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdEGA.BackColor = System.Drawing.Color.Transparent
        Me.cmdEGA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEGA.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEGA.Location = New System.Drawing.Point(357, 127)
        Me.cmdEGA.Name = "cmdEGA"
        Me.cmdEGA.Size = New System.Drawing.Size(95, 32)
        Me.cmdEGA.TabIndex = 150
        Me.cmdEGA.TabStop = False
        Me.cmdEGA.Text = "Add EGA"
        Me.cmdEGA.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(165, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 19)
        Me.Label13.TabIndex = 149
        Me.Label13.Text = "EDD :"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(165, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 19)
        Me.Label12.TabIndex = 148
        Me.Label12.Text = "LMP :"
        '
        'cmdEDDCalculate
        '
        Me.cmdEDDCalculate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdEDDCalculate.BackColor = System.Drawing.Color.Transparent
        Me.cmdEDDCalculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEDDCalculate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEDDCalculate.Location = New System.Drawing.Point(218, 127)
        Me.cmdEDDCalculate.Name = "cmdEDDCalculate"
        Me.cmdEDDCalculate.Size = New System.Drawing.Size(95, 32)
        Me.cmdEDDCalculate.TabIndex = 147
        Me.cmdEDDCalculate.TabStop = False
        Me.cmdEDDCalculate.Text = "Add EDD"
        Me.cmdEDDCalculate.UseVisualStyleBackColor = False
        '
        'Panel20
        '
        Me.Panel20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.dtLMP)
        Me.Panel20.Location = New System.Drawing.Point(217, 41)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(235, 32)
        Me.Panel20.TabIndex = 151
        '
        'dtLMP
        '
        Me.dtLMP.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLMP.CustomFormat = "dd MMMM yyyy"
        Me.dtLMP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtLMP.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLMP.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtLMP.Location = New System.Drawing.Point(0, 0)
        Me.dtLMP.Name = "dtLMP"
        Me.dtLMP.Size = New System.Drawing.Size(233, 31)
        Me.dtLMP.TabIndex = 145
        Me.dtLMP.TabStop = False
        Me.dtLMP.Value = New Date(2014, 7, 11, 21, 43, 47, 0)
        '
        'Panel21
        '
        Me.Panel21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.dtEDD)
        Me.Panel21.Location = New System.Drawing.Point(216, 88)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(235, 32)
        Me.Panel21.TabIndex = 152
        '
        'dtEDD
        '
        Me.dtEDD.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEDD.CustomFormat = "dd MMMM yyyy"
        Me.dtEDD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtEDD.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtEDD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEDD.Location = New System.Drawing.Point(0, 0)
        Me.dtEDD.Name = "dtEDD"
        Me.dtEDD.Size = New System.Drawing.Size(233, 31)
        Me.dtEDD.TabIndex = 146
        Me.dtEDD.TabStop = False
        Me.dtEDD.Value = New Date(2014, 7, 11, 21, 43, 47, 0)
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2, 338)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 19)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "Referred By :"
        '
        'cmdSaveApp
        '
        Me.cmdSaveApp.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSaveApp.BackColor = System.Drawing.Color.Transparent
        Me.cmdSaveApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSaveApp.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveApp.Location = New System.Drawing.Point(575, 579)
        Me.cmdSaveApp.Name = "cmdSaveApp"
        Me.cmdSaveApp.Size = New System.Drawing.Size(118, 31)
        Me.cmdSaveApp.TabIndex = 35
        Me.cmdSaveApp.Text = "Save && Appoint"
        Me.cmdSaveApp.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSave.BackColor = System.Drawing.Color.Transparent
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(474, 579)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(95, 31)
        Me.cmdSave.TabIndex = 34
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdSavePrint
        '
        Me.cmdSavePrint.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSavePrint.BackColor = System.Drawing.Color.Transparent
        Me.cmdSavePrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSavePrint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSavePrint.Location = New System.Drawing.Point(808, 579)
        Me.cmdSavePrint.Name = "cmdSavePrint"
        Me.cmdSavePrint.Size = New System.Drawing.Size(120, 31)
        Me.cmdSavePrint.TabIndex = 37
        Me.cmdSavePrint.Text = "Save && Print"
        Me.cmdSavePrint.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdDelete.BackColor = System.Drawing.Color.Transparent
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(934, 579)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(95, 31)
        Me.cmdDelete.TabIndex = 38
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.Location = New System.Drawing.Point(374, 579)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(95, 31)
        Me.cmdNew.TabIndex = 33
        Me.cmdNew.Text = "New"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'dgDateTime
        '
        Me.dgDateTime.AllowUserToAddRows = False
        Me.dgDateTime.AllowUserToDeleteRows = False
        Me.dgDateTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDateTime.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgDateTime.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgDateTime.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgDateTime.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgDateTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgDateTime.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnDateTime, Me.Column18, Me.Column19})
        Me.dgDateTime.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDateTime.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgDateTime.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgDateTime.EnableHeadersVisualStyles = False
        Me.dgDateTime.Location = New System.Drawing.Point(-1, -2)
        Me.dgDateTime.MultiSelect = False
        Me.dgDateTime.Name = "dgDateTime"
        Me.dgDateTime.ReadOnly = True
        Me.dgDateTime.RowHeadersVisible = False
        Me.dgDateTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgDateTime.Size = New System.Drawing.Size(333, 300)
        Me.dgDateTime.TabIndex = 118
        Me.dgDateTime.TabStop = False
        '
        'ColumnDateTime
        '
        DataGridViewCellStyle18.Format = "F"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.ColumnDateTime.DefaultCellStyle = DataGridViewCellStyle18
        Me.ColumnDateTime.HeaderText = "Checkup Date & Time"
        Me.ColumnDateTime.Name = "ColumnDateTime"
        Me.ColumnDateTime.ReadOnly = True
        Me.ColumnDateTime.Width = 170
        '
        'Column18
        '
        Me.Column18.HeaderText = "Checkup No."
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 85
        '
        'Column19
        '
        Me.Column19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column19.HeaderText = "View"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 50
        '
        'OpenFile
        '
        Me.OpenFile.SupportMultiDottedExtensions = True
        Me.OpenFile.Title = "Browse the file and press OK."
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(930, 625)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 129
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'chkPPreview
        '
        Me.chkPPreview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkPPreview.AutoSize = True
        Me.chkPPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPPreview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPPreview.Location = New System.Drawing.Point(695, 584)
        Me.chkPPreview.Name = "chkPPreview"
        Me.chkPPreview.Size = New System.Drawing.Size(110, 23)
        Me.chkPPreview.TabIndex = 36
        Me.chkPPreview.Text = "Print Preview"
        Me.chkPPreview.UseVisualStyleBackColor = True
        '
        'grpCam
        '
        Me.grpCam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.grpCam.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.grpCam.Controls.Add(Me.cmdBrowse)
        Me.grpCam.Controls.Add(Me.Panel16)
        Me.grpCam.Controls.Add(Me.imgChkPic)
        Me.grpCam.Controls.Add(Me.cmdCancel)
        Me.grpCam.Controls.Add(Me.cmdStart)
        Me.grpCam.Controls.Add(Me.cmdCamCapture)
        Me.grpCam.Controls.Add(Me.lblCam)
        Me.grpCam.Controls.Add(Me.imgPatPic)
        Me.grpCam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.grpCam.Location = New System.Drawing.Point(355, 39)
        Me.grpCam.Name = "grpCam"
        Me.grpCam.Size = New System.Drawing.Size(690, 608)
        Me.grpCam.TabIndex = 139
        Me.grpCam.TabStop = False
        Me.grpCam.Visible = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBrowse.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowse.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowse.Location = New System.Drawing.Point(420, 568)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(95, 31)
        Me.cmdBrowse.TabIndex = 38
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.cmbCams)
        Me.Panel16.Location = New System.Drawing.Point(165, 533)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(351, 29)
        Me.Panel16.TabIndex = 41
        '
        'cmbCams
        '
        Me.cmbCams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCams.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCams.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCams.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCams.FormattingEnabled = True
        Me.cmbCams.Location = New System.Drawing.Point(0, 0)
        Me.cmbCams.MaxLength = 6
        Me.cmbCams.Name = "cmbCams"
        Me.cmbCams.Size = New System.Drawing.Size(349, 27)
        Me.cmbCams.TabIndex = 35
        '
        'imgChkPic
        '
        Me.imgChkPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.imgChkPic.BackColor = System.Drawing.Color.PowderBlue
        Me.imgChkPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgChkPic.Location = New System.Drawing.Point(86, 59)
        Me.imgChkPic.Name = "imgChkPic"
        Me.imgChkPic.Size = New System.Drawing.Size(517, 470)
        Me.imgChkPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgChkPic.TabIndex = 40
        Me.imgChkPic.TabStop = False
        Me.imgChkPic.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(615, 12)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(63, 31)
        Me.cmdCancel.TabIndex = 38
        Me.cmdCancel.Text = "Close"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdStart.BackColor = System.Drawing.Color.Transparent
        Me.cmdStart.Enabled = False
        Me.cmdStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStart.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(165, 568)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(95, 31)
        Me.cmdStart.TabIndex = 37
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'cmdCamCapture
        '
        Me.cmdCamCapture.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCamCapture.BackColor = System.Drawing.Color.Transparent
        Me.cmdCamCapture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCamCapture.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCamCapture.Location = New System.Drawing.Point(295, 568)
        Me.cmdCamCapture.Name = "cmdCamCapture"
        Me.cmdCamCapture.Size = New System.Drawing.Size(95, 31)
        Me.cmdCamCapture.TabIndex = 39
        Me.cmdCamCapture.Text = "Capture"
        Me.cmdCamCapture.UseVisualStyleBackColor = False
        '
        'lblCam
        '
        Me.lblCam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCam.BackColor = System.Drawing.Color.Black
        Me.lblCam.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCam.ForeColor = System.Drawing.Color.White
        Me.lblCam.Location = New System.Drawing.Point(1, 8)
        Me.lblCam.Name = "lblCam"
        Me.lblCam.Size = New System.Drawing.Size(688, 38)
        Me.lblCam.TabIndex = 34
        Me.lblCam.Text = "WEB CAM"
        Me.lblCam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgPatPic
        '
        Me.imgPatPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.imgPatPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgPatPic.Image = My.Resources.Resources.DefaultPic
        Me.imgPatPic.Location = New System.Drawing.Point(86, 59)
        Me.imgPatPic.Name = "imgPatPic"
        Me.imgPatPic.Size = New System.Drawing.Size(517, 470)
        Me.imgPatPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPatPic.TabIndex = 33
        Me.imgPatPic.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblStatus.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStatus.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(3, 41)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(341, 55)
        Me.lblStatus.TabIndex = 140
        Me.lblStatus.Text = "You are making a new checkup"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdMedCerti
        '
        Me.cmdMedCerti.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdMedCerti.BackColor = System.Drawing.Color.Transparent
        Me.cmdMedCerti.Enabled = False
        Me.cmdMedCerti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMedCerti.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMedCerti.Location = New System.Drawing.Point(6, 579)
        Me.cmdMedCerti.Name = "cmdMedCerti"
        Me.cmdMedCerti.Size = New System.Drawing.Size(157, 31)
        Me.cmdMedCerti.TabIndex = 141
        Me.cmdMedCerti.TabStop = False
        Me.cmdMedCerti.Text = "Medical Certificate"
        Me.cmdMedCerti.UseVisualStyleBackColor = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Location = New System.Drawing.Point(6, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(100, 38)
        Me.cmdRefresh.TabIndex = 142
        Me.cmdRefresh.TabStop = False
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'tmCTime
        '
        Me.tmCTime.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.tmCTime.CalendarFont = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmCTime.CustomFormat = "dd MMMM yyyy     hh:mm:ss tt"
        Me.tmCTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmCTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tmCTime.Location = New System.Drawing.Point(4, 10)
        Me.tmCTime.Name = "tmCTime"
        Me.tmCTime.ShowUpDown = True
        Me.tmCTime.Size = New System.Drawing.Size(339, 31)
        Me.tmCTime.TabIndex = 143
        Me.tmCTime.TabStop = False
        Me.tmCTime.Value = New Date(2014, 7, 11, 21, 43, 47, 0)
        '
        'dgCaseList
        '
        Me.dgCaseList.AllowUserToAddRows = False
        Me.dgCaseList.AllowUserToDeleteRows = False
        Me.dgCaseList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgCaseList.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgCaseList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgCaseList.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgCaseList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCaseList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgCaseList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgCaseList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column38, Me.DataGridViewTextBoxColumn14, Me.Column37, Me.Column36, Me.DataGridViewButtonColumn9})
        Me.dgCaseList.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgCaseList.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgCaseList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgCaseList.EnableHeadersVisualStyles = False
        Me.dgCaseList.Location = New System.Drawing.Point(-1, -2)
        Me.dgCaseList.MultiSelect = False
        Me.dgCaseList.Name = "dgCaseList"
        Me.dgCaseList.ReadOnly = True
        Me.dgCaseList.RowHeadersVisible = False
        Me.dgCaseList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgCaseList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgCaseList.Size = New System.Drawing.Size(333, 423)
        Me.dgCaseList.TabIndex = 144
        Me.dgCaseList.TabStop = False
        '
        'Column38
        '
        Me.Column38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column38.HeaderText = "Delete"
        Me.Column38.Name = "Column38"
        Me.Column38.ReadOnly = True
        Me.Column38.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Case No."
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 70
        '
        'Column37
        '
        Me.Column37.HeaderText = "Case Topic"
        Me.Column37.Name = "Column37"
        Me.Column37.ReadOnly = True
        '
        'Column36
        '
        Me.Column36.HeaderText = "Visits"
        Me.Column36.Name = "Column36"
        Me.Column36.ReadOnly = True
        Me.Column36.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column36.Width = 40
        '
        'DataGridViewButtonColumn9
        '
        Me.DataGridViewButtonColumn9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGridViewButtonColumn9.HeaderText = "Select"
        Me.DataGridViewButtonColumn9.Name = "DataGridViewButtonColumn9"
        Me.DataGridViewButtonColumn9.ReadOnly = True
        Me.DataGridViewButtonColumn9.Width = 50
        '
        'GrpCaseCheckup
        '
        Me.GrpCaseCheckup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.GrpCaseCheckup.BackColor = System.Drawing.Color.Black
        Me.GrpCaseCheckup.Controls.Add(Me.tabCaseCheckup)
        Me.GrpCaseCheckup.Controls.Add(Me.tmCTime)
        Me.GrpCaseCheckup.Controls.Add(Me.lblStatus)
        Me.GrpCaseCheckup.Location = New System.Drawing.Point(6, 32)
        Me.GrpCaseCheckup.Name = "GrpCaseCheckup"
        Me.GrpCaseCheckup.Size = New System.Drawing.Size(347, 541)
        Me.GrpCaseCheckup.TabIndex = 145
        Me.GrpCaseCheckup.TabStop = False
        '
        'tabCaseCheckup
        '
        Me.tabCaseCheckup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.tabCaseCheckup.Controls.Add(Me.TabCaseList)
        Me.tabCaseCheckup.Controls.Add(Me.tabCheckup)
        Me.tabCaseCheckup.Location = New System.Drawing.Point(3, 96)
        Me.tabCaseCheckup.Name = "tabCaseCheckup"
        Me.tabCaseCheckup.SelectedIndex = 0
        Me.tabCaseCheckup.Size = New System.Drawing.Size(341, 445)
        Me.tabCaseCheckup.TabIndex = 145
        '
        'TabCaseList
        '
        Me.TabCaseList.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.TabCaseList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabCaseList.Controls.Add(Me.dgCaseList)
        Me.TabCaseList.Location = New System.Drawing.Point(4, 22)
        Me.TabCaseList.Name = "TabCaseList"
        Me.TabCaseList.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCaseList.Size = New System.Drawing.Size(333, 419)
        Me.TabCaseList.TabIndex = 0
        Me.TabCaseList.Text = "Case List"
        '
        'tabCheckup
        '
        Me.tabCheckup.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.tabCheckup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabCheckup.Controls.Add(Me.Panel23)
        Me.tabCheckup.Controls.Add(Me.Panel22)
        Me.tabCheckup.Controls.Add(Me.ChkTrtDoctorAPQ)
        Me.tabCheckup.Controls.Add(Me.dgDateTime)
        Me.tabCheckup.Controls.Add(Me.Label14)
        Me.tabCheckup.Controls.Add(Me.Label9)
        Me.tabCheckup.Controls.Add(Me.TxtTrtDoctor)
        Me.tabCheckup.Controls.Add(Me.Label10)
        Me.tabCheckup.Location = New System.Drawing.Point(4, 22)
        Me.tabCheckup.Name = "tabCheckup"
        Me.tabCheckup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCheckup.Size = New System.Drawing.Size(333, 419)
        Me.tabCheckup.TabIndex = 1
        Me.tabCheckup.Text = "Checkup List"
        '
        'Panel23
        '
        Me.Panel23.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.cmbCaseTopic)
        Me.Panel23.Location = New System.Drawing.Point(94, 307)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(230, 26)
        Me.Panel23.TabIndex = 153
        Me.Panel23.TabStop = True
        '
        'cmbCaseTopic
        '
        Me.cmbCaseTopic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCaseTopic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCaseTopic.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCaseTopic.FormattingEnabled = True
        Me.cmbCaseTopic.Location = New System.Drawing.Point(0, 0)
        Me.cmbCaseTopic.MaxLength = 30
        Me.cmbCaseTopic.Name = "cmbCaseTopic"
        Me.cmbCaseTopic.Size = New System.Drawing.Size(228, 27)
        Me.cmbCaseTopic.TabIndex = 154
        '
        'Panel22
        '
        Me.Panel22.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cmbRef)
        Me.Panel22.Location = New System.Drawing.Point(94, 338)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(230, 26)
        Me.Panel22.TabIndex = 157
        '
        'ChkTrtDoctorAPQ
        '
        Me.ChkTrtDoctorAPQ.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ChkTrtDoctorAPQ.AutoSize = True
        Me.ChkTrtDoctorAPQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkTrtDoctorAPQ.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkTrtDoctorAPQ.Location = New System.Drawing.Point(191, 395)
        Me.ChkTrtDoctorAPQ.Name = "ChkTrtDoctorAPQ"
        Me.ChkTrtDoctorAPQ.Size = New System.Drawing.Size(127, 19)
        Me.ChkTrtDoctorAPQ.TabIndex = 156
        Me.ChkTrtDoctorAPQ.TabStop = False
        Me.ChkTrtDoctorAPQ.Text = "Add To Print Queue"
        Me.ChkTrtDoctorAPQ.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 19)
        Me.Label14.TabIndex = 152
        Me.Label14.Text = "Case Topic :"
        '
        'TxtTrtDoctor
        '
        Me.TxtTrtDoctor.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxtTrtDoctor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTrtDoctor.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTrtDoctor.Location = New System.Drawing.Point(94, 368)
        Me.TxtTrtDoctor.MaxLength = 30
        Me.TxtTrtDoctor.Name = "TxtTrtDoctor"
        Me.TxtTrtDoctor.Size = New System.Drawing.Size(230, 27)
        Me.TxtTrtDoctor.TabIndex = 155
        Me.TxtTrtDoctor.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 370)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 19)
        Me.Label10.TabIndex = 149
        Me.Label10.Text = "Trt. Doctor :"
        '
        'OpenImg
        '
        Me.OpenImg.Filter = "Image Files|*.jpg;*.jpeg;*.png;*.bmp"
        Me.OpenImg.SupportMultiDottedExtensions = True
        Me.OpenImg.Title = "Browse the file and press OK."
        '
        'dgAdd
        '
        Me.dgAdd.AllowUserToAddRows = False
        Me.dgAdd.AllowUserToDeleteRows = False
        Me.dgAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgAdd.BackgroundColor = System.Drawing.Color.DarkGray
        Me.dgAdd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgAdd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.dgAdd.Location = New System.Drawing.Point(-1, 69)
        Me.dgAdd.Name = "dgAdd"
        Me.dgAdd.ReadOnly = True
        Me.dgAdd.Size = New System.Drawing.Size(348, 40)
        Me.dgAdd.TabIndex = 294
        Me.dgAdd.TabStop = False
        Me.dgAdd.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn15.HeaderText = "Particulars"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 200
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn16.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dgDeduct
        '
        Me.dgDeduct.AllowUserToAddRows = False
        Me.dgDeduct.AllowUserToDeleteRows = False
        Me.dgDeduct.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgDeduct.BackgroundColor = System.Drawing.Color.DarkGray
        Me.dgDeduct.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDeduct.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.dgDeduct.Location = New System.Drawing.Point(292, 25)
        Me.dgDeduct.Name = "dgDeduct"
        Me.dgDeduct.ReadOnly = True
        Me.dgDeduct.Size = New System.Drawing.Size(349, 40)
        Me.dgDeduct.TabIndex = 295
        Me.dgDeduct.TabStop = False
        Me.dgDeduct.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn17.HeaderText = "Particulars"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 200
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn18.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Checkup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1052, 647)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.cmdMedCerti)
        Me.Controls.Add(Me.GrpCaseCheckup)
        Me.Controls.Add(Me.grpCam)
        Me.Controls.Add(Me.TabTab)
        Me.Controls.Add(Me.tbCheckup)
        Me.Controls.Add(Me.cmdSaveApp)
        Me.Controls.Add(Me.chkPPreview)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdSavePrint)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Checkup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CHECKUP"
        CType(Me.dgObserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTrtDone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgTrtPlan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCheckup.ResumeLayout(False)
        Me.TabComplaint.ResumeLayout(False)
        Me.TabComplaint.PerformLayout()
        CType(Me.dgComplaint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabObs.ResumeLayout(False)
        Me.TabObs.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabInvest.ResumeLayout(False)
        Me.TabInvest.PerformLayout()
        CType(Me.dgInvest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TabDia.ResumeLayout(False)
        Me.TabDia.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.dgDiagnosis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.TabTrt.ResumeLayout(False)
        Me.TabTrtIn.ResumeLayout(False)
        Me.TabTrtPlan.ResumeLayout(False)
        Me.TabTrtPlan.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.TabTrtDone.ResumeLayout(False)
        Me.TabTrtDone.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.TabTrtData.ResumeLayout(False)
        Me.TabTrtData.PerformLayout()
        CType(Me.dgTrtData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPresc.ResumeLayout(False)
        Me.TabPresc.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.TabPrescIn.ResumeLayout(False)
        Me.TabNewPresc.ResumeLayout(False)
        Me.TabNewPresc.PerformLayout()
        CType(Me.dgPrescribe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOldPresc.ResumeLayout(False)
        CType(Me.dgOldPresc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TabOther.ResumeLayout(False)
        Me.TabOther.PerformLayout()
        CType(Me.dgInstruct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.TabFees.ResumeLayout(False)
        Me.TabFees.PerformLayout()
        Me.TabFeesIn.ResumeLayout(False)
        Me.TabNewFees.ResumeLayout(False)
        CType(Me.dgFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOldFees.ResumeLayout(False)
        CType(Me.dgOldFees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.TabCase.ResumeLayout(False)
        CType(Me.dgCaseSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabTab.ResumeLayout(False)
        Me.TabPatient.ResumeLayout(False)
        Me.TabPatient.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        CType(Me.picPat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabReview.ResumeLayout(False)
        Me.TabReview.PerformLayout()
        CType(Me.dgReview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.TabAllergy.ResumeLayout(False)
        Me.TabAllergy.PerformLayout()
        CType(Me.dgAllergy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.TabNote.ResumeLayout(False)
        Me.TabNote.PerformLayout()
        Me.TabTeeth.ResumeLayout(False)
        Me.TabTeeth.PerformLayout()
        CType(Me.dgTeeth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        CType(Me.dgDateTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCam.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        CType(Me.imgChkPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPatPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgCaseList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCaseCheckup.ResumeLayout(False)
        Me.tabCaseCheckup.ResumeLayout(False)
        Me.TabCaseList.ResumeLayout(False)
        Me.tabCheckup.ResumeLayout(False)
        Me.tabCheckup.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        CType(Me.dgAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgDeduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
