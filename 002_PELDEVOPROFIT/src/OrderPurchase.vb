' Declares the fields of a designer-built Windows Forms window. It holds two data grids with
' largely matching column sets, plus labels, text boxes, combo boxes, a menu strip, a print
' document and a folder dialog. Private working state lives alongside these controls for the
' form's lifetime. The constructor builds the controls first, then makes the form an MDI child if
' the main window is already visible. Dispose releases the designer's component container before
' passing control to the base form.
Imports System.Math
Imports System.Data.SqlClient
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control below is declared Friend WithEvents, so other code in the same assembly can
    ''' reach it. Any Handles clause naming the field is connected when the designer code assigns an
    ''' instance to it, and assigning a different instance later moves those handlers off the old
    ''' one.
    ''' </summary>
    Friend WithEvents dgbill As System.Windows.Forms.DataGridView
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblbillno As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents lbllblbar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAll As System.Windows.Forms.TextBox
    Friend WithEvents lblGrdTotal As System.Windows.Forms.Label
    Friend WithEvents lblGrdBar As System.Windows.Forms.Label
    Friend WithEvents txtTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents txtadd As System.Windows.Forms.TextBox
    Friend WithEvents txtcontact As System.Windows.Forms.TextBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRoundOff As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpExisting As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDue As System.Windows.Forms.Button
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents lblDiscBar2 As System.Windows.Forms.Label
    Friend WithEvents lblDgFont As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    ''' <summary>
    ''' Because this field is WithEvents, handlers in this class receive the print document's events
    ''' only after InitializeComponent has created and assigned it.
    ''' </summary>
    Friend WithEvents PrintDocumentBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkRoundOff As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents dgItem As System.Windows.Forms.DataGridView
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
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
    Friend WithEvents menuBarCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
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
    Friend WithEvents lblTIN As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIntraState As System.Windows.Forms.RadioButton
    Friend WithEvents chkInterState As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkURD As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbPOS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Columns prefixed colItem form one set and those prefixed colBill the other, and most names
    ''' pair up one to one. A change to one column usually means checking its partner in the other
    ''' set as well.
    ''' </summary>
    Friend WithEvents colItemAdd As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents colItemItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemParticulars As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemItemSpec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemHSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The unit column is a combo box here but plain text in the colBill set, so the two grids do
    ''' not share a cell type for the unit.
    ''' </summary>
    Friend WithEvents colItemUnit As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colItemRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemMRP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemGross As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemTaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemCessAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColItemAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemValue As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is a check box column, whereas colBillPS is a text column, so the two do not hold
    ''' values of the same cell type.
    ''' </summary>
    Friend WithEvents colItemPS As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colItemDiscPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemPRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colItemSRate As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like the colItem set, the colBill set starts with a button column, but it has no
    ''' counterparts for colItemDiscPercent, colItemPRate or colItemSRate.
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
    Friend WithEvents colBillPS As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Class-level Dim fields are private to the form, and any without an initializer starts at
    ''' zero, False or Nothing according to its type.
    ''' </summary>
    Dim updt As Integer = 0
    ''' <summary>
    ''' When a comma list ends in a single As clause, every name takes that type, so both fields
    ''' here are Integer starting at zero.
    ''' </summary>
    Dim newItem, EnAlt As Integer
    Dim QtyDecimal As Integer
    Dim jItemRow As Integer
    Dim PRD As Integer
    ''' <summary>
    ''' All three names are String and hold Nothing until some code assigns them.
    ''' </summary>
    Dim PONum, cr, ItemDesc As String
    ''' <summary>
    ''' The one trailing As String types all twelve names on this line, and each starts as Nothing.
    ''' </summary>
    Dim strBillH1, strBillH2, strBillH3, strBillH4, strBillH5, strBillH6, strBillType, strBillSize, strBillFooter, strGstVat, cur, strPrefix As String
    ''' <summary>
    ''' Each name here carries its own As clause, and AutoAmountCash has no initializer but still
    ''' starts False like the two set explicitly.
    ''' </summary>
    Dim ContactGen As Boolean = False, Serv As Boolean = False, AutoAmountCash As Boolean
    ''' <summary>
    ''' Only the field is declared here, and it stays Nothing until some code creates and assigns an
    ''' instance.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    Dim boolItemEdit As Boolean = False, VATBifur As Boolean
    Dim TypeAndSearch As Boolean
    ''' <summary>
    ''' Unlike the other flags, this one starts True, so it stays on until code clears it.
    ''' </summary>
    Dim BoolQtyOnRate As Boolean = True
    ''' <summary>
    ''' Because this is an instance field and not Shared, every new form starts its own count at
    ''' zero.
    ''' </summary>
    Dim rwCnt As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before the form gets a parent. If
    ''' the main window is not visible, the form keeps no MDI parent and opens as an ordinary
    ''' top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' disposing is False when the runtime finalizes the form, and managed components are
            ' left alone on that path. components is Nothing when the designer added nothing that
            ' needs the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag lets the base Form take the matching cleanup path for its
            ' handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
