<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMSBulk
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
        Me.cmbGroup = New System.Windows.Forms.ComboBox()
        Me.dgContacts = New System.Windows.Forms.DataGridView()
        Me.ColumnTick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAddSelected = New System.Windows.Forms.Button()
        Me.cmdAddGroup = New System.Windows.Forms.Button()
        Me.lblNameBar = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblNumberBar = New System.Windows.Forms.Label()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.cmdAddOne = New System.Windows.Forms.Button()
        Me.dgSendList = New System.Windows.Forms.DataGridView()
        Me.ColumnRemove = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTextBar = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        CType(Me.dgContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgSendList, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Size = New System.Drawing.Size(860, 38)
        Me.lblhead.TabIndex = 0
        Me.lblhead.Text = "BULK SMS"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.MaxLength = 30
        Me.txtSearch.Location = New System.Drawing.Point(10, 48)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(200, 27)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = "Search..."
        '
        'cmbGroup
        '
        Me.cmbGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmbGroup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.Location = New System.Drawing.Point(215, 48)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(190, 27)
        Me.cmbGroup.TabIndex = 2
        '
        'dgContacts
        '
        Me.dgContacts.AllowUserToAddRows = False
        Me.dgContacts.AllowUserToDeleteRows = False
        Me.dgContacts.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgContacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgContacts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTick, Me.ColumnCName, Me.ColumnCNumber, Me.ColumnCGroup})
        Me.dgContacts.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgContacts.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgContacts.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgContacts.EnableHeadersVisualStyles = False
        Me.dgContacts.RowHeadersVisible = False
        Me.dgContacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgContacts.Location = New System.Drawing.Point(10, 80)
        Me.dgContacts.Name = "dgContacts"
        Me.dgContacts.Size = New System.Drawing.Size(395, 380)
        Me.dgContacts.TabIndex = 3
        '
        'cmdAddSelected
        '
        Me.cmdAddSelected.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddSelected.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAddSelected.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddSelected.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddSelected.UseVisualStyleBackColor = False
        Me.cmdAddSelected.Location = New System.Drawing.Point(10, 466)
        Me.cmdAddSelected.Name = "cmdAddSelected"
        Me.cmdAddSelected.Size = New System.Drawing.Size(190, 32)
        Me.cmdAddSelected.TabIndex = 4
        Me.cmdAddSelected.Text = "Add Selected >>"
        '
        'cmdAddGroup
        '
        Me.cmdAddGroup.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddGroup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAddGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddGroup.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddGroup.UseVisualStyleBackColor = False
        Me.cmdAddGroup.Location = New System.Drawing.Point(215, 466)
        Me.cmdAddGroup.Name = "cmdAddGroup"
        Me.cmdAddGroup.Size = New System.Drawing.Size(190, 32)
        Me.cmdAddGroup.TabIndex = 5
        Me.cmdAddGroup.Text = "Add Group >>"
        '
        'lblNameBar
        '
        Me.lblNameBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNameBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNameBar.Location = New System.Drawing.Point(420, 48)
        Me.lblNameBar.Name = "lblNameBar"
        Me.lblNameBar.Size = New System.Drawing.Size(60, 27)
        Me.lblNameBar.TabIndex = 6
        Me.lblNameBar.Text = "Name :"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.MaxLength = 30
        Me.txtName.Location = New System.Drawing.Point(485, 48)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(150, 27)
        Me.txtName.TabIndex = 7
        '
        'lblNumberBar
        '
        Me.lblNumberBar.BackColor = System.Drawing.Color.Transparent
        Me.lblNumberBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNumberBar.Location = New System.Drawing.Point(640, 48)
        Me.lblNumberBar.Name = "lblNumberBar"
        Me.lblNumberBar.Size = New System.Drawing.Size(40, 27)
        Me.lblNumberBar.TabIndex = 8
        Me.lblNumberBar.Text = "No. :"
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtNumber.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber.MaxLength = 13
        Me.txtNumber.Location = New System.Drawing.Point(685, 48)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(110, 27)
        Me.txtNumber.TabIndex = 9
        '
        'cmdAddOne
        '
        Me.cmdAddOne.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddOne.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdAddOne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddOne.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddOne.UseVisualStyleBackColor = False
        Me.cmdAddOne.Location = New System.Drawing.Point(800, 46)
        Me.cmdAddOne.Name = "cmdAddOne"
        Me.cmdAddOne.Size = New System.Drawing.Size(50, 30)
        Me.cmdAddOne.TabIndex = 10
        Me.cmdAddOne.Text = "Add"
        '
        'dgSendList
        '
        Me.dgSendList.AllowUserToAddRows = False
        Me.dgSendList.AllowUserToDeleteRows = False
        Me.dgSendList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgSendList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSendList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnRemove, Me.ColumnSName, Me.ColumnSNumber})
        Me.dgSendList.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgSendList.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgSendList.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgSendList.EnableHeadersVisualStyles = False
        Me.dgSendList.RowHeadersVisible = False
        Me.dgSendList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgSendList.Location = New System.Drawing.Point(420, 80)
        Me.dgSendList.Name = "dgSendList"
        Me.dgSendList.Size = New System.Drawing.Size(430, 230)
        Me.dgSendList.TabIndex = 11
        '
        'lblTextBar
        '
        Me.lblTextBar.BackColor = System.Drawing.Color.Transparent
        Me.lblTextBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTextBar.Location = New System.Drawing.Point(420, 316)
        Me.lblTextBar.Name = "lblTextBar"
        Me.lblTextBar.Size = New System.Drawing.Size(430, 22)
        Me.lblTextBar.TabIndex = 12
        Me.lblTextBar.Text = "Message (@name is replaced by each name) :"
        '
        'txtText
        '
        Me.txtText.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtText.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtText.Multiline = True
        Me.txtText.MaxLength = 480
        Me.txtText.Location = New System.Drawing.Point(420, 340)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(430, 120)
        Me.txtText.TabIndex = 13
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(420, 466)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(200, 27)
        Me.lblCount.TabIndex = 14
        Me.lblCount.Text = "0 Characters"
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.Transparent
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.UseVisualStyleBackColor = False
        Me.cmdSend.Location = New System.Drawing.Point(640, 466)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(100, 32)
        Me.cmdSend.TabIndex = 15
        Me.cmdSend.Text = "Send"
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.Transparent
        Me.cmdClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClear.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.UseVisualStyleBackColor = False
        Me.cmdClear.Location = New System.Drawing.Point(750, 466)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 32)
        Me.cmdClear.TabIndex = 16
        Me.cmdClear.Text = "Clear"
        '
        'ColumnTick
        '
        Me.ColumnTick.HeaderText = ""
        Me.ColumnTick.Name = "ColumnTick"
        Me.ColumnTick.FalseValue = "0"
        Me.ColumnTick.TrueValue = "1"
        Me.ColumnTick.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnTick.Width = 30
        '
        'ColumnCName
        '
        Me.ColumnCName.HeaderText = "Name"
        Me.ColumnCName.Name = "ColumnCName"
        Me.ColumnCName.ReadOnly = True
        Me.ColumnCName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCName.Width = 150
        '
        'ColumnCNumber
        '
        Me.ColumnCNumber.HeaderText = "Contact Number"
        Me.ColumnCNumber.Name = "ColumnCNumber"
        Me.ColumnCNumber.ReadOnly = True
        Me.ColumnCNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCNumber.Width = 110
        '
        'ColumnCGroup
        '
        Me.ColumnCGroup.HeaderText = "Group"
        Me.ColumnCGroup.Name = "ColumnCGroup"
        Me.ColumnCGroup.ReadOnly = True
        Me.ColumnCGroup.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCGroup.Width = 85
        '
        'ColumnRemove
        '
        Me.ColumnRemove.HeaderText = "Remove"
        Me.ColumnRemove.Name = "ColumnRemove"
        Me.ColumnRemove.ReadOnly = True
        Me.ColumnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ColumnRemove.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnRemove.Width = 60
        '
        'ColumnSName
        '
        Me.ColumnSName.HeaderText = "Name"
        Me.ColumnSName.Name = "ColumnSName"
        Me.ColumnSName.ReadOnly = True
        Me.ColumnSName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSName.Width = 200
        '
        'ColumnSNumber
        '
        Me.ColumnSNumber.HeaderText = "Contact Number"
        Me.ColumnSNumber.Name = "ColumnSNumber"
        Me.ColumnSNumber.ReadOnly = True
        Me.ColumnSNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSNumber.Width = 140
        '
        'SMSBulk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(860, 560)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSend)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.lblTextBar)
        Me.Controls.Add(Me.dgSendList)
        Me.Controls.Add(Me.cmdAddOne)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.lblNumberBar)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblNameBar)
        Me.Controls.Add(Me.cmdAddGroup)
        Me.Controls.Add(Me.cmdAddSelected)
        Me.Controls.Add(Me.dgContacts)
        Me.Controls.Add(Me.cmbGroup)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SMSBulk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BULK SMS"
        CType(Me.dgContacts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgSendList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents dgContacts As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAddSelected As System.Windows.Forms.Button
    Friend WithEvents cmdAddGroup As System.Windows.Forms.Button
    Friend WithEvents lblNameBar As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblNumberBar As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddOne As System.Windows.Forms.Button
    Friend WithEvents dgSendList As System.Windows.Forms.DataGridView
    Friend WithEvents lblTextBar As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents ColumnTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRemove As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColumnSName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSNumber As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
