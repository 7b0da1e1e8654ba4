' Defines the designer half of a Windows Forms window that is shown as a child of MDIMain when
' that form is visible. The constructor builds every control through InitializeComponent, then
' attaches the window to its parent, and Dispose tears the component container down. The fields
' declare the window's controls: customer and header inputs, two parallel sets of grid columns
' (colBill and colItem), total, discount and round-off boxes, a menu strip, and a print document.
' After them come private counters, flags and strings that hold per-form state, most starting at
' their default values.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports MySql.Data.MySqlClient
Imports DGVfooter_Basic.DGVfooter.DGVfooter_Basic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything else here because it creates the controls that
    ''' the WithEvents fields refer to. The parent is attached only when MDIMain is visible, so if
    ''' MDIMain is hidden this window opens as an ordinary top-level form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws, so the window handle and child controls are still released.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' gone and must not be touched. components stays Nothing when the designer registered
            ' no non-visual components, and the check avoids a null dereference in that case.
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
    ''' Controls are declared WithEvents so that handler methods can bind to their events with
    ''' Handles clauses; replacing one of these fields at run time moves those bindings to the new
    ''' object.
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
    Friend WithEvents cmbHeader As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    ''' <summary>
    ''' FolderBrowserDialog only returns a folder path that the user picks; it creates and writes no
    ''' files itself.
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
    Friend WithEvents PanBill As System.Windows.Forms.Panel
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' PrintDocument does no drawing itself: printing happens in whatever PrintPage handler is
    ''' attached when Print is called.
    ''' </summary>
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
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
    Friend WithEvents menuSalesOrder As System.Windows.Forms.ToolStripMenuItem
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
    ''' chkIntraState and chkInterState are RadioButtons despite their chk prefix, so checking one
    ''' automatically unchecks any other radio button in the same container.
    ''' </summary>
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbPOS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The colBill fields and the colItem fields declared further down form two column sets that
    ''' mostly match name for name. Column1 and Column3 sit between them without a descriptive name,
    ''' so match them by position when changing either set.
    ''' </summary>
    Friend WithEvents colBillDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' colItem columns differ in kind from their colBill counterparts in places. colItemUnit is a
    ''' combo box column where colBillUnit is text, colItemPS is a check box column where colBillPS
    ''' is text, and colItemDiscPercent, colItemPRate, colItemSRate and Column5 have no colBill
    ''' match.
    ''' </summary>
    Friend WithEvents colItemAdd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewComboBoxColumn raises a DataError for any cell value that is not in its items
    ''' list, so values written into this column must already be among its choices.
    ''' </summary>
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPS As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemDiscPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents cmbPriceMode As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' updt, NameGen and rwCnt are set to zero explicitly, which is the same value an uninitialised
    ''' Integer field would get. optInputVat, QtyDecimal, jItemRow and SRD also start at zero.
    ''' </summary>
    Private updt As Integer = 0
    Private NameGen As Integer = 0
    Private optInputVat As Integer
    Private QtyDecimal As Integer
    Private jItemRow As Integer
    Private SRD As Integer
    ''' <summary>
    ''' ContactGen and boolItemEdit start False explicitly, and VATBifur and TypeAndSearch are False
    ''' by default. BoolQtyOnRate is the only Boolean field that starts True.
    ''' </summary>
    Private ContactGen As Boolean = False
    ''' <summary>
    ''' footer is declared but not created here, so it stays Nothing until it is assigned, and any
    ''' member access before that throws NullReferenceException.
    ''' </summary>
    Private footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    ''' <summary>
    ''' ItemDesc, EstNum, DefCust and DefPriceMode have no initialiser and start as Nothing. String
    ''' comparisons in Visual Basic treat Nothing as equal to an empty string, but calling instance
    ''' methods on these fields would throw.
    ''' </summary>
    Private ItemDesc As String
    Private boolItemEdit As Boolean = False
    Private EstNum As String
    Private BoolQtyOnRate As Boolean = True

    Private DefCust As String
    Private DefPriceMode As String

    ''' <summary>
    ''' The six strBillH fields start as Nothing; read them through Visual Basic string functions or
    ''' check them before calling any String method on them.
    ''' </summary>
    Private strBillH1 As String
    Private strBillH2 As String
    Private strBillH3 As String
    Private strBillH4 As String
    Private strBillH5 As String
    Private strBillH6 As String

    ''' <summary>
    ''' strBillType, strBillSize, strBillFooter, strGstVat and cur are likewise unset at
    ''' construction, so code that reads them before they are assigned gets Nothing.
    ''' </summary>
    Private strBillType As String
    Private strBillSize As String
    Private strBillFooter As String
    Private strGstVat As String
    Private cur As String

    ''' <summary>
    ''' strPrefix and BillAtt start as Nothing too; joining Nothing with &amp; gives the other
    ''' operand unchanged, whereas String.Concat-style method calls on the field itself would fail.
    ''' </summary>
    Private strPrefix As String
    Private BillAtt As String

    Private VATBifur As Boolean

    ''' <summary>
    ''' rwCnt begins at zero for each new instance, so every opened window keeps its own count.
    ''' </summary>
    Private rwCnt As Integer = 0

    Private TypeAndSearch As Boolean

End Class
