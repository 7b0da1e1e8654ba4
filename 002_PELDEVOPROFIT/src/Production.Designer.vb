<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Production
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

    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents dgAdd As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeduct As System.Windows.Forms.DataGridView
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents FolderXML As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents colBillDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillParticular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbItemSpec As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbcat As System.Windows.Forms.ComboBox
    Friend WithEvents listSpec As System.Windows.Forms.ListView
    Friend WithEvents colItemCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents colSpec As System.Windows.Forms.ColumnHeader
    Friend WithEvents colBatch As System.Windows.Forms.ColumnHeader
    Friend WithEvents colRate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStock As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents lblBatch As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbProductionStatus As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuCompleteProduction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents colNote As System.Windows.Forms.ColumnHeader
End Class
