<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bank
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
        Me.lblDateBar = New System.Windows.Forms.Label()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTypeBar = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.txtamt = New System.Windows.Forms.TextBox()
        Me.lblNrBar = New System.Windows.Forms.Label()
        Me.txtNr = New System.Windows.Forms.TextBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.dgBank = New System.Windows.Forms.DataGridView()
        Me.ColumnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeposit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnWithdrawal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblTotBar = New System.Windows.Forms.Label()
        Me.lblDeposit = New System.Windows.Forms.Label()
        Me.lblWithdrawal = New System.Windows.Forms.Label()
        CType(Me.dgBank, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Size = New System.Drawing.Size(640, 38)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "BANK ENTRY"
        '
        'lblDateBar
        '
        Me.lblDateBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDateBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateBar.Location = New System.Drawing.Point(10, 50)
        Me.lblDateBar.Name = "lblDateBar"
        Me.lblDateBar.Size = New System.Drawing.Size(110, 27)
        Me.lblDateBar.TabIndex = 1
        Me.lblDateBar.Text = "Date :"
        '
        'dtDate
        '
        Me.dtDate.CustomFormat = "dd MMMM yyyy"
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(125, 50)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(200, 27)
        Me.dtDate.TabIndex = 2
        '
        'lblTypeBar
        '
        Me.lblTypeBar.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTypeBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTypeBar.Location = New System.Drawing.Point(10, 82)
        Me.lblTypeBar.Name = "lblTypeBar"
        Me.lblTypeBar.Size = New System.Drawing.Size(110, 27)
        Me.lblTypeBar.TabIndex = 3
        Me.lblTypeBar.Text = "*Type :"
        '
        'cmbType
        '
        Me.cmbType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbType.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Deposit", "Withdrawal", "Interest"})
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Location = New System.Drawing.Point(125, 82)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(150, 27)
        Me.cmbType.TabIndex = 4
        '
        'lblamt
        '
        Me.lblamt.BackColor = System.Drawing.Color.Transparent
        Me.lblamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblamt.Location = New System.Drawing.Point(10, 114)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(110, 27)
        Me.lblamt.TabIndex = 5
        Me.lblamt.Text = "*Amount :"
        '
        'txtamt
        '
        Me.txtamt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtamt.MaxLength = 12
        Me.txtamt.Location = New System.Drawing.Point(125, 114)
        Me.txtamt.Name = "txtamt"
        Me.txtamt.Size = New System.Drawing.Size(150, 27)
        Me.txtamt.TabIndex = 6
        '
        'lblNrBar
        '
        Me.lblNrBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNrBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNrBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNrBar.Location = New System.Drawing.Point(10, 146)
        Me.lblNrBar.Name = "lblNrBar"
        Me.lblNrBar.Size = New System.Drawing.Size(110, 27)
        Me.lblNrBar.TabIndex = 7
        Me.lblNrBar.Text = "Narration :"
        '
        'txtNr
        '
        Me.txtNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNr.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNr.MaxLength = 50
        Me.txtNr.Location = New System.Drawing.Point(125, 146)
        Me.txtNr.Name = "txtNr"
        Me.txtNr.Size = New System.Drawing.Size(380, 27)
        Me.txtNr.TabIndex = 8
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.Transparent
        Me.cmdAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.UseVisualStyleBackColor = False
        Me.cmdAdd.Location = New System.Drawing.Point(125, 182)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(110, 32)
        Me.cmdAdd.TabIndex = 9
        Me.cmdAdd.Text = "Add Entry"
        '
        'dgBank
        '
        Me.dgBank.AllowUserToAddRows = False
        Me.dgBank.AllowUserToDeleteRows = False
        Me.dgBank.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgBank.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBank.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnType, Me.ColumnDeposit, Me.ColumnWithdrawal, Me.ColumnNote, Me.ColumnID, Me.ColumnDelete})
        Me.dgBank.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgBank.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgBank.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgBank.EnableHeadersVisualStyles = False
        Me.dgBank.RowHeadersVisible = False
        Me.dgBank.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBank.Location = New System.Drawing.Point(10, 225)
        Me.dgBank.Name = "dgBank"
        Me.dgBank.Size = New System.Drawing.Size(620, 210)
        Me.dgBank.TabIndex = 10
        '
        'lblTotBar
        '
        Me.lblTotBar.BackColor = System.Drawing.Color.Transparent
        Me.lblTotBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotBar.Location = New System.Drawing.Point(10, 442)
        Me.lblTotBar.Name = "lblTotBar"
        Me.lblTotBar.Size = New System.Drawing.Size(250, 27)
        Me.lblTotBar.TabIndex = 11
        Me.lblTotBar.Text = "Total :"
        '
        'lblDeposit
        '
        Me.lblDeposit.BackColor = System.Drawing.Color.Transparent
        Me.lblDeposit.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeposit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDeposit.Location = New System.Drawing.Point(265, 442)
        Me.lblDeposit.Name = "lblDeposit"
        Me.lblDeposit.Size = New System.Drawing.Size(100, 27)
        Me.lblDeposit.TabIndex = 12
        Me.lblDeposit.Text = "0.00"
        '
        'lblWithdrawal
        '
        Me.lblWithdrawal.BackColor = System.Drawing.Color.Transparent
        Me.lblWithdrawal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithdrawal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWithdrawal.Location = New System.Drawing.Point(370, 442)
        Me.lblWithdrawal.Name = "lblWithdrawal"
        Me.lblWithdrawal.Size = New System.Drawing.Size(100, 27)
        Me.lblWithdrawal.TabIndex = 13
        Me.lblWithdrawal.Text = "0.00"
        '
        'ColumnType
        '
        Me.ColumnType.HeaderText = "Type"
        Me.ColumnType.Name = "ColumnType"
        Me.ColumnType.ReadOnly = True
        Me.ColumnType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnType.Width = 110
        '
        'ColumnDeposit
        '
        Me.ColumnDeposit.HeaderText = "Deposit"
        Me.ColumnDeposit.Name = "ColumnDeposit"
        Me.ColumnDeposit.ReadOnly = True
        Me.ColumnDeposit.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnDeposit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDeposit.Width = 100
        '
        'ColumnWithdrawal
        '
        Me.ColumnWithdrawal.HeaderText = "Withdrawal"
        Me.ColumnWithdrawal.Name = "ColumnWithdrawal"
        Me.ColumnWithdrawal.ReadOnly = True
        Me.ColumnWithdrawal.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnWithdrawal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnWithdrawal.Width = 100
        '
        'ColumnNote
        '
        Me.ColumnNote.HeaderText = "Narration"
        Me.ColumnNote.Name = "ColumnNote"
        Me.ColumnNote.ReadOnly = True
        Me.ColumnNote.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnNote.Width = 200
        '
        'ColumnID
        '
        Me.ColumnID.HeaderText = "ID"
        Me.ColumnID.Name = "ColumnID"
        Me.ColumnID.ReadOnly = True
        Me.ColumnID.Visible = False
        Me.ColumnID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnID.Width = 40
        '
        'ColumnDelete
        '
        Me.ColumnDelete.HeaderText = "Delete"
        Me.ColumnDelete.Name = "ColumnDelete"
        Me.ColumnDelete.ReadOnly = True
        Me.ColumnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnDelete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDelete.Width = 60
        '
        'Bank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.lblWithdrawal)
        Me.Controls.Add(Me.lblDeposit)
        Me.Controls.Add(Me.lblTotBar)
        Me.Controls.Add(Me.dgBank)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.txtNr)
        Me.Controls.Add(Me.lblNrBar)
        Me.Controls.Add(Me.txtamt)
        Me.Controls.Add(Me.lblamt)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblTypeBar)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblDateBar)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Bank"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BANK ENTRY"
        CType(Me.dgBank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblDateBar As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTypeBar As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents txtamt As System.Windows.Forms.TextBox
    Friend WithEvents lblNrBar As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents dgBank As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotBar As System.Windows.Forms.Label
    Friend WithEvents lblDeposit As System.Windows.Forms.Label
    Friend WithEvents lblWithdrawal As System.Windows.Forms.Label
    Friend WithEvents ColumnType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeposit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnWithdrawal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDelete As System.Windows.Forms.DataGridViewButtonColumn
End Class
