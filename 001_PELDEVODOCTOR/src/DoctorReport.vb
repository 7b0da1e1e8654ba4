Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shared part of the report screens of DOCTOR's Reports menu (Income, Dispensary, Expense, Purchase,
''' Form 3C and Checkup reports): a day, month, year or date range, a grid filled from one query, the
''' totals, and Print through PrintBill. Each screen inherits it and states in Setup its title, its
''' period, its columns (Cols), its query (Sql, which may use @FromDate, @ToDate and @Search), the
''' record its View button opens (KeyCol, PatCol) and its report class (NewReport).
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class DoctorReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both ends are inclusive and are set only by Generate, so Print shows the period of the last
    ''' Generate, not whatever the pickers show now.
    ''' </summary>
    Protected fromDate, toDate As Date
    ''' <summary>D one day, M one month, Y one year, R a From/To range.</summary>
    Protected Period As String = "R"
    ''' <summary>"Alias|Header": Alias is the query's column. A header ending in # is an amount,
    ''' totalled; = a number not totalled.</summary>
    Protected Cols() As String
    Protected Sql As String
    ''' <summary>The query columns the View button takes: the record (checkup, expense or purchase
    ''' number) and the patient. No KeyCol, no View column.</summary>
    Protected KeyCol As String = ""
    ''' <summary>
    ''' When empty, OpenRow gets "" as the patient.
    ''' </summary>
    Protected PatCol As String = ""
    ''' <summary>The tab the checkup opens on (Checkup.ShortcutsAndLoad.vb: Income, Sales, prec, dia, ...).</summary>
    Protected ChkForm As String = ""
    ''' <summary>
    ''' Currency text from the first row of FORMAT. It is read by currncy before the columns are
    ''' built, so it appears in every amount header.
    ''' </summary>
    Protected cr As String = ""
    ''' <summary>
    ''' One slot per Cols entry, resized and so zeroed on each Generate. Only # columns add into it.
    ''' </summary>
    Protected Tot() As Double

    ''' <summary>
    ''' Called first in Load, before anything reads Cols, Period, KeyCol or lblhead. The base does
    ''' nothing, and Load loops over Cols, so each screen must set it here.
    ''' </summary>
    Protected Overridable Sub Setup()
    End Sub

    ''' <summary>
    ''' printer feeds whatever this returns with a table of Field0, Field1, … and the parameters
    ''' line1 to line5, BillType, fromdate, todate and total, so the returned layout needs all of
    ''' them.
    ''' </summary>
    Protected Overridable Function NewReport() As ReportClass
        Return Nothing
    End Function

    ''' <summary>View: the checkup of the row, on the tab ChkForm names.</summary>
    Protected Overridable Sub OpenRow(ByVal key As String, ByVal pid As String)
        ' The row is passed through DoctorModule's shared globals, not as arguments, and they are
        ' set before the Checkup form is created.
        ChkFrm = ChkForm
        ChkRep = key
        PatID = pid
        ' As PatientDetail does: no appointment is marked by this checkup.
        AppUPID = 0
        AppUPDate = "1 Jan 1700 12:00:00 AM"
        Dim frm As New Checkup
        frm.Show()
    End Sub

    ''' <summary>
    ''' Each call makes and opens a fresh connection; currncy, Generate and printer each close their
    ''' own.
    ''' </summary>
    Protected Function Conn() As SqlConnection
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' KeyPreview is on, so these keys work from any control. F5 goes through Refresh, which also
    ''' clears the search.
    ''' </summary>
    Private Sub DoctorReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    Private Sub DoctorReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters: Setup supplies title, Cols, KeyCol and Period; currncy fills cr before #
    ''' headers use it; the columns must exist before Generate fills rows.
    ''' </summary>
    Private Sub DoctorReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Setup()
        Me.Text = lblhead.Text
        currncy()
        dgacc.Columns.Clear()
        ' Grid layout is an optional View button at index 0, then S.No, then one column per Cols
        ' entry. Generate and printer both count from this layout.
        If KeyCol <> "" Then
            Dim view As New DataGridViewButtonColumn
            view.HeaderText = ""
            view.Width = 45
            dgacc.Columns.Add(view)
        End If
        dgacc.Columns.Add("SNo", "S.No")
        dgacc.Columns("SNo").Width = 40
        For Each c As String In Cols
            ' For example, "Fee|Fees#" with cr as INR gives the right-aligned header "Fees (INR)",
            ' while "Qty|Qty=" gives a right-aligned "Qty" that is not totalled.
            Dim head As String = c.Split("|")(1)
            Dim col As New DataGridViewTextBoxColumn
            If head.EndsWith("#") Or head.EndsWith("=") Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                If head.EndsWith("#") Then head = head.TrimEnd("#") & " (" & cr & ")" Else head = head.TrimEnd("=")
            End If
            col.HeaderText = head
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgacc.Columns.Add(col)
        Next
        dgacc.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        ' A range opens on the first of this month through today. The other periods hide the To
        ' picker, and M and Y show only month or year, because Generate ignores the day for them.
        If Period = "R" Then
            dtTo.Value = Today
            dtFrom.Value = New Date(Today.Year, Today.Month, 1)
        Else
            lblto.Visible = False
            Panel2.Visible = False
            dtFrom.Value = Today
            If Period = "D" Then
                lblfrom.Text = "Date :"
            ElseIf Period = "M" Then
                lblfrom.Text = "Month :"
                dtFrom.CustomFormat = "MMMM yyyy"
                dtFrom.ShowUpDown = True
            Else
                lblfrom.Text = "Year :"
                dtFrom.CustomFormat = "yyyy"
                dtFrom.ShowUpDown = True
            End If
        End If
        Generate()
    End Sub

    ''' <summary>
    ''' Reads the first rows of FORMAT and FORMATPRINT. With no row, cr stays "" and the paper size
    ''' and preview keep their designer defaults. cmbsize is a drop-down list, so ReportSize only
    ''' sticks if it matches one of its items.
    ''' </summary>
    Private Sub currncy()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand()
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd As SqlDataReader = cmd.ExecuteReader()
        If rd.Read() Then cr = rd("Currency").ToString()
        rd.Close()
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rd = cmd.ExecuteReader()
        cmd.Dispose()
        If rd.Read() Then
            cmbsize.Text = rd("ReportSize").ToString()
            chkPPreview.Checked = (rd("PrintPreview").ToString() = "True")
        End If
        rd.Close()
        con.Close()
    End Sub

    ''' <summary>Fills the grid with the rows of the picked day, month, year or range, and the totals.</summary>
    Protected Sub Generate()
        ' Example: M with 15 Feb 2024 gives 1 Feb to 1 Mar minus one day, i.e. 29 Feb. R with From
        ' 10 Mar and To 5 Mar is swapped to 5 Mar through 10 Mar.
        Dim d As Date = dtFrom.Value.Date
        If Period = "D" Then
            fromDate = d
            toDate = d
        ElseIf Period = "M" Then
            fromDate = New Date(d.Year, d.Month, 1)
            toDate = fromDate.AddMonths(1).AddDays(-1)
        ElseIf Period = "Y" Then
            fromDate = New Date(d.Year, 1, 1)
            toDate = New Date(d.Year, 12, 31)
        ElseIf dtTo.Value.Date < d Then
            fromDate = dtTo.Value.Date
            toDate = d
        Else
            fromDate = d
            toDate = dtTo.Value.Date
        End If
        ' Clears the totals for this run; rows from a previous run are removed next.
        ReDim Tot(Cols.Length - 1)
        dgacc.Rows.Clear()
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand()
        cmd.CommandText = Sql
        cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' Compared with "<", so the whole last day is included.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        ' The placeholder counts as no filter and matches everything with "%". Typed text such as
        ' "Ram" becomes "%Ram%", a contains-match wherever the query uses @Search.
        If txtSearch.Text.Trim = "Search..." Then
            cmd.Parameters.AddWithValue("@Search", "%")
        Else
            cmd.Parameters.AddWithValue("@Search", "%" & txtSearch.Text.Trim & "%")
        End If
        Dim rd As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        ' Index of the first Cols column: 2 with the View button, 1 without. S.No sits just before
        ' it.
        Dim first As Integer = dgacc.Columns.Count - Cols.Length
        While rd.Read
            Dim cells(dgacc.Columns.Count - 1) As Object
            If KeyCol <> "" Then cells(0) = "View"
            ' Rows already added plus one, so numbering starts at 1 each run.
            cells(first - 1) = dgacc.Rows.Count + 1
            For i As Integer = 0 To Cols.Length - 1
                Dim head As String = Cols(i).Split("|")(1)
                ' The value is looked up by the alias before the bar. DBNull shows as "", and in #
                ' or = columns anything non-numeric counts as 0 and prints as 0.00, formatted with
                ' two decimals.
                Dim v As Object = rd(Cols(i).Split("|")(0))
                If IsDBNull(v) Then v = ""
                If head.EndsWith("#") Or head.EndsWith("=") Then
                    Dim n As Double = 0
                    If IsNumeric(v) Then n = CDbl(v)
                    If head.EndsWith("#") Then Tot(i) += n
                    cells(first + i) = FormatNumber(n, 2)
                ElseIf TypeOf v Is Date Then
                    ' A midnight time is treated as date-only. 5 Mar 2024 00:00 shows
                    ' "05-Mar-2024", while 14:30 that day shows "05-Mar-2024 02:30 PM".
                    If CDate(v).TimeOfDay.Ticks = 0 Then
                        cells(first + i) = CDate(v).ToString("dd-MMM-yyyy")
                    Else
                        cells(first + i) = CDate(v).ToString("dd-MMM-yyyy hh:mm tt")
                    End If
                Else
                    cells(first + i) = v.ToString
                End If
            Next
            Dim r As Integer = dgacc.Rows.Add(cells)
            If KeyCol <> "" Then
                ' Record key and patient stay with the row, since the shown cells hold only
                ' formatted text; the click handler reads them back.
                dgacc.Rows(r).Tag = New String() {rd(KeyCol).ToString, If(PatCol = "", "", rd(PatCol).ToString)}
            End If
        End While
        rd.Close()
        con.Close()
        ' One "Header : amount" per # column, with the header already carrying the currency, three
        ' spaces apart. For example: "Fees (INR) : 1,500.00   Paid (INR) : 1,000.00".
        lblTotal.Text = ""
        For i As Integer = 0 To Cols.Length - 1
            If Cols(i).EndsWith("#") Then
                lblTotal.Text &= "   " & dgacc.Columns(first + i).HeaderText & " : " & FormatNumber(Tot(i), 2)
            End If
        Next
        lblTotal.Text = lblTotal.Text.Trim
    End Sub

    ''' <summary>
    ''' Prints what the grid shows, not the raw query: every cell goes in as its formatted text,
    ''' with the header lines from FORMATPRINT.
    ''' </summary>
    Private Sub printer()
        Dim dt As New DataTable
        Dim lines(4) As String
        Dim con As SqlConnection = Conn()
        Dim cmd As SqlCommand = con.CreateCommand()
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rd As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        rd.Read()
        For i As Integer = 0 To 4
            ' The header lines print only when HeaderReport is 1.
            If rd("HeaderReport") = 1 Then lines(i) = rd("H" & (i + 1)).ToString Else lines(i) = ""
        Next
        rd.Close()
        con.Close()
        ' Field0, Field1, ... are the grid's columns from S.No on (the View button is left out).
        Dim first As Integer = If(KeyCol <> "", 1, 0)
        For i As Integer = first To dgacc.Columns.Count - 1
            dt.Columns.Add("Field" & (i - first))
        Next
        For Each row As DataGridViewRow In dgacc.Rows
            Dim vals(dgacc.Columns.Count - first - 1) As Object
            For i As Integer = first To dgacc.Columns.Count - 1
                vals(i - first) = row.Cells(i).Value.ToString
            Next
            dt.Rows.Add(vals)
        Next

        ' The period and totals come from the last Generate, as the grid does.
        Dim rpt As ReportClass = NewReport()
        rpt.SetDataSource(dt)
        For i As Integer = 0 To 4
            rpt.SetParameterValue("line" & (i + 1), lines(i))
        Next
        rpt.SetParameterValue("BillType", lblhead.Text)
        rpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("total", lblTotal.Text)
        ' A6 is mapped to the envelope C6 size. Any other text leaves the layout's own paper size.
        If cmbsize.Text = "A4" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf cmbsize.Text = "A5" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf cmbsize.Text = "A6" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf cmbsize.Text = "B5" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf cmbsize.Text = "Legal" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLegal
        ElseIf cmbsize.Text = "Default" Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' Without preview it prints one uncollated copy from page 0 to the last page. With
        ' preview, PrintBill shows the report modally at 75% zoom and is disposed on close.
        If chkPPreview.Checked = False Then
            rpt.PrintToPrinter(1, False, 0, rpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            PrintBill.crvbill.ReportSource = rpt
            PrintBill.crvbill.Zoom(75)
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Generate()
    End Sub

    ''' <summary>
    ''' Resetting to the placeholder makes Generate search with "%", so all rows in the period come
    ''' back.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        Generate()
    End Sub

    ''' <summary>
    ''' Enter on From moves to To in a range, or generates at once for a single period. Handled
    ''' keeps the key from going further.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            If Period = "R" Then dtTo.Focus() Else Generate()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler also serves txtSearch, so Enter there regenerates with the typed filter.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress, txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            Generate()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works with LostFocus so the placeholder shows only while the box is empty and unfocused;
    ''' Generate treats it as no filter.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

    ''' <summary>
    ''' Any exception from the click or from opening the record is caught and dropped, so the screen
    ''' stays as it was.
    ''' </summary>
    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        Try
            ' Only the View button column (0) opens the record of the row.
            If KeyCol <> "" AndAlso dgacc.CurrentCell.ColumnIndex = 0 Then
                Dim keys() As String = dgacc.CurrentRow.Tag
                OpenRow(keys(0), keys(1))
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblhead = New System.Windows.Forms.Label()
        Me.lblckey = New System.Windows.Forms.Label()
        Me.lblfrom = New System.Windows.Forms.Label()
        Me.lblto = New System.Windows.Forms.Label()
        Me.dtFrom = New System.Windows.Forms.DateTimePicker()
        Me.dtTo = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdGen = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.dgacc = New System.Windows.Forms.DataGridView()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.chkPPreview = New System.Windows.Forms.CheckBox()
        Me.cmbsize = New System.Windows.Forms.ComboBox()
        Me.cmdprint = New System.Windows.Forms.Button()
        CType(Me.dgacc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblhead
        '
        Me.lblhead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhead.BackColor = System.Drawing.Color.Black
        Me.lblhead.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhead.ForeColor = System.Drawing.Color.White
        Me.lblhead.Location = New System.Drawing.Point(0, 0)
        Me.lblhead.Name = "lblhead"
        Me.lblhead.Size = New System.Drawing.Size(1066, 38)
        Me.lblhead.TabIndex = 16
        Me.lblhead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblckey
        '
        Me.lblckey.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblckey.AutoSize = True
        Me.lblckey.BackColor = System.Drawing.Color.Transparent
        Me.lblckey.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblckey.ForeColor = System.Drawing.Color.Black
        Me.lblckey.Location = New System.Drawing.Point(944, 576)
        Me.lblckey.Name = "lblckey"
        Me.lblckey.Size = New System.Drawing.Size(88, 13)
        Me.lblckey.TabIndex = 18
        Me.lblckey.Text = "A PELDEVO PRODUCT"
        '
        'lblfrom
        '
        Me.lblfrom.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblfrom.BackColor = System.Drawing.Color.Transparent
        Me.lblfrom.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfrom.ForeColor = System.Drawing.Color.Black
        Me.lblfrom.Location = New System.Drawing.Point(176, 43)
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.Size = New System.Drawing.Size(87, 27)
        Me.lblfrom.TabIndex = 39
        Me.lblfrom.Text = "From Date :"
        Me.lblfrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblto
        '
        Me.lblto.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblto.BackColor = System.Drawing.Color.Transparent
        Me.lblto.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblto.ForeColor = System.Drawing.Color.Black
        Me.lblto.Location = New System.Drawing.Point(494, 44)
        Me.lblto.Name = "lblto"
        Me.lblto.Size = New System.Drawing.Size(65, 28)
        Me.lblto.TabIndex = 40
        Me.lblto.Text = "To Date :"
        Me.lblto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtFrom
        '
        Me.dtFrom.CustomFormat = "dd MMMM yyyy"
        Me.dtFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtFrom.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFrom.Location = New System.Drawing.Point(0, 0)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(207, 27)
        Me.dtFrom.TabIndex = 0
        '
        'dtTo
        '
        Me.dtTo.CustomFormat = "dd MMMM yyyy"
        Me.dtTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtTo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTo.Location = New System.Drawing.Point(0, 0)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Size = New System.Drawing.Size(205, 27)
        Me.dtTo.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dtFrom)
        Me.Panel1.Location = New System.Drawing.Point(267, 43)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(209, 29)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.dtTo)
        Me.Panel2.Location = New System.Drawing.Point(565, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(207, 29)
        Me.Panel2.TabIndex = 1
        '
        'cmdGen
        '
        Me.cmdGen.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdGen.BackColor = System.Drawing.Color.Transparent
        Me.cmdGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGen.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGen.Location = New System.Drawing.Point(784, 42)
        Me.cmdGen.Name = "cmdGen"
        Me.cmdGen.Size = New System.Drawing.Size(91, 31)
        Me.cmdGen.TabIndex = 2
        Me.cmdGen.Text = "Generate"
        Me.cmdGen.UseVisualStyleBackColor = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRefresh.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Location = New System.Drawing.Point(881, 42)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(79, 31)
        Me.cmdRefresh.TabIndex = 3
        Me.cmdRefresh.TabStop = False
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'dgacc
        '
        Me.dgacc.AllowUserToAddRows = False
        Me.dgacc.AllowUserToDeleteRows = False
        Me.dgacc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.dgacc.BackgroundColor = System.Drawing.Color.MediumSeaGreen
        Me.dgacc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgacc.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgacc.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgacc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgacc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgacc.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgacc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgacc.EnableHeadersVisualStyles = False
        Me.dgacc.Location = New System.Drawing.Point(0, 77)
        Me.dgacc.MultiSelect = False
        Me.dgacc.Name = "dgacc"
        Me.dgacc.ReadOnly = True
        Me.dgacc.RowHeadersVisible = False
        Me.dgacc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgacc.Size = New System.Drawing.Size(1066, 459)
        Me.dgacc.TabIndex = 4
        Me.dgacc.TabStop = False
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(12, 545)
        Me.txtSearch.MaxLength = 20
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(230, 27)
        Me.txtSearch.TabIndex = 5
        Me.txtSearch.TabStop = False
        Me.txtSearch.Text = "Search..."
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTotal.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTotal.Location = New System.Drawing.Point(248, 542)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(446, 30)
        Me.lblTotal.TabIndex = 6
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPPreview
        '
        Me.chkPPreview.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkPPreview.AutoSize = True
        Me.chkPPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPPreview.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPPreview.Location = New System.Drawing.Point(700, 546)
        Me.chkPPreview.Name = "chkPPreview"
        Me.chkPPreview.Size = New System.Drawing.Size(110, 23)
        Me.chkPPreview.TabIndex = 7
        Me.chkPPreview.Text = "Print Preview"
        Me.chkPPreview.UseVisualStyleBackColor = True
        '
        'cmbsize
        '
        Me.cmbsize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbsize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbsize.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsize.FormattingEnabled = True
        Me.cmbsize.Items.AddRange(New Object() {"A4", "A5", "A6", "B5", "Default", "Legal"})
        Me.cmbsize.Location = New System.Drawing.Point(0, 0)
        Me.cmbsize.Name = "cmbsize"
        Me.cmbsize.Size = New System.Drawing.Size(111, 27)
        Me.cmbsize.Sorted = True
        Me.cmbsize.TabIndex = 0
        Me.cmbsize.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbsize)
        Me.Panel3.Location = New System.Drawing.Point(816, 543)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(113, 29)
        Me.Panel3.TabIndex = 8
        '
        'cmdprint
        '
        Me.cmdprint.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdprint.BackColor = System.Drawing.Color.Transparent
        Me.cmdprint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdprint.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprint.Location = New System.Drawing.Point(935, 542)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(106, 30)
        Me.cmdprint.TabIndex = 9
        Me.cmdprint.Text = "Print"
        Me.cmdprint.UseVisualStyleBackColor = False
        '
        'DoctorReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(1066, 595)
        Me.Controls.Add(Me.cmdprint)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.chkPPreview)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.dgacc)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdGen)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblto)
        Me.Controls.Add(Me.lblfrom)
        Me.Controls.Add(Me.lblckey)
        Me.Controls.Add(Me.lblhead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "DoctorReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.dgacc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses of the handlers above bind to these controls.
    ''' </summary>
    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents lblckey As System.Windows.Forms.Label
    Friend WithEvents lblfrom As System.Windows.Forms.Label
    Friend WithEvents lblto As System.Windows.Forms.Label
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdGen As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents dgacc As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents chkPPreview As System.Windows.Forms.CheckBox
    Friend WithEvents cmbsize As System.Windows.Forms.ComboBox
    Friend WithEvents cmdprint As System.Windows.Forms.Button
End Class
