' Declares the controls and form-level state of the PurchaseEntry window, a Windows Forms form
' whose designer-maintained declarations are marked by the DesignerGenerated attribute. Every
' control is a Friend WithEvents field, so handlers in this class can bind to it with Handles
' clauses, and any code in the same assembly can reach it directly. Two parallel sets of grid
' column fields, prefixed colItem and colBill, share most suffixes, from ItemCode through Value
' and PS. The plain Dim fields at the end hold state shared across the class's methods. None of
' them is initialized here, so each starts at its type's default until the class assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new grid to one of them moves every
    ''' Handles-bound handler to the new instance and detaches it from the old one.
    ''' </summary>
    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents dgAdd As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeduct As System.Windows.Forms.DataGridView
    Friend WithEvents lbllblbar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAll As System.Windows.Forms.TextBox
    Friend WithEvents lblGrdTotal As System.Windows.Forms.Label
    Friend WithEvents lblGrdBar As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBillNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents TabBill As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtAmountPaid As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GrpAmountPaid As System.Windows.Forms.GroupBox
    Friend WithEvents txtBankPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    Friend WithEvents lblNr As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents lblDiscBar2 As System.Windows.Forms.Label
    Friend WithEvents chkAutoAmount As System.Windows.Forms.CheckBox
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbTopic As System.Windows.Forms.ComboBox
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents grpBulkSpec As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdBulkSave As System.Windows.Forms.Button
    Friend WithEvents dgBulkSpec As System.Windows.Forms.DataGridView
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdBulkClose As System.Windows.Forms.Button
    Friend WithEvents lblBulkName As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbVATMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTotRate As System.Windows.Forms.Label
    Friend WithEvents lblDiscTotal As System.Windows.Forms.Label
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDiscountReset As System.Windows.Forms.Button
    Friend WithEvents lblTIN As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Despite the chk prefix, these two are RadioButtons rather than CheckBoxes, so checking one
    ''' clears any other radio button that shares its parent container.
    ''' </summary>
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents txtBulkHSN As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBulkCess As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkURD As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click only for controls whose ContextMenuStrip property
    ''' points at it.
    ''' </summary>
    Friend WithEvents contextBarcode As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbPOS As System.Windows.Forms.ComboBox
    Friend WithEvents lblResale As System.Windows.Forms.Label
    ''' <summary>
    ''' Generic designer names such as DataGridViewTextBoxColumn5 and Column6 carry no meaning. To
    ''' learn which grid and header each belongs to, find where it is added to a grid's Columns
    ''' collection and what HeaderText it is given.
    ''' </summary>
    Friend WithEvents DataGridViewButtonColumn1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents cmbBulkBatch As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBulkGen As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents cmbItemGroup As System.Windows.Forms.ComboBox
    Friend WithEvents chkItemGroup As System.Windows.Forms.CheckBox
    Friend WithEvents menuStockControlForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents chkNewItem As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Clicking a DataGridViewButtonColumn cell raises the owning grid's CellContentClick or
    ''' CellClick event, not a Click event on the column, so handlers must check the column index to
    ''' tell this button apart from other cells.
    ''' </summary>
    Friend WithEvents colItemAdd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a combo box column, while colBillUnit is a plain text column. A combo cell whose
    ''' value matches none of its Items or DataSource entries makes the grid raise DataError, so
    ''' values written here must come from the unit list.
    ''' </summary>
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A check box column holds a Boolean check state, or no value until set, whereas colBillPS is
    ''' a text column, so a value carried between the two changes type.
    ''' </summary>
    Friend WithEvents colItemPS As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' colItemDiscPercent, colItemPRate and colItemEPRate have no colBill counterparts, so nothing
    ''' of theirs has a same-named bill column to land in.
    ''' </summary>
    Friend WithEvents colItemDiscPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemEPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' As with colItemAdd, clicks on this button column arrive through the grid's cell events, so
    ''' handlers must filter on this column's index.
    ''' </summary>
    Friend WithEvents colBillDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillSPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillPS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These Integer fields start at 0, so code that reads them before assignment sees zero rather
    ''' than an error.
    ''' </summary>
    Dim newItem As Integer
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim PRD As Integer
    Dim OutVatMethod As Integer
    Dim purchasenum As String
    ''' <summary>
    ''' In VB.NET a single As clause applies to every name in the list, so all seven are String.
    ''' Each starts as Nothing, which the = operator treats as equal to an empty string but which
    ''' throws if a member such as Length is called on it.
    ''' </summary>
    Dim ItemDesc, strBillH1, strBillH2, strBillH3, strBillH4, strBillH5, strBillH6 As String
    Dim strBillType, strBillSize, strBillFooter, strGstVat, cur As String
    Dim cmbNewUnit As String
    ''' <summary>
    ''' These Booleans start as False and are independent storage. They do not follow
    ''' chkAutoAmount.Checked by themselves, so any link to the check box exists only where code
    ''' copies one into the other.
    ''' </summary>
    Dim AutoAmountCash As Boolean
    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can target this footer object. It stays
    ''' Nothing until the class creates one, and any events it raises must be wired with AddHandler.
    ''' </summary>
    Private footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    ''' <summary>
    ''' The shared As Boolean covers both names, so VATBifur and boolAutoAmount both start as False.
    ''' </summary>
    Dim VATBifur, boolAutoAmount As Boolean
    ''' <summary>
    ''' Unlike the designer controls, this ComboBox is a plain field: it is Nothing until assigned,
    ''' is not placed on the form by declaration alone, and needs AddHandler for any event wiring.
    ''' </summary>
    Dim cbUnit As ComboBox
    ''' <summary>
    ''' Starts as False until the class sets it.
    ''' </summary>
    Dim TypeAndSearch As Boolean
End Class
