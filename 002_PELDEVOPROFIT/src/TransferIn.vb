' Declares the controls and form-level state of a transfer-in window, as the designer-generated
' half of a partial Form class. The WithEvents fields let event handlers in this class bind to the
' controls through Handles clauses. The plain fields below them hold state that every method of
' the class can share. Construction runs InitializeComponent before anything else, then attaches
' the form to MDIMain only when that window is visible. Dispose releases the designer's component
' container before handing off to the base Form.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.IO.Compression
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form's Dispose still runs if disposing the component
        ' container throws, so window handles and child controls are released either way.
        Try
            ' The container is touched only on an explicit Dispose call, because when disposing is
            ' False the other managed objects may already be finalized. components stays Nothing
            ' if the designer never created a container, hence the null check.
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
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and reassigning one of these fields moves those handlers to the new object.
    ''' </summary>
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
    Friend WithEvents dgDeduct As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkShowZeroStock As System.Windows.Forms.CheckBox
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBillNumber As System.Windows.Forms.TextBox
    Friend WithEvents MenuImportXML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileImport As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The colItem columns run in the same order as the colBill columns further down: a delete
    ''' button, code, particulars, spec, an unnamed column, HSN, quantity, unit, two rates, MRP,
    ''' tax, cess and three values. The only type difference is the unit column, which is a combo
    ''' box here and a text box there.
    ''' </summary>
    Friend WithEvents colItemDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemStockValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemResaleValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These match the colItem set one for one, then add Column3 at the end. Any index-based
    ''' mapping between the two column sets has to account for that extra trailing column.
    ''' </summary>
    Friend WithEvents colBillDlt As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colBillItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillParticular As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillStockValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBillReSaleValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' A class-level Dim declares a private field that every method of this partial class can
    ''' share. Fields without an initializer start at 0, False or Nothing, so the strings here are
    ''' Nothing until assigned and TypeAndSearch starts False.
    ''' </summary>
    Dim updt As Integer = 0
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim TfrNum As String
    Dim ItemDesc As String
    Dim strBillHeader As String
    Dim strBillType As String
    Dim strBillSize As String
    Dim strGstVat As String
    Dim cur As String
    Dim InputTaxMethod As String
    Dim OutputTaxMethod As String
    Dim ContactGen As Boolean = False
    Dim ShipContactGen As Boolean = False
    Dim AutoNewInvoice As Boolean = False
    ''' <summary>
    ''' footer is only declared here, so it stays Nothing until some code assigns it, and any member
    ''' call through it before then raises a NullReferenceException.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False
    Dim StockAlert As Boolean = False
    Dim rwCnt As Integer = 0
    Dim TypeAndSearch As Boolean

    ''' <summary>
    ''' InitializeComponent must come first because it creates the control fields declared above.
    ''' MdiParent is set only when MDIMain is visible; otherwise the form stays a top-level window,
    ''' which avoids assigning a parent that is not yet shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
End Class
