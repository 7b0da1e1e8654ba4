Partial Class TransferIn
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents dgAdd As System.Windows.Forms.DataGridView
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
    Friend WithEvents cmbItemGroup As System.Windows.Forms.ComboBox
    Friend WithEvents chkItemGroup As System.Windows.Forms.CheckBox
End Class
