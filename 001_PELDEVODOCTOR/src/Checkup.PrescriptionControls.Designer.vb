Partial Class Checkup
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgTrtData As System.Windows.Forms.DataGridView
    Friend WithEvents TxttrtData2 As System.Windows.Forms.TextBox
    Friend WithEvents TxttrtData3 As System.Windows.Forms.TextBox
    Friend WithEvents TxttrtData4 As System.Windows.Forms.TextBox
    Friend WithEvents TxttrtData1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdTrtDataAdd As System.Windows.Forms.Button
    Friend WithEvents ChkTrtDataAPQ As System.Windows.Forms.CheckBox
    Friend WithEvents TabPresc As System.Windows.Forms.TabPage
    Friend WithEvents txtMedQty As TextBox
    Friend WithEvents txtMedRate As TextBox
    Friend WithEvents TabPrescIn As TabControl
    Friend WithEvents TabNewPresc As TabPage
    Friend WithEvents lblMedRate As Label
    Friend WithEvents lblMedTotBar As Label
    Friend WithEvents dgPrescribe As DataGridView
    Friend WithEvents TabOldPresc As TabPage
    Friend WithEvents dgOldPresc As DataGridView
    Friend WithEvents cmbCat As ComboBox
    Friend WithEvents txtPcrbDur As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbAfBf As ComboBox
    Friend WithEvents cmbMedPrd As ComboBox
    Friend WithEvents cmbGen As ComboBox
    Friend WithEvents chkPcrbAPQ As CheckBox
    Friend WithEvents cmdMedAdd As Button
    Friend WithEvents cmbMed As ComboBox
    Friend WithEvents cmdCam As Button
    Friend WithEvents imgChkPic As PictureBox
    Friend WithEvents Label11 As Label
    Friend WithEvents CmdAppoint As Button
    Friend WithEvents lblStatus As Label
    Friend WithEvents txtPrimaryContactNumber As TextBox
    Friend WithEvents cmbPGroup As ComboBox
    Friend WithEvents txtadd As TextBox
    Friend WithEvents txtname As TextBox
    Friend WithEvents txtph As TextBox
    Friend WithEvents cmbsex As ComboBox
    Friend WithEvents txtage As TextBox
    Friend WithEvents cmdMedCerti As Button
End Class
