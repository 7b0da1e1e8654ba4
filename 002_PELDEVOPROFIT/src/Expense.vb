' Declares the designer-owned side of the Expense form: its controls, a block of private state
' fields, its constructor and its Dispose override. Two grids, dgItem and dgbill, carry parallel
' column sets; text boxes, combo boxes, menu items and a print document sit alongside them. Every
' control is a WithEvents field, so handler methods elsewhere in the class can bind to it with
' Handles. The constructor builds the controls first and then attaches the form to MDIMain when
' that window is visible.
Imports System
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.DataTableExtensions
Imports System.Globalization.CultureInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgbill As DataGridView
    Friend WithEvents lblhead As Label
    Friend WithEvents lblckey As Label
    Friend WithEvents cmbname As ComboBox
    Friend WithEvents lbladd As Label
    Friend WithEvents txtadd As TextBox
    Friend WithEvents lblcn As Label
    Friend WithEvents txtcontact As TextBox
    Friend WithEvents lblname As Label
    Friend WithEvents lbllblbar As Label
    Friend WithEvents txtDiscAll As TextBox
    Friend WithEvents lblGrdTotal As Label
    Friend WithEvents lblGrdBar As Label
    Friend WithEvents txtRoundOff As TextBox
    Friend WithEvents txtTIN As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents grpExisting As GroupBox
    Friend WithEvents cmdDue As Button
    Friend WithEvents FolderExport As FolderBrowserDialog
    Friend WithEvents cmdLoadContact As Button
    Friend WithEvents lblBillType As Label
    Friend WithEvents lblbillno As Label
    Friend WithEvents dtDate As DateTimePicker
    Friend WithEvents txtDiscAllPercent As TextBox
    Friend WithEvents lblDiscBar As Label
    Friend WithEvents lblDiscBar2 As Label
    Friend WithEvents PanBill As Panel
    Friend WithEvents lblDgFont As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents PrintDocumentBill As Printing.PrintDocument
    Friend WithEvents chkRoundOff As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents dgItem As DataGridView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents menuSave As ToolStripMenuItem
    Friend WithEvents menuPSave As ToolStripMenuItem
    Friend WithEvents menuExport As ToolStripMenuItem
    Friend WithEvents menuRe As ToolStripMenuItem
    Friend WithEvents menuDelete As ToolStripMenuItem
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmbSearch As ComboBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents cmbVATMethod As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents cmbArea As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents cmdDiscountReset As Button
    Friend WithEvents lblTIN As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkIntraState As RadioButton
    Friend WithEvents chkInterState As RadioButton
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents cmbPOS As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtBillNumber As TextBox
    ''' <summary>
    ''' The colBill columns and the colItem columns share one order: particulars, spec, HSN,
    ''' quantity, unit, rate, an unnamed column, discount, gross, tax, tax amount and amount. The
    ''' two sets differ only in their leading button column, colBillDlt against colItemAdd. Keeping
    ''' both orders aligned keeps column indices interchangeable between the two grids.
    ''' </summary>
    Friend WithEvents colBillDlt As DataGridViewButtonColumn
    Friend WithEvents colBillParticulars As DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As DataGridViewTextBoxColumn
    Friend WithEvents colBillRate As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents colBillDiscount As DataGridViewTextBoxColumn
    Friend WithEvents colBillGross As DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As DataGridViewTextBoxColumn
    Friend WithEvents colBillTaxAmount As DataGridViewTextBoxColumn
    Friend WithEvents colBillAmount As DataGridViewTextBoxColumn
    Friend WithEvents colItemAdd As DataGridViewButtonColumn
    Friend WithEvents colItemParticulars As DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As DataGridViewTextBoxColumn
    Friend WithEvents colItemUnit As DataGridViewTextBoxColumn
    Friend WithEvents colItemRate As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As DataGridViewTextBoxColumn
    Friend WithEvents GrpAmountPaid As GroupBox
    Friend WithEvents txtNr As TextBox
    Friend WithEvents txtAmountPaid As TextBox
    Friend WithEvents txtBankPaid As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents lblNr As Label
    Friend WithEvents chkAutoAmount As CheckBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents chkURD As CheckBox

    ''' <summary>
    ''' Class-level Dim fields are Private. QtyDecimal and jItemRow start at 0 without an
    ''' initializer. The String fields below start as Nothing, not an empty string, so calling
    ''' String methods on them before they are set raises a NullReferenceException.
    ''' </summary>
    Dim updt As Integer = 0
    Dim NameGen As Integer = 0
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim ItemDesc As String
    Dim ExpNum As String
    Dim strBillH1 As String
    Dim strBillH2 As String
    Dim strBillH3 As String
    Dim strBillH4 As String
    Dim strBillH5 As String
    Dim strBillH6 As String
    Dim strBillType As String
    Dim strBillSize As String
    Dim strBillFooter As String
    Dim strGstVat As String
    Dim cur As String
    Dim BillAtt As String
    Dim ContactGen As Boolean = False

    ''' <summary>
    ''' footer is only declared here and stays Nothing until something assigns it, so its members
    ''' cannot be used before then.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False
    ''' <summary>
    ''' VATBifur and TypeAndSearch have no initializer and start False, the same value the other
    ''' flags get explicitly.
    ''' </summary>
    Dim VATBifur As Boolean
    Dim rwCnt As Integer = 0

    Dim boolAutoAmount As Boolean = False
    Dim AutoAmountCash As Boolean = False

    Dim TypeAndSearch As Boolean

    ''' <summary>
    ''' InitializeComponent has to run first, because it creates every control the WithEvents fields
    ''' point to; until then those fields are Nothing. When MDIMain is not visible, MdiParent is
    ''' left unset and the form opens as its own top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws, so
        ' the base class still cleans up.
        Try
            ' When disposing is False the call comes from finalization, and the component
            ' container is left alone because its contents may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
