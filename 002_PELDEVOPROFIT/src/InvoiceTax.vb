' Declares a Windows Forms form's controls and its form-level state, and builds the form in its
' constructor. The constructor calls InitializeComponent before anything else. It then makes the
' form an MDI child of MDIMain only when MDIMain is already visible. The remaining fields are
' instance state with their starting values: settings strings, flags, counters and a date range,
' reachable from every member of the form.
Imports DGVfooter_Basic
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Bitmap
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.WebClient
Imports System.ComponentModel
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses on this class subscribe to these controls' events, and
    ''' Friend opens them to any code in the same assembly. Each field is Nothing until a control is
    ''' assigned to it.
    ''' </summary>
    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents lblcn As System.Windows.Forms.Label
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents cmbdc As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAmountPaid As System.Windows.Forms.TextBox
    Friend WithEvents dgAdd As System.Windows.Forms.DataGridView
    Friend WithEvents dgDeduct As System.Windows.Forms.DataGridView
    Friend WithEvents lbllblbar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAll As System.Windows.Forms.TextBox
    Friend WithEvents lblGrdTotal As System.Windows.Forms.Label
    Friend WithEvents lblGrdBar As System.Windows.Forms.Label
    Friend WithEvents lblDiscBar2 As System.Windows.Forms.Label
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents lblTIN As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents chkCust As System.Windows.Forms.CheckBox
    Friend WithEvents TabBill As System.Windows.Forms.TabControl
    Friend WithEvents TbBill As System.Windows.Forms.TabPage
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ChkSendSMS As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GrpAmountPaid As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtBankPaid As System.Windows.Forms.TextBox
    Friend WithEvents chkSendOwner As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRefNumber As System.Windows.Forms.TextBox
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNr As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents cmdProfit As System.Windows.Forms.Button
    Friend WithEvents chkAutoAmount As System.Windows.Forms.CheckBox
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid columns are kept as fields so code can reach a column directly rather than by index
    ''' or name. colItemPS is the only checkbox column among them.
    ''' </summary>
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
    ''' Dim at class level makes these Private instance fields. updt is set to 0 explicitly, while
    ''' optInputVat, QtyDecimal, jItemRow and SRD take the Integer default of 0.
    ''' </summary>
    Dim updt As Integer = 0, optInputVat As Integer
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim SRD As Integer
    Dim billnum As String
    ''' <summary>
    ''' In VB one As clause covers every name before it in the list, so ItemDesc and FootNote are
    ''' Strings like DefCust, and all start as Nothing.
    ''' </summary>
    Dim CompName As String, OwnerNumber As String, SMSSign As String, ItemDesc, FootNote, DefCust As String
    Dim DefPriceMode As String
    Dim strBillH1 As String, strBillH2 As String, strBillH3 As String, strBillH4 As String, strBillH5 As String, strBillH6 As String
    Dim strBillType As String, strBillSize As String, strBillFooter As String, strGstVat As String
    Dim cur As String, strPrefix As String
    Dim SenderID As String, BillAtt As String
    Dim DuePending As Double
    ''' <summary>
    ''' These explicit False values equal the Boolean default, so the flags left uninitialised
    ''' (AutoAmountCash, StockAlert, VATBifur and others) also start False.
    ''' </summary>
    Private ContactGen As Boolean = False, ShipContactGen As Boolean = False
    Dim AutoNewInvoice As Boolean = False, AutoAmountCash As Boolean, StockAlert As Boolean, VATBifur As Boolean
    Dim boolAutoAmount As Boolean
    ''' <summary>
    ''' footer stays Nothing until assigned, so a call through it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False
    ''' <summary>
    ''' BoolQtyOnRate is the only Boolean field here that starts True.
    ''' </summary>
    Dim BoolDontAmountPaid As Boolean = False, BoolQtyOnRate As Boolean = True
    Dim SMSCount As Long
    ''' <summary>
    ''' fromDate and toDate hold Date's default value until assigned.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    ''' <summary>
    ''' retPrefix starts as an empty string, unlike the other String fields, which start as Nothing.
    ''' </summary>
    Private retPrefix As String = ""
    Private rwCnt As Integer = 0
    Dim printAmountDue As Boolean
    Dim TypeAndSearch As Boolean, BoolSavedAmount As Boolean

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before MdiParent is touched. MDIMain's
    ''' visibility is checked once, at construction; if it is not visible then, the form is not made
    ''' an MDI child here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
End Class
