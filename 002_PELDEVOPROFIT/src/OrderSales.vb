' Declares the designer half of the OrderSales form: the form-level state fields, the constructor,
' the Dispose override and the WithEvents fields for every control, grid column, dialog, menu item
' and print document. The constructor builds the controls through InitializeComponent first and
' only then attaches the form to MDIMain, because setting MdiParent needs the built form. The
' plain Dim fields are private to the class, but every partial part of OrderSales shares them as
' one set of state. The MySql import applies only to this file.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each variable in this Dim carries its own initializer, so updt, BC and NameGen each start at
    ''' 0 and ContactGen starts at False, independently of each other.
    ''' </summary>
    Dim updt As Integer = 0, BC As Integer = 0, NameGen As Integer = 0, ContactGen As Boolean = False
    Dim jItemRow As Integer
    Dim SRD As Integer

    ''' <summary>
    ''' In VB.NET a trailing As clause types every name before it, so all five of these are String,
    ''' not only DefPriceMode, and each starts as Nothing rather than an empty string.
    ''' </summary>
    Dim ItemDesc, SONum, OrgUnit, DefCust, DefPriceMode As String

    ''' <summary>
    ''' The same rule makes all six header slots strBillH1 to strBillH6 and strBillType Strings that
    ''' start as Nothing.
    ''' </summary>
    Dim strBillH1, strBillH2, strBillH3, strBillH4, strBillH5, strBillH6 As String, strBillType As String
    Dim strBillSize As String, strBillFooter As String, strGstVat As String, cur As String
    Dim strPrefix As String, BillAtt As String

    ''' <summary>
    ''' footer starts as Nothing because no New appears here, so any code that reads its members
    ''' before assigning it would throw a NullReferenceException. boolItemEdit starts False.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic, boolItemEdit As Boolean = False
    Dim TypeAndSearch As Boolean
    ''' <summary>
    ''' BoolQtyOnRate is the one Boolean field here that starts True; the others declared with a
    ''' value start False.
    ''' </summary>
    Dim BoolQtyOnRate As Boolean = True
    ''' <summary>
    ''' rwCnt starts at 0 for every new form instance because it is an instance field, not Shared.
    ''' </summary>
    Dim rwCnt As Integer = 0

    ''' <summary>
    ''' The order matters: InitializeComponent must create the controls before anything touches the
    ''' form's window. MdiParent is set only when MDIMain is visible, so an instance made while
    ''' MDIMain is hidden stays a top-level window. WinForms throws ArgumentException if the
    ''' assigned parent is not an MDI container.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the component container
        ' throws, so the form's own handle and resources are still released.
        Try
            ' disposing is False when the call comes from the finalizer, and then other managed
            ' objects must not be touched. components stays Nothing when the designer created
            ' nothing that needs the container, so the check also keeps the call from failing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new object to one of
    ''' these fields moves its handlers to the new object and detaches them from the old one.
    ''' </summary>
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents lblcn As System.Windows.Forms.Label
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents cmbdc As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbllblbar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAll As System.Windows.Forms.TextBox
    Friend WithEvents lblGrdTotal As System.Windows.Forms.Label
    Friend WithEvents lblGrdBar As System.Windows.Forms.Label
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents chkCust As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    ''' <summary>
    ''' The folder dialog is a component with no visible place on the form; its chosen path is
    ''' available only after ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents lblDiscBar2 As System.Windows.Forms.Label
    Friend WithEvents cmdProfit As System.Windows.Forms.Button
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' PrintDocumentBill raises PrintPage once per page when Print is called, and the handler sets
    ''' HasMorePages to ask for another page, so bill drawing happens through events rather than a
    ''' direct call.
    ''' </summary>
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblPAmount As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblTotRate As System.Windows.Forms.Label
    Friend WithEvents lblDiscTotal As System.Windows.Forms.Label
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHeader As System.Windows.Forms.ComboBox
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDiscountReset As System.Windows.Forms.Button
    Friend WithEvents lblTIN As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Both options are RadioButtons despite the chk prefix. When they share one container,
    ''' WinForms clears one automatically as the other is checked, so at most one of them is True at
    ''' a time.
    ''' </summary>
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents lblCess As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbPOS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The colBill columns are plain text columns apart from the delete button, so unit and PS
    ''' values in them are stored and shown as text.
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
    Friend WithEvents colBillMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillPAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillPS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemAdd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' colItemUnit is a combo box column, so each of its cells accepts only values present in its
    ''' Items or data source; any other value raises the grid's DataError event.
    ''' </summary>
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' colItemPS is a check box column, so its cell values are Booleans, while the similarly named
    ''' colBillPS holds text.
    ''' </summary>
    Friend WithEvents colItemPS As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemDiscPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Panel10 is the last designer-created container; like the other controls it exists only after
    ''' InitializeComponent has run in the constructor.
    ''' </summary>
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
End Class
