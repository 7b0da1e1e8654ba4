' Declares the designer half of a Windows Forms screen with party details, four grids, totals
' labels, payment boxes and a save/delete menu. Dispose releases the designer's component
' container before the base form. The constructor builds the controls first and then may attach
' the form to the MDIMain window. The form-level fields below the controls hold state that starts
' at its default on each new instance. Nothing here reads them, so their meaning comes only from
' whatever code in the class sets them.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DGVfooter_Basic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form still releases its window handle and controls even
        ' if disposing the component container throws.
        Try
            ' The components container is touched only when disposing is True, which is the
            ' explicit Dispose path rather than finalization. It may be Nothing when the designer
            ' created no components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs last in every case, so the base form is always disposed after the
            ' component container.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because it is declared WithEvents, any handler in the class with a Handles clause naming
    ''' this grid is wired up as soon as the field is assigned.
    ''' </summary>
    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    ''' <summary>
    ''' dgAdd and dgDeduct are separate grids alongside dgbill and dgItem, so the form holds four
    ''' DataGridView controls in all.
    ''' </summary>
    Friend WithEvents dgAdd As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeduct As System.Windows.Forms.DataGridView
    Friend WithEvents lbllblbar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAll As System.Windows.Forms.TextBox
    Friend WithEvents lblGrdTotal As System.Windows.Forms.Label
    Friend WithEvents lblGrdBar As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The party is picked from a combo box, while address, contact and TIN are free-text boxes
    ''' that code can fill or the user can type into.
    ''' </summary>
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TabBill holds TabPage1 and TabPage3, and no field for a second page is declared.
    ''' </summary>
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
    ''' <summary>
    ''' A plain PrintDocument is declared here. Printing through it depends on handlers for its
    ''' PrintPage event, which are separate from the Crystal Reports namespaces imported above.
    ''' </summary>
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The four menu items (save, PSave, Re and delete) are ToolStripMenuItem fields that can carry
    ''' Click handlers through WithEvents.
    ''' </summary>
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuPSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbVATMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents cmbBillMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDiscountReset As System.Windows.Forms.Button
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTotRate As System.Windows.Forms.Label
    Friend WithEvents lblDiscTotal As System.Windows.Forms.Label
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBillNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblTIN As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Despite the chk prefix these two are RadioButtons. When they share a container, checking one
    ''' clears the other, so at most one of intra-state or inter-state can be selected.
    ''' </summary>
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkURD As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbPOS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' These six columns carry generic designer names, so the grid they belong to is set only where
    ''' the columns are added.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The colBill set starts with a button column, colBillDlt. It then runs item code,
    ''' particulars, spec, HSN, quantity, unit, rate, discount, gross, tax, tax amount, cess, cess
    ''' amount, amount, value and PS.
    ''' </summary>
    Friend WithEvents colBillDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillPS As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The colItem set repeats the colBill layout but begins with an add button. It also has two
    ''' extra columns, discount percent and PRate.
    ''' </summary>
    Friend WithEvents colItemAdd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unit in the item set is a combo box column, so its cell values must match the column's item
    ''' list. The bill set's unit is a plain text column.
    ''' </summary>
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' PS is a check box column in the item set but a text column in the bill set, so copying that
    ''' value between the two needs a conversion.
    ''' </summary>
    Friend WithEvents colItemPS As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemDiscPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Integer fields start at 0 whether or not they are initialised, so the explicit 0 here
    ''' matches the default for QtyDecimal, jItemRow and PRD as well.
    ''' </summary>
    Dim updt As Integer = 0
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim PRD As Integer
    ''' <summary>
    ''' String fields without an initialiser start as Nothing rather than an empty string.
    ''' </summary>
    Dim PRNum As String
    Dim OtherBarcode As String
    Dim ItemDesc As String

    ''' <summary>
    ''' In VB.NET a single As clause applies to every name in the list, so all ten of these are
    ''' String and each starts as Nothing.
    ''' </summary>
    Dim strBillH1, strBillH2, strBillH3, strBillH4, strBillH5, strBillH6, strBillType, strBillSize, strBillFooter, strGstVat As String
    Dim cur As String
    Dim ContactGen As Boolean = False
    Dim AutoAmountCash As Boolean
    ''' <summary>
    ''' Declared without New, footer holds Nothing until some code assigns a DGVfooter_Basic
    ''' instance, so any call through it before that raises NullReferenceException.
    ''' </summary>
    Dim footer As DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False
    Dim VATBifur As Boolean
    Dim boolAutoAmount As Boolean
    ''' <summary>
    ''' Every Boolean here starts False, either explicitly or by default, except BoolQtyOnRate.
    ''' </summary>
    Dim BoolDontAmountPaid As Boolean = False
    ''' <summary>
    ''' BoolQtyOnRate is the only flag that begins True on a new form.
    ''' </summary>
    Dim BoolQtyOnRate As Boolean = True
    Dim rwCnt As Integer = 0
    Dim TypeAndSearch As Boolean

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above stays Nothing until it
    ''' does. MdiParent is set only when MDIMain is already visible; otherwise the form opens as an
    ''' independent top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
End Class
