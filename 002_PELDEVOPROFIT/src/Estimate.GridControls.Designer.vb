Partial Class Estimate
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVATMethod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
End Class
