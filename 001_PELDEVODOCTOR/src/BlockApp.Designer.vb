<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlockApp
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BlockApp))
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.dgexp = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.cmdadd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.TmFrom = New System.Windows.Forms.DateTimePicker()
        Me.cmdFullDay = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tmTill = New System.Windows.Forms.DateTimePicker()
        Me.Panel3 = New System.Windows.Forms.Panel()
        CType(Me.dgexp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(-1, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(472, 38)
        Me.lblhead.TabIndex = 17
        Me.lblhead.Text = "BLOCK APPOINTMENT"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(356, 574)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(110, 13)
        Me.lblckey.TabIndex = 16
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'dgexp
        '
        Me.dgexp.AllowUserToAddRows = False
        Me.dgexp.AllowUserToDeleteRows = False
        Me.dgexp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgexp.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgexp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgexp.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgexp.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgexp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgexp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column3, Me.Column1, Me.Column2, Me.Column7})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgexp.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgexp.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgexp.EnableHeadersVisualStyles = False
        Me.dgexp.Location = New System.Drawing.Point(-1, 73)
        Me.dgexp.Name = "dgexp"
        Me.dgexp.ReadOnly = True
        Me.dgexp.RowHeadersVisible = False
        Me.dgexp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgexp.Size = New System.Drawing.Size(471, 432)
        Me.dgexp.TabIndex = 18
        Me.dgexp.TabStop = False
        '
        'Column6
        '
        Me.Column6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column6.HeaderText = "Delete"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 50
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "From Time"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column1.HeaderText = "Till Time"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column2.HeaderText = "Reason"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 200
        '
        'Column7
        '
        Me.Column7.HeaderText = "ID"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 508)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 19)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "From Time :"
        '
        'lblamt
        '
        Me.lblamt.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblamt.AutoSize = True
        Me.lblamt.BackColor = System.Drawing.Color.Transparent
        Me.lblamt.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.Location = New System.Drawing.Point(212, 508)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(66, 19)
        Me.lblamt.TabIndex = 33
        Me.lblamt.Text = "Till Time :"
        '
        'cmdadd
        '
        Me.cmdadd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdadd.BackColor = System.Drawing.Color.Transparent
        Me.cmdadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdadd.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdadd.Location = New System.Drawing.Point(388, 537)
        Me.cmdadd.Name = "cmdadd"
        Me.cmdadd.Size = New System.Drawing.Size(78, 31)
        Me.cmdadd.TabIndex = 5
        Me.cmdadd.TabStop = False
        Me.cmdadd.Text = "Add"
        Me.cmdadd.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 541)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 19)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Reason :"
        '
        'txtReason
        '
        Me.txtReason.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtReason.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtReason.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReason.Location = New System.Drawing.Point(87, 539)
        Me.txtReason.MaxLength = 30
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(295, 26)
        Me.txtReason.TabIndex = 4
        Me.txtReason.TabStop = False
        '
        'dtDate
        '
        Me.dtDate.CalendarForeColor = System.Drawing.Color.Black
        Me.dtDate.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.dtDate.CustomFormat = "dd MMMM yyyy"
        Me.dtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtDate.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDate.Location = New System.Drawing.Point(0, 0)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(196, 26)
        Me.dtDate.TabIndex = 0
        '
        'TmFrom
        '
        Me.TmFrom.CalendarForeColor = System.Drawing.Color.Black
        Me.TmFrom.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.TmFrom.CustomFormat = "hh:mm tt"
        Me.TmFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TmFrom.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TmFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TmFrom.Location = New System.Drawing.Point(0, 0)
        Me.TmFrom.Name = "TmFrom"
        Me.TmFrom.ShowUpDown = True
        Me.TmFrom.Size = New System.Drawing.Size(100, 26)
        Me.TmFrom.TabIndex = 1
        '
        'cmdFullDay
        '
        Me.cmdFullDay.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdFullDay.BackColor = System.Drawing.Color.Transparent
        Me.cmdFullDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFullDay.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFullDay.Location = New System.Drawing.Point(388, 508)
        Me.cmdFullDay.Name = "cmdFullDay"
        Me.cmdFullDay.Size = New System.Drawing.Size(78, 26)
        Me.cmdFullDay.TabIndex = 3
        Me.cmdFullDay.TabStop = False
        Me.cmdFullDay.Text = "Full Day"
        Me.cmdFullDay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdFullDay.UseVisualStyleBackColor = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Location = New System.Drawing.Point(369, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(82, 38)
        Me.cmdRefresh.TabIndex = 109
        Me.cmdRefresh.TabStop = False
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dtDate)
        Me.Panel1.Location = New System.Drawing.Point(133, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(198, 26)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TmFrom)
        Me.Panel2.Location = New System.Drawing.Point(87, 507)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(102, 27)
        Me.Panel2.TabIndex = 1
        Me.Panel2.TabStop = True
        '
        'tmTill
        '
        Me.tmTill.CalendarForeColor = System.Drawing.Color.Black
        Me.tmTill.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.tmTill.CustomFormat = "hh:mm tt"
        Me.tmTill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tmTill.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmTill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.tmTill.Location = New System.Drawing.Point(0, 0)
        Me.tmTill.Name = "tmTill"
        Me.tmTill.ShowUpDown = True
        Me.tmTill.Size = New System.Drawing.Size(100, 26)
        Me.tmTill.TabIndex = 2
        Me.tmTill.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tmTill)
        Me.Panel3.Location = New System.Drawing.Point(280, 507)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(102, 27)
        Me.Panel3.TabIndex = 2
        '
        'BlockApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(470, 596)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdFullDay)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.cmdadd)
        Me.Controls.Add(Me.lblamt)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgexp)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "BlockApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BLOCK APPOINTMENT"
        CType(Me.dgexp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents dgexp As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents cmdadd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents TmFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdFullDay As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tmTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
