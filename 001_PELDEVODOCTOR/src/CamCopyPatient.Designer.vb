<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamCopyPatient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamCopyPatient))
        Me.lblckey = New System.Windows.Forms.Label()
        Me.imgPatPic = New System.Windows.Forms.PictureBox()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.cmbCams = New System.Windows.Forms.ComboBox()
        Me.cmdCams = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdBrowe = New System.Windows.Forms.Button()
        Me.OpenImg = New System.Windows.Forms.OpenFileDialog()
        CType(Me.imgPatPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblckey
        '
        Me.lblckey.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(451, 505)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 15
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'imgPatPic
        '
        Me.imgPatPic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.imgPatPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgPatPic.Image = My.Resources.DefaultPic
        Me.imgPatPic.Location = New System.Drawing.Point(57, 46)
        Me.imgPatPic.Name = "imgPatPic"
        Me.imgPatPic.Size = New System.Drawing.Size(456, 386)
        Me.imgPatPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPatPic.TabIndex = 16
        Me.imgPatPic.TabStop = False
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(574, 38)
        Me.lblhead.TabIndex = 23
        Me.lblhead.Text = "WEB CAM"
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbCams
        '
        Me.cmbCams.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCams.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCams.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCams.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCams.FormattingEnabled = True
        Me.cmbCams.Location = New System.Drawing.Point(0, 0)
        Me.cmbCams.MaxLength = 6
        Me.cmbCams.Name = "cmbCams"
        Me.cmbCams.Size = New System.Drawing.Size(349, 27)
        Me.cmbCams.TabIndex = 26
        '
        'cmdCams
        '
        Me.cmdCams.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdCams.BackColor = System.Drawing.Color.Transparent
        Me.cmdCams.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCams.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCams.Location = New System.Drawing.Point(236, 471)
        Me.cmdCams.Name = "cmdCams"
        Me.cmdCams.Size = New System.Drawing.Size(95, 31)
        Me.cmdCams.TabIndex = 34
        Me.cmdCams.Text = "Capture"
        Me.cmdCams.UseVisualStyleBackColor = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdStart.BackColor = System.Drawing.Color.Transparent
        Me.cmdStart.Enabled = False
        Me.cmdStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStart.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStart.Location = New System.Drawing.Point(107, 471)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(95, 31)
        Me.cmdStart.TabIndex = 32
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbCams)
        Me.Panel1.Location = New System.Drawing.Point(107, 436)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(351, 29)
        Me.Panel1.TabIndex = 26
        Me.Panel1.TabStop = True
        '
        'cmdBrowe
        '
        Me.cmdBrowe.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBrowe.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBrowe.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowe.Location = New System.Drawing.Point(363, 471)
        Me.cmdBrowe.Name = "cmdBrowe"
        Me.cmdBrowe.Size = New System.Drawing.Size(95, 31)
        Me.cmdBrowe.TabIndex = 33
        Me.cmdBrowe.Text = "Browse"
        Me.cmdBrowe.UseVisualStyleBackColor = False
        '
        'OpenImg
        '
        Me.OpenImg.Filter = "Image Files|*.jpg;*.jpeg;*.png;*.bmp"
        Me.OpenImg.SupportMultiDottedExtensions = True
        Me.OpenImg.Title = "Browse the file and press OK."
        '
        'CamCopyPatient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(573, 527)
        Me.Controls.Add(Me.cmdBrowe)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdCams)
        Me.Controls.Add(Me.lblhead)
        Me.Controls.Add(Me.imgPatPic)
        Me.Controls.Add(Me.lblckey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CamCopyPatient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WEB CAM"
        CType(Me.imgPatPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents imgPatPic As System.Windows.Forms.PictureBox
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents cmbCams As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCams As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdBrowe As System.Windows.Forms.Button
    Friend WithEvents OpenImg As System.Windows.Forms.OpenFileDialog
End Class
