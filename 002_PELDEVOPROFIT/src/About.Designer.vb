<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class about
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblfb = New System.Windows.Forms.Label()
        Me.lblweb = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.imglogo = New System.Windows.Forms.PictureBox()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lbl0 = New System.Windows.Forms.Label()
        CType(Me.imglogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = true
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(523, 336)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 15
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'lbl1
        '
        Me.lbl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Maroon
        Me.lbl1.Location = New System.Drawing.Point(275, 107)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(339, 46)
        Me.lbl1.TabIndex = 17
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl2
        '
        Me.lbl2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Font = New System.Drawing.Font("Calibri", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl2.Location = New System.Drawing.Point(275, 153)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(339, 96)
        Me.lbl2.TabIndex = 18
        Me.lbl2.Text = "For any queries please mail us to :"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"support@vendor.example"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Or call to :"& _ 
            " +91 000 0000 000 / 0000 000 000"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"For more information please click the link be"& _ 
            "low :"
        '
        'lblfb
        '
        Me.lblfb.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblfb.AutoSize = true
        Me.lblfb.BackColor = System.Drawing.Color.Transparent
        Me.lblfb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblfb.Font = New System.Drawing.Font("Calibri", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblfb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lblfb.Location = New System.Drawing.Point(376, 268)
        Me.lblfb.Name = "lblfb"
        Me.lblfb.Size = New System.Drawing.Size(218, 19)
        Me.lblfb.TabIndex = 19
        Me.lblfb.Text = "www.facebook.com/ExampleVendor"
        Me.lblfb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblweb
        '
        Me.lblweb.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblweb.AutoSize = true
        Me.lblweb.BackColor = System.Drawing.Color.Transparent
        Me.lblweb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblweb.Font = New System.Drawing.Font("Calibri", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblweb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lblweb.Location = New System.Drawing.Point(275, 249)
        Me.lblweb.Name = "lblweb"
        Me.lblweb.Size = New System.Drawing.Size(95, 19)
        Me.lblweb.TabIndex = 21
        Me.lblweb.Text = "www.vendor.example"
        Me.lblweb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(275, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 19)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Follow us at :"
        '
        'imglogo
        '
        Me.imglogo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.imglogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imglogo.Image = Global.PELDEVO_PROFIT.My.Resources.Resources.Logo
        Me.imglogo.Location = New System.Drawing.Point(12, 51)
        Me.imglogo.Name = "imglogo"
        Me.imglogo.Size = New System.Drawing.Size(244, 236)
        Me.imglogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imglogo.TabIndex = 16
        Me.imglogo.TabStop = false
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.lblhead.Location = New System.Drawing.Point(-2, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(670, 38)
        Me.lblhead.TabIndex = 23
        Me.lblhead.Text = "ABOUT"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl0
        '
        Me.lbl0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl0.BackColor = System.Drawing.Color.Transparent
        Me.lbl0.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl0.Location = New System.Drawing.Point(275, 51)
        Me.lbl0.Name = "lbl0"
        Me.lbl0.Size = New System.Drawing.Size(339, 49)
        Me.lbl0.TabIndex = 24
        Me.lbl0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(665, 357)
        Me.Controls.Add(Me.lbl0)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblweb)
        Me.Controls.Add(Me.lblfb)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.imglogo)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = Global.PELDEVO_PROFIT.My.Resources.Resources.iconSmall
        Me.MinimizeBox = false
        Me.Name = "about"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ABOUT"
        CType(Me.imglogo,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents imglogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblfb As System.Windows.Forms.Label
    Friend WithEvents lblweb As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lbl0 As System.Windows.Forms.Label
End Class
