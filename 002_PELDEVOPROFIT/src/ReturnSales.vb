' Defines a Windows Forms window whose fields hold its controls: data grids with typed column
' objects, text boxes, combo boxes, check boxes, tab pages and a print document, together with
' form-level counters, strings, flags and two dates that stay alive as long as the form does. The
' Dispose override releases the designer's component container before handing off to the base
' form. The constructor builds the controls first and only then attaches the form to the main MDI
' window, because the controls must exist before the form can be shown inside a parent. The OleDb,
' MySQL, Crystal Reports and grid-footer imports bring those libraries' types into scope for the
' whole partial class.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports DGVfooter_Basic.DGVfooter

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the component container
        ' throws, so the window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched then. components can also be Nothing if no designer component needed
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and the child controls, so this call has to
            ' run last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to this grid's events.
    ''' Assigning a different grid object to the field moves those handlers onto the new object.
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
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents chkCust As System.Windows.Forms.CheckBox
    Friend WithEvents TabBill As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents lblDiscBar2 As System.Windows.Forms.Label
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents cmbTopic As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents grpMembership As System.Windows.Forms.GroupBox
    Friend WithEvents lblPointsStock As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkRedeem As System.Windows.Forms.CheckBox
    Friend WithEvents txtRedeem As System.Windows.Forms.TextBox
    Friend WithEvents cmdViewCardPoints As System.Windows.Forms.Button
    Friend WithEvents txtMembership As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblRedeem As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmdGenContact As System.Windows.Forms.Button
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoAmount As System.Windows.Forms.CheckBox
    Friend WithEvents GrpAmountPaid As System.Windows.Forms.GroupBox
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents txtAmountPaid As System.Windows.Forms.TextBox
    Friend WithEvents txtBankPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblNr As System.Windows.Forms.Label

    ''' <summary>
    ''' The type name is unqualified, so it resolves only through a project-level import of
    ''' System.Windows.Forms.
    ''' </summary>
    Friend WithEvents menuInvoiceSave As ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on a button column arrive through the grid's CellContentClick event, not through a
    ''' Click event on each button.
    ''' </summary>
    Friend WithEvents colItemAdd As DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each cell value in a combo box column must match an entry in the column's item list,
    ''' otherwise the grid raises its DataError event when the cell is displayed.
    ''' </summary>
    Friend WithEvents colItemUnit As DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As DataGridViewTextBoxColumn
    Friend WithEvents colItemPAmount As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in a check box column hold Boolean values, and a new row's cell can be Nothing, so
    ''' reading the value needs a conversion that accepts both.
    ''' </summary>
    Friend WithEvents colItemPS As DataGridViewCheckBoxColumn
    Friend WithEvents colItemDiscPercent As DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As DataGridViewTextBoxColumn
    Friend WithEvents colBillDlt As DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As DataGridViewTextBoxColumn
    Friend WithEvents colBillParticulars As DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As DataGridViewTextBoxColumn
    Friend WithEvents colBillRate As DataGridViewTextBoxColumn
    Friend WithEvents colBillMRP As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents colBillDiscount As DataGridViewTextBoxColumn
    Friend WithEvents colBillGross As DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As DataGridViewTextBoxColumn
    Friend WithEvents colBillTaxAmount As DataGridViewTextBoxColumn
    Friend WithEvents colBillCess As DataGridViewTextBoxColumn
    Friend WithEvents colBillCessAmount As DataGridViewTextBoxColumn
    Friend WithEvents colBillAmount As DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As DataGridViewTextBoxColumn
    Friend WithEvents colBillPAmount As DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a text column, while colItemPS above is a check box column. Any value that moves
    ''' between the two changes from Boolean to text.
    ''' </summary>
    Friend WithEvents colBillPS As DataGridViewTextBoxColumn
    Friend WithEvents cmdCloseInv As Button
    Friend WithEvents Panel10 As Panel
    Friend WithEvents cmbPriceMode As System.Windows.Forms.ComboBox

    ' public Declarations;
    Dim updt As Integer = 0
    ''' <summary>
    ''' Integer fields without an initializer start at 0 until assigned.
    ''' </summary>
    Dim optInputVat As Integer
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim SRD As Integer ''decimal
    Dim SRNum As String   'sale Return number
    Dim invNum As String
    Dim itemDesc As String
    ''' <summary>
    ''' String fields without an initializer start as Nothing, so any call on them before assignment
    ''' raises NullReferenceException.
    ''' </summary>
    Dim DefPriceMode As String

    Dim strBillH1 As String   'header
    Dim strBillH2 As String
    Dim strBillH3 As String
    Dim strBillH4 As String
    Dim strBillH5 As String   'telephone
    Dim strBillH6 As String   'header end
    Dim strBillType As String
    Dim strBillSize As String
    Dim strBillFooter As String
    Dim strGstVat As String
    Dim cur As String
    Dim strPrefix As String
    Dim BillAtt As String

    Dim ContactGen As Boolean = False
    Dim AutoAmountCash As Boolean ''auto amount
    ''' <summary>
    ''' Private, unlike the Friend control fields, so only this class can reach it. It stays Nothing
    ''' until something creates the footer object.
    ''' </summary>
    Private footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False    'Session Holder for Edit Mode on Gid
    Dim VATBifur As Boolean      ''vat bifur

    ''Auto Amount
    Dim boolAutoAmount As Boolean
    ''' <summary>
    ''' Starts False, the same value an uninitialized Boolean would have. The initializer only makes
    ''' the starting state explicit.
    ''' </summary>
    Dim BoolDontAmountPaid As Boolean = False

    ''' <summary>
    ''' The only flag here that starts True. Every other Boolean field begins False, either by
    ''' initializer or by default.
    ''' </summary>
    Dim BoolQtyOnRate As Boolean = True

    ''' <summary>
    ''' fromDate and toDate hold Date.MinValue until they are assigned, so any range built from them
    ''' before then spans from the earliest possible date.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    ''' <summary>
    ''' Form-level counter that keeps its value across handler calls until it is reset.
    ''' </summary>
    Dim rwCnt As Integer = 0

    Dim TypeAndSearch As Boolean

    ''' <summary>
    ''' InitializeComponent has to run before MdiParent is set, so that the child controls exist
    ''' when the form joins the MDI window. Setting MdiParent also requires the parent form to have
    ''' IsMdiContainer set to True, otherwise an ArgumentException is thrown. When MDIMain is not
    ''' visible, the form is left as a top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

End Class
