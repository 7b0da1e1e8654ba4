<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Payments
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
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dgNameList = New System.Windows.Forms.DataGridView()
        Me.ColumnDName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblDistBar = New System.Windows.Forms.Label()
        Me.lblDistName = New System.Windows.Forms.Label()
        Me.lblDueBar = New System.Windows.Forms.Label()
        Me.lblDue = New System.Windows.Forms.Label()
        Me.lblDateBar = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblModeBar = New System.Windows.Forms.Label()
        Me.cmbMode = New System.Windows.Forms.ComboBox()
        Me.lblCrDrBar = New System.Windows.Forms.Label()
        Me.cmbCrDr = New System.Windows.Forms.ComboBox()
        Me.lblCrDrHint = New System.Windows.Forms.Label()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.txtamt = New System.Windows.Forms.TextBox()
        Me.lblNrBar = New System.Windows.Forms.Label()
        Me.txtNr = New System.Windows.Forms.TextBox()
        Me.lblBillBar = New System.Windows.Forms.Label()
        Me.cmbBill = New System.Windows.Forms.ComboBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.dgPay = New System.Windows.Forms.DataGridView()
        Me.ColumnEntry = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPaid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRecv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnEntryFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnPrint = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.dgNameList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPay, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Size = New System.Drawing.Size(760, 38)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "PAYMENTS ENTRY"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Location = New System.Drawing.Point(10, 48)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(230, 27)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = "Search..."
        '
        'dgNameList
        '
        Me.dgNameList.AllowUserToAddRows = False
        Me.dgNameList.AllowUserToDeleteRows = False
        Me.dgNameList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgNameList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgNameList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnDName})
        Me.dgNameList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgNameList.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgNameList.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgNameList.EnableHeadersVisualStyles = False
        Me.dgNameList.RowHeadersVisible = False
        Me.dgNameList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgNameList.Location = New System.Drawing.Point(10, 80)
        Me.dgNameList.Name = "dgNameList"
        Me.dgNameList.Size = New System.Drawing.Size(230, 470)
        Me.dgNameList.TabIndex = 2
        '
        'lblDistBar
        '
        Me.lblDistBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDistBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDistBar.Location = New System.Drawing.Point(250, 48)
        Me.lblDistBar.Name = "lblDistBar"
        Me.lblDistBar.Size = New System.Drawing.Size(110, 27)
        Me.lblDistBar.TabIndex = 3
        Me.lblDistBar.Text = "Distributor :"
        '
        'lblDistName
        '
        Me.lblDistName.BackColor = System.Drawing.Color.Transparent
        Me.lblDistName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistName.Location = New System.Drawing.Point(365, 48)
        Me.lblDistName.Name = "lblDistName"
        Me.lblDistName.Size = New System.Drawing.Size(385, 27)
        Me.lblDistName.TabIndex = 4
        Me.lblDistName.Text = ""
        '
        'lblDueBar
        '
        Me.lblDueBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDueBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDueBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDueBar.Location = New System.Drawing.Point(250, 80)
        Me.lblDueBar.Name = "lblDueBar"
        Me.lblDueBar.Size = New System.Drawing.Size(110, 27)
        Me.lblDueBar.TabIndex = 5
        Me.lblDueBar.Text = "Balance Due :"
        '
        'lblDue
        '
        Me.lblDue.BackColor = System.Drawing.Color.Transparent
        Me.lblDue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDue.Location = New System.Drawing.Point(365, 80)
        Me.lblDue.Name = "lblDue"
        Me.lblDue.Size = New System.Drawing.Size(150, 27)
        Me.lblDue.TabIndex = 6
        Me.lblDue.Text = "0.00"
        '
        'lblDateBar
        '
        Me.lblDateBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDateBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateBar.Location = New System.Drawing.Point(250, 112)
        Me.lblDateBar.Name = "lblDateBar"
        Me.lblDateBar.Size = New System.Drawing.Size(110, 27)
        Me.lblDateBar.TabIndex = 7
        Me.lblDateBar.Text = "Date :"
        '
        'dtDate
        '
        Me.dtDate.CustomFormat = "dd MMMM yyyy"
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(365, 112)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(200, 27)
        Me.dtDate.TabIndex = 8
        '
        'lblModeBar
        '
        Me.lblModeBar.BackColor = System.Drawing.Color.Transparent
        Me.lblModeBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblModeBar.Location = New System.Drawing.Point(250, 144)
        Me.lblModeBar.Name = "lblModeBar"
        Me.lblModeBar.Size = New System.Drawing.Size(110, 27)
        Me.lblModeBar.TabIndex = 9
        Me.lblModeBar.Text = "*Mode :"
        '
        'cmbMode
        '
        Me.cmbMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbMode.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMode.FormattingEnabled = True
        Me.cmbMode.Items.AddRange(New Object() {"Cash", "Bank"})
        Me.cmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMode.Location = New System.Drawing.Point(365, 144)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(120, 27)
        Me.cmbMode.TabIndex = 10
        '
        'lblCrDrBar
        '
        Me.lblCrDrBar.BackColor = System.Drawing.Color.Transparent
        Me.lblCrDrBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrDrBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCrDrBar.Location = New System.Drawing.Point(250, 176)
        Me.lblCrDrBar.Name = "lblCrDrBar"
        Me.lblCrDrBar.Size = New System.Drawing.Size(110, 27)
        Me.lblCrDrBar.TabIndex = 11
        Me.lblCrDrBar.Text = "*Type :"
        '
        'cmbCrDr
        '
        Me.cmbCrDr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbCrDr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCrDr.FormattingEnabled = True
        Me.cmbCrDr.Items.AddRange(New Object() {"Credit", "Debit"})
        Me.cmbCrDr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCrDr.Location = New System.Drawing.Point(365, 176)
        Me.cmbCrDr.Name = "cmbCrDr"
        Me.cmbCrDr.Size = New System.Drawing.Size(120, 27)
        Me.cmbCrDr.TabIndex = 12
        '
        'lblCrDrHint
        '
        Me.lblCrDrHint.BackColor = System.Drawing.Color.Transparent
        Me.lblCrDrHint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCrDrHint.Location = New System.Drawing.Point(490, 176)
        Me.lblCrDrHint.Name = "lblCrDrHint"
        Me.lblCrDrHint.Size = New System.Drawing.Size(260, 27)
        Me.lblCrDrHint.TabIndex = 13
        Me.lblCrDrHint.Text = "Credit: paid to / Debit: received from"
        '
        'lblamt
        '
        Me.lblamt.BackColor = System.Drawing.Color.Transparent
        Me.lblamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblamt.Location = New System.Drawing.Point(250, 208)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(110, 27)
        Me.lblamt.TabIndex = 14
        Me.lblamt.Text = "*Amount :"
        '
        'txtamt
        '
        Me.txtamt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtamt.MaxLength = 12
        Me.txtamt.Location = New System.Drawing.Point(365, 208)
        Me.txtamt.Name = "txtamt"
        Me.txtamt.Size = New System.Drawing.Size(150, 27)
        Me.txtamt.TabIndex = 15
        '
        'lblNrBar
        '
        Me.lblNrBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNrBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNrBar.Location = New System.Drawing.Point(250, 240)
        Me.lblNrBar.Name = "lblNrBar"
        Me.lblNrBar.Size = New System.Drawing.Size(110, 27)
        Me.lblNrBar.TabIndex = 16
        Me.lblNrBar.Text = "Narration :"
        '
        'txtNr
        '
        Me.txtNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNr.MaxLength = 50
        Me.txtNr.Location = New System.Drawing.Point(365, 240)
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(385, 27)
        Me.txtNr.TabIndex = 17
        '
        'lblBillBar
        '
        Me.lblBillBar.BackColor = System.Drawing.Color.Transparent
        Me.lblBillBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBillBar.Location = New System.Drawing.Point(250, 272)
        Me.lblBillBar.Name = "lblBillBar"
        Me.lblBillBar.Size = New System.Drawing.Size(110, 27)
        Me.lblBillBar.TabIndex = 18
        Me.lblBillBar.Text = "Bill No. :"
        '
        'cmbBill
        '
        Me.cmbBill.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbBill.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBill.FormattingEnabled = True
        Me.cmbBill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBill.Location = New System.Drawing.Point(365, 272)
        Me.cmbBill.Name = "cmbBill"
        Me.cmbBill.Size = New System.Drawing.Size(200, 27)
        Me.cmbBill.TabIndex = 19
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.UseVisualStyleBackColor = False
        Me.cmdAdd.Location = New System.Drawing.Point(365, 308)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(100, 32)
        Me.cmdAdd.TabIndex = 20
        Me.cmdAdd.Text = "Save"
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.Transparent
        Me.cmdNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.UseVisualStyleBackColor = False
        Me.cmdNew.Location = New System.Drawing.Point(470, 308)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 32)
        Me.cmdNew.TabIndex = 21
        Me.cmdNew.Text = "New"
        '
        'dgPay
        '
        Me.dgPay.AllowUserToAddRows = False
        Me.dgPay.AllowUserToDeleteRows = False
        Me.dgPay.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnEntry, Me.ColumnDate, Me.ColumnMode, Me.ColumnPaid, Me.ColumnRecv, Me.ColumnNote, Me.ColumnEntryFull, Me.ColumnPrint, Me.ColumnDelete})
        Me.dgPay.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgPay.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgPay.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPay.EnableHeadersVisualStyles = False
        Me.dgPay.RowHeadersVisible = False
        Me.dgPay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPay.Location = New System.Drawing.Point(250, 350)
        Me.dgPay.Name = "dgPay"
        Me.dgPay.Size = New System.Drawing.Size(500, 200)
        Me.dgPay.TabIndex = 22
        '
        'ColumnDName
        '
        Me.ColumnDName.HeaderText = "Distributor"
        Me.ColumnDName.Name = "ColumnDName"
        Me.ColumnDName.ReadOnly = True
        Me.ColumnDName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDName.Width = 210
        '
        'ColumnEntry
        '
        Me.ColumnEntry.HeaderText = "Payment No."
        Me.ColumnEntry.Name = "ColumnEntry"
        Me.ColumnEntry.ReadOnly = True
        Me.ColumnEntry.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnEntry.Width = 85
        '
        'ColumnDate
        '
        Me.ColumnDate.HeaderText = "Date"
        Me.ColumnDate.Name = "ColumnDate"
        Me.ColumnDate.ReadOnly = True
        Me.ColumnDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDate.Width = 85
        '
        'ColumnMode
        '
        Me.ColumnMode.HeaderText = "Mode"
        Me.ColumnMode.Name = "ColumnMode"
        Me.ColumnMode.ReadOnly = True
        Me.ColumnMode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnMode.Width = 45
        '
        'ColumnPaid
        '
        Me.ColumnPaid.HeaderText = "Paid"
        Me.ColumnPaid.Name = "ColumnPaid"
        Me.ColumnPaid.ReadOnly = True
        Me.ColumnPaid.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnPaid.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPaid.Width = 70
        '
        'ColumnRecv
        '
        Me.ColumnRecv.HeaderText = "Received"
        Me.ColumnRecv.Name = "ColumnRecv"
        Me.ColumnRecv.ReadOnly = True
        Me.ColumnRecv.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnRecv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnRecv.Width = 70
        '
        'ColumnNote
        '
        Me.ColumnNote.HeaderText = "Narration"
        Me.ColumnNote.Name = "ColumnNote"
        Me.ColumnNote.ReadOnly = True
        Me.ColumnNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnNote.Width = 100
        '
        'ColumnEntryFull
        '
        Me.ColumnEntryFull.HeaderText = "EntryNumber"
        Me.ColumnEntryFull.Name = "ColumnEntryFull"
        Me.ColumnEntryFull.ReadOnly = True
        Me.ColumnEntryFull.Visible = False
        Me.ColumnEntryFull.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnEntryFull.Width = 50
        '
        'ColumnPrint
        '
        Me.ColumnPrint.HeaderText = "Print"
        Me.ColumnPrint.Name = "ColumnPrint"
        Me.ColumnPrint.ReadOnly = True
        Me.ColumnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnPrint.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnPrint.Width = 45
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
        'Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(760, 565)
        Me.Controls.Add(Me.dgPay)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmbBill)
        Me.Controls.Add(Me.lblBillBar)
        Me.Controls.Add(Me.txtNr)
        Me.Controls.Add(Me.lblNrBar)
        Me.Controls.Add(Me.txtamt)
        Me.Controls.Add(Me.lblamt)
        Me.Controls.Add(Me.lblCrDrHint)
        Me.Controls.Add(Me.cmbCrDr)
        Me.Controls.Add(Me.lblCrDrBar)
        Me.Controls.Add(Me.cmbMode)
        Me.Controls.Add(Me.lblModeBar)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblDateBar)
        Me.Controls.Add(Me.lblDue)
        Me.Controls.Add(Me.lblDueBar)
        Me.Controls.Add(Me.lblDistName)
        Me.Controls.Add(Me.lblDistBar)
        Me.Controls.Add(Me.dgNameList)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Payments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAYMENTS ENTRY"
        CType(Me.dgNameList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dgNameList As System.Windows.Forms.DataGridView
    Friend WithEvents lblDistBar As System.Windows.Forms.Label
    Friend WithEvents lblDistName As System.Windows.Forms.Label
    Friend WithEvents lblDueBar As System.Windows.Forms.Label
    Friend WithEvents lblDue As System.Windows.Forms.Label
    Friend WithEvents lblDateBar As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblModeBar As System.Windows.Forms.Label
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblCrDrBar As System.Windows.Forms.Label
    Friend WithEvents cmbCrDr As System.Windows.Forms.ComboBox
    Friend WithEvents lblCrDrHint As System.Windows.Forms.Label
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents lblNrBar As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents lblBillBar As System.Windows.Forms.Label
    Friend WithEvents cmbBill As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents dgPay As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnDName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnEntry As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPaid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRecv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnEntryFull As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPrint As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColumnDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
