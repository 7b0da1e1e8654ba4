<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class editpassword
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
        Me.txtpssnew = New System.Windows.Forms.TextBox()
        Me.txtpssold = New System.Windows.Forms.TextBox()
        Me.txtpsscon = New System.Windows.Forms.TextBox()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.cmdpss = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtclue = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtpssnew
        '
        Me.txtpssnew.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtpssnew.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpssnew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpssnew.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpssnew.Location = New System.Drawing.Point(183, 101)
        Me.txtpssnew.MaxLength = 20
        Me.txtpssnew.Name = "txtpssnew"
        Me.txtpssnew.Size = New System.Drawing.Size(264, 27)
        Me.txtpssnew.TabIndex = 1
        Me.txtpssnew.UseSystemPasswordChar = True
        '
        'txtpssold
        '
        Me.txtpssold.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtpssold.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpssold.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpssold.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpssold.Location = New System.Drawing.Point(183, 57)
        Me.txtpssold.MaxLength = 20
        Me.txtpssold.Name = "txtpssold"
        Me.txtpssold.Size = New System.Drawing.Size(264, 27)
        Me.txtpssold.TabIndex = 0
        Me.txtpssold.UseSystemPasswordChar = True
        '
        'txtpsscon
        '
        Me.txtpsscon.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtpsscon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtpsscon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtpsscon.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpsscon.Location = New System.Drawing.Point(183, 146)
        Me.txtpsscon.MaxLength = 20
        Me.txtpsscon.Name = "txtpsscon"
        Me.txtpsscon.Size = New System.Drawing.Size(264, 27)
        Me.txtpsscon.TabIndex = 2
        Me.txtpsscon.UseSystemPasswordChar = True
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhead.Location = New System.Drawing.Point(1, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(462, 38)
        Me.lblhead.TabIndex = 12
        Me.lblhead.Text = "CHANGE PASSWORD"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(338, 256)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 40
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'cmdpss
        '
        Me.cmdpss.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdpss.BackColor = System.Drawing.Color.Transparent
        Me.cmdpss.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.cmdpss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdpss.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdpss.Location = New System.Drawing.Point(183, 223)
        Me.cmdpss.Name = "cmdpss"
        Me.cmdpss.Size = New System.Drawing.Size(93, 30)
        Me.cmdpss.TabIndex = 4
        Me.cmdpss.Text = "Save"
        Me.cmdpss.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 19)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Confirm New Password :"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(65, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 19)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "New Password :"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 19)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Current Password :"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(67, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 19)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Password Clue :"
        '
        'txtclue
        '
        Me.txtclue.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtclue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtclue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtclue.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclue.Location = New System.Drawing.Point(183, 191)
        Me.txtclue.MaxLength = 30
        Me.txtclue.Name = "txtclue"
        Me.txtclue.Size = New System.Drawing.Size(264, 27)
        Me.txtclue.TabIndex = 3
        '
        'editpassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(460, 278)
        Me.Controls.Add(Me.txtclue)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdpss)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.txtpsscon)
        Me.Controls.Add(Me.txtpssold)
        Me.Controls.Add(Me.txtpssnew)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.iconSmall
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "editpassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CHANGE PASSWORD"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtpssnew As System.Windows.Forms.TextBox
    Friend WithEvents txtpssold As System.Windows.Forms.TextBox
    Friend WithEvents txtpsscon As System.Windows.Forms.TextBox
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents cmdpss As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtclue As System.Windows.Forms.TextBox
End Class
