' Builds the designer-side part of the ZZZZ form: its control fields, the per-form state it keeps
' in plain fields, the Dispose override and the constructor. Construction runs InitializeComponent
' before checking MDIMain, so the MDI link is made only after the form's components are set up.
' Dispose releases the designer's component container before handing over to the base Form. The
' Imports bring SqlClient, drawing, printing and math names into scope for the class.
Imports System.Data.SqlClient
Imports System.Windows
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Image
Imports System.Math
Imports System.String

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the base Form still releases its own resources.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched, so the container is left alone; it can also be Nothing
            ' if no components were created.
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
    ''' WithEvents lets methods with Handles clauses bind to these controls; assigning a new object
    ''' to such a field moves those handlers to it, and Friend exposes the controls to the whole
    ''' assembly.
    ''' </summary>
    Friend WithEvents FolderExport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRefNumber As System.Windows.Forms.TextBox
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkEditDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblNr As System.Windows.Forms.Label
    Friend WithEvents txtNr As System.Windows.Forms.TextBox
    Friend WithEvents cmbItemSpec As System.Windows.Forms.ComboBox
    Friend WithEvents lblStock As System.Windows.Forms.Label
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdLoadContact As System.Windows.Forms.Button
    Friend WithEvents chkParticular As System.Windows.Forms.CheckBox
    Friend WithEvents lblDiscBar As System.Windows.Forms.Label
    Friend WithEvents txtDiscAllPercent As System.Windows.Forms.TextBox
    Friend WithEvents cmdProfit As System.Windows.Forms.Button
    Friend WithEvents chkAutoAmount As System.Windows.Forms.CheckBox
    Friend WithEvents grpProductStatus As System.Windows.Forms.GroupBox
    Friend WithEvents btnFree As System.Windows.Forms.RadioButton
    Friend WithEvents btnPriced As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The grid columns are kept as fields so code can refer to each column by name.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColumnItemCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnPS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lblDgFont As System.Windows.Forms.Label

    ''' <summary>
    ''' Form-level state starts at zero, False or Nothing when the form is created, and each
    ''' instance of the form has its own copy because none of these fields are Shared.
    ''' </summary>
    Dim updt As Integer = 0
    Dim BC As Integer = 0
    Dim EnAlt As Integer
    Dim QtyDecimal As Integer
    Dim InExCOT As Integer
    Dim billnum As String
    Dim BarCode As String
    Dim cr As String
    Dim OtherBarCode As String
    Dim CompName As String
    Dim OwnerNumber As String
    Dim SMSSign As String
    Dim ItemDesc As String
    Dim FootNote As String
    Dim OrgUnit As String
    Dim DefCust As String
    Dim OrgValue As Double
    Dim eachDiscount As Double
    Dim vatVal As Double
    Dim RateVal As Double
    Dim OrgPurValue As Double
    Dim RatePurVal As Double
    Dim TotalPur As Double
    Dim DuePending As Double
    Dim VATPer As Double
    Dim SMSCount As Long
    Dim SenderID As String
    Dim ContactGen As Boolean = False
    Dim SpecListClick As Boolean = False
    Dim barcodePress As Boolean = False

    ''' <summary>
    ''' Declared without being created, so it stays Nothing until assigned.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' MdiParent is set only when MDIMain is already visible; otherwise the form opens as a
    ''' standalone top-level window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
End Class
