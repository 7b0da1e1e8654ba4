<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SMSAppSending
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
        Me.pnlList = New System.Windows.Forms.Panel()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.dgSendList = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.PnlSend = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.pnlList.SuspendLayout()
        CType(Me.dgSendList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSend.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlList
        '
        Me.pnlList.Controls.Add(Me.cmdSend)
        Me.pnlList.Controls.Add(Me.dgSendList)
        Me.pnlList.Controls.Add(Me.lblhead)
        Me.pnlList.Location = New System.Drawing.Point(0, 0)
        Me.pnlList.Name = "pnlList"
        Me.pnlList.Size = New System.Drawing.Size(584, 400)
        Me.pnlList.TabIndex = 0
        '
        'lblhead
        '
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(584, 38)
        Me.lblhead.TabIndex = 10
        Me.lblhead.Text = "SMS PATIENTS"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgSendList
        '
        Me.dgSendList.AllowUserToAddRows = False
        Me.dgSendList.AllowUserToDeleteRows = False
        Me.dgSendList.BackgroundColor = System.Drawing.Color.White
        Me.dgSendList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSendList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.dgSendList.Location = New System.Drawing.Point(12, 46)
        Me.dgSendList.Name = "dgSendList"
        Me.dgSendList.RowHeadersVisible = False
        Me.dgSendList.Size = New System.Drawing.Size(560, 300)
        Me.dgSendList.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.FalseValue = "0"
        Me.Column1.HeaderText = "Send"
        Me.Column1.Name = "Column1"
        Me.Column1.TrueValue = "1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 170
        '
        'Column3
        '
        Me.Column3.HeaderText = "Mobile"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.HeaderText = "Date"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "Time"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'cmdSend
        '
        Me.cmdSend.BackColor = System.Drawing.Color.Transparent
        Me.cmdSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSend.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSend.Location = New System.Drawing.Point(458, 356)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(114, 31)
        Me.cmdSend.TabIndex = 1
        Me.cmdSend.Text = "Send"
        Me.cmdSend.UseVisualStyleBackColor = False
        '
        'PnlSend
        '
        Me.PnlSend.Controls.Add(Me.lblSend)
        Me.PnlSend.Location = New System.Drawing.Point(0, 0)
        Me.PnlSend.Name = "PnlSend"
        Me.PnlSend.Size = New System.Drawing.Size(584, 80)
        Me.PnlSend.TabIndex = 1
        Me.PnlSend.Visible = False
        '
        'lblSend
        '
        Me.lblSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSend.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSend.Name = "lblSend"
        Me.lblSend.TabIndex = 0
        Me.lblSend.Text = "Sending SMS ..."
        Me.lblSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SMSAppSending
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(584, 400)
        Me.Controls.Add(Me.PnlSend)
        Me.Controls.Add(Me.pnlList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SMSAppSending"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS PATIENTS"
        Me.pnlList.ResumeLayout(False)
        CType(Me.dgSendList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSend.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlList As System.Windows.Forms.Panel
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents dgSendList As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSend As System.Windows.Forms.Button
    Friend WithEvents PnlSend As System.Windows.Forms.Panel
    Friend WithEvents lblSend As System.Windows.Forms.Label
End Class
