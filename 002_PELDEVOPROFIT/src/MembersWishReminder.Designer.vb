<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MembersWishReminder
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
        Me.cmdGen = New System.Windows.Forms.Button()
        Me.dgWish = New System.Windows.Forms.DataGridView()
        Me.ColumnTick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnMobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnOccasion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.cmdSMS = New System.Windows.Forms.Button()
        CType(Me.dgWish, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblhead.Text = "WISH MEMBERS"
        '
        'lblDateBar
        '
        Me.lblDateBar.BackColor = System.Drawing.Color.Transparent
        Me.lblDateBar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateBar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateBar.Location = New System.Drawing.Point(10, 48)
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
        Me.dtDate.Location = New System.Drawing.Point(125, 48)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(200, 27)
        Me.dtDate.TabIndex = 2
        '
        'cmdGen
        '
        Me.cmdGen.BackColor = System.Drawing.Color.Transparent
        Me.cmdGen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGen.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGen.UseVisualStyleBackColor = False
        Me.cmdGen.Location = New System.Drawing.Point(335, 46)
        Me.cmdGen.Name = "cmdGen"
        Me.cmdGen.Size = New System.Drawing.Size(100, 32)
        Me.cmdGen.TabIndex = 3
        Me.cmdGen.Text = "Generate"
        '
        'dgWish
        '
        Me.dgWish.AllowUserToAddRows = False
        Me.dgWish.AllowUserToDeleteRows = False
        Me.dgWish.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(145, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.dgWish.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgWish.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTick, Me.ColumnName, Me.ColumnMobile, Me.ColumnOccasion, Me.ColumnDate, Me.ColumnCard})
        Me.dgWish.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgWish.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.BurlyWood
        Me.dgWish.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgWish.EnableHeadersVisualStyles = False
        Me.dgWish.RowHeadersVisible = False
        Me.dgWish.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgWish.Location = New System.Drawing.Point(10, 84)
        Me.dgWish.Name = "dgWish"
        Me.dgWish.Size = New System.Drawing.Size(620, 380)
        Me.dgWish.TabIndex = 4
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(10, 474)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(300, 27)
        Me.lblCount.TabIndex = 5
        Me.lblCount.Text = ""
        '
        'cmdSMS
        '
        Me.cmdSMS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSMS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSMS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSMS.UseVisualStyleBackColor = False
        Me.cmdSMS.Location = New System.Drawing.Point(480, 470)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(150, 32)
        Me.cmdSMS.TabIndex = 6
        Me.cmdSMS.Text = "Send Wishes"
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
        'ColumnName
        '
        Me.ColumnName.HeaderText = "Name"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.ReadOnly = True
        Me.ColumnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnName.Width = 180
        '
        'ColumnMobile
        '
        Me.ColumnMobile.HeaderText = "Mobile"
        Me.ColumnMobile.Name = "ColumnMobile"
        Me.ColumnMobile.ReadOnly = True
        Me.ColumnMobile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnMobile.Width = 110
        '
        'ColumnOccasion
        '
        Me.ColumnOccasion.HeaderText = "Occasion"
        Me.ColumnOccasion.Name = "ColumnOccasion"
        Me.ColumnOccasion.ReadOnly = True
        Me.ColumnOccasion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnOccasion.Width = 110
        '
        'ColumnDate
        '
        Me.ColumnDate.HeaderText = "Date"
        Me.ColumnDate.Name = "ColumnDate"
        Me.ColumnDate.ReadOnly = True
        Me.ColumnDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDate.Width = 100
        '
        'ColumnCard
        '
        Me.ColumnCard.HeaderText = "Card Number"
        Me.ColumnCard.Name = "ColumnCard"
        Me.ColumnCard.ReadOnly = True
        Me.ColumnCard.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnCard.Width = 90
        '
        'MembersWishReminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(640, 520)
        Me.Controls.Add(Me.cmdSMS)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.dgWish)
        Me.Controls.Add(Me.cmdGen)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.lblDateBar)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MembersWishReminder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WISH MEMBERS"
        CType(Me.dgWish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblDateBar As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdGen As System.Windows.Forms.Button
    Friend WithEvents dgWish As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents cmdSMS As System.Windows.Forms.Button
    Friend WithEvents ColumnTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnMobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnOccasion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCard As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
