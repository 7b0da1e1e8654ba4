<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class regSMS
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
        Me.txtPD = New System.Windows.Forms.TextBox()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.cmdreg = New System.Windows.Forms.Button()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtPD
        '
        Me.txtPD.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtPD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPD.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPD.Location = New System.Drawing.Point(161, 46)
        Me.txtPD.MaxLength = 12
        Me.txtPD.Name = "txtPD"
        Me.txtPD.Size = New System.Drawing.Size(298, 27)
        Me.txtPD.TabIndex = 0
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(371, 126)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 40
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'cmdreg
        '
        Me.cmdreg.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdreg.BackColor = System.Drawing.Color.Transparent
        Me.cmdreg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdreg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdreg.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdreg.Location = New System.Drawing.Point(161, 86)
        Me.cmdreg.Name = "cmdreg"
        Me.cmdreg.Size = New System.Drawing.Size(114, 31)
        Me.cmdreg.TabIndex = 6
        Me.cmdreg.Text = "Register"
        Me.cmdreg.UseVisualStyleBackColor = False
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.Location = New System.Drawing.Point(-1, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(497, 38)
        Me.lblhead.TabIndex = 48
        Me.lblhead.Text = "SMS PACKAGE REGISTRATION"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(31, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 19)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "Package Key : "
        '
        'regSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(495, 148)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.cmdreg)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.txtPD)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "regSMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS PACKAGE REGISTRATION"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPD As System.Windows.Forms.TextBox
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents cmdreg As System.Windows.Forms.Button
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
