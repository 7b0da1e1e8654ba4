<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DebtorPerson
    Inherits ReportView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdSMS = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdSMS
        '
        Me.cmdSMS.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSMS.BackColor = System.Drawing.Color.Transparent
        Me.cmdSMS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSMS.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSMS.Location = New System.Drawing.Point(100, 522)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(106, 30)
        Me.cmdSMS.TabIndex = 4
        Me.cmdSMS.Text = "Send SMS"
        Me.cmdSMS.UseVisualStyleBackColor = False
        '
        'lblhead
        '
        Me.lblhead.Text = "DEBTORS REPORT"
        '
        'DebtorPerson
        '
        Me.Controls.Add(Me.cmdSMS)
        Me.Name = "DebtorPerson"
        Me.Text = "DEBTORS REPORT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSMS As System.Windows.Forms.Button
End Class
