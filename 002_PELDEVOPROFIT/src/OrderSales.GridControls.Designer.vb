Partial Class OrderSales
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgbill As DataGridView
    Friend WithEvents lblTotal As Label
    Friend WithEvents dgItem As DataGridView
    Friend WithEvents txtDesc As TextBox
    Friend WithEvents cmbSearch As ComboBox
    Friend WithEvents cmbVATMethod As ComboBox
    Friend WithEvents cmbBillMode As ComboBox
    Friend WithEvents colItemTax As DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As DataGridViewTextBoxColumn
    Friend WithEvents cmbPriceMode As ComboBox
End Class
