Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shared part of the report screens of the Reports and Accounts menus (SalesAcc, PurchaseComplete,
''' CashBook, Stock, ...): a date range, a grid filled from one query, a totals footer and Print
''' through PrintBill. Each screen inherits it and states in Setup its columns (Cols), its query
''' (Sql, which may use @FromDate, @ToDate and @Search) and, in NewReport, its report class.
''' </summary>
Public Class ReportView
    Protected fromDate, toDate As Date
    Protected cr As String = ""
    Protected QtyDecimal As Integer = 2
    Protected footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic
    ''' <summary>"Alias|Header": Alias is the query's column ("" for one the screen fills). A header
    ''' ending in # is an amount and ~ a quantity, both totalled in the footer; = an amount not
    ''' totalled (a balance) and ^ a quantity not totalled; ? a tick box holding 1 or 0.</summary>
    Protected Cols() As String
    Protected Sql As String
    ''' <summary>True for a report "as on" one date: the From Date is hidden.</summary>
    Protected AsOn As Boolean
    ''' <summary>True for a report of the present state (stock): no date is asked.</summary>
    Protected NoDate As Boolean
    Protected Tot() As Double

    Protected Overridable Sub Setup()
    End Sub

    ''' <summary>The report that Print fills; line1 to line5 are set here, the rest in Params.</summary>
    Protected Overridable Function NewReport() As ReportClass
        Return New cracc
    End Function

    Protected Overridable Sub Params(ByVal rpt As ReportClass)
        Std(rpt)
    End Sub

    ''' <summary>Runs before the query on the same command, e.g. to add an opening balance row.</summary>
    Protected Overridable Sub BeforeRows(ByVal cmd As SqlCommand)
    End Sub

    ''' <summary>Runs after the query's rows are in, before the footer is filled.</summary>
    Protected Overridable Sub AfterRows()
    End Sub

    Private Sub ReportView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    Private Sub ReportView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub ReportView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the grid is laid out once.
        If footer IsNot Nothing Then Exit Sub
        Setup()
        currncy()
        dgacc.Columns.Clear()
        For Each c As String In Cols
            Dim head As String = c.Split("|")(1)
            Dim col As DataGridViewColumn
            If head.EndsWith("?") Then
                Dim chk As New DataGridViewCheckBoxColumn
                chk.TrueValue = 1
                chk.FalseValue = 0
                col = chk
                head = head.TrimEnd("?")
            Else
                col = New DataGridViewTextBoxColumn
                col.ReadOnly = True
                If "#~=^".Contains(Strings.Right(head, 1)) Then
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If "#=".Contains(Strings.Right(head, 1)) Then head = head.TrimEnd("#", "=") & "(" & cr & ")"
                    head = head.TrimEnd("~", "^")
                End If
            End If
            col.HeaderText = head
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            dgacc.Columns.Add(col)
        Next
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgacc)
        footer.AutoCalc = False
        footer.Font = lblDgFont.Font
        footer.ForeColor = Color.FromArgb(255, 255, 192)
        footer.DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
        For i As Integer = 0 To Cols.Length - 1
            If "#~".Contains(Strings.Right(Cols(i), 1)) Then footer.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        If AsOn Then
            lblfrom.Visible = False
            Panel1.Visible = False
            lblto.Text = "As on : "
        End If
        If NoDate Then
            lblfrom.Visible = False
            Panel1.Visible = False
            lblto.Visible = False
            Panel2.Visible = False
            cmdGen.Visible = False
        End If
        dtTo.Value = Today
        dtFrom.Value = New Date(Today.Year, Today.Month, 1)
        Generate()
    End Sub

    Private Sub currncy()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read Then
            cr = rd("Currency").ToString
            QtyDecimal = CInt(rd("QtyDecimal"))
        End If
        rd.Close()
        con.Close()
    End Sub

    Protected Sub Generate()
        If AsOn Then
            fromDate = New Date(1900, 1, 1)
            toDate = dtTo.Value.Date
        ElseIf dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value.Date
            toDate = dtFrom.Value.Date
        Else
            fromDate = dtFrom.Value.Date
            toDate = dtTo.Value.Date
        End If
        ReDim Tot(Cols.Length - 1)
        dgacc.Rows.Clear()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' Compared with "<", so the whole To Date is included.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        If txtSearch.Text.Trim = "Search..." Then
            cmd.Parameters.AddWithValue("@Search", "%")
        Else
            cmd.Parameters.AddWithValue("@Search", "%" & txtSearch.Text.Trim & "%")
        End If
        BeforeRows(cmd)
        cmd.CommandText = Sql
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        While rd.Read
            Dim vals(Cols.Length - 1) As Object
            For i As Integer = 0 To Cols.Length - 1
                Dim nm As String = Cols(i).Split("|")(0)
                If nm <> "" Then vals(i) = rd(nm)
            Next
            AddRow(vals)
        End While
        rd.Close()
        con.Close()
        AfterRows()
        For i As Integer = 0 To Cols.Length - 1
            Dim head As String = Cols(i).Split("|")(1)
            If head.EndsWith("#") Then
                footer.Rows(0).Cells(i).Value = FormatNumber(Tot(i), 2)
            ElseIf head.EndsWith("~") Then
                footer.Rows(0).Cells(i).Value = FormatNumber(Tot(i), QtyDecimal)
            Else
                footer.Rows(0).Cells(i).Value = ""
            End If
        Next
        ' The label goes just before the first totalled column.
        For i As Integer = 1 To Cols.Length - 1
            If "#~".Contains(Strings.Right(Cols(i), 1)) Then
                footer.Rows(0).Cells(i - 1).Value = "Total :"
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Formats one row by its column kinds, adds it to the grid and to the totals.</summary>
    Protected Overridable Sub AddRow(ByVal vals() As Object)
        Dim cells(Cols.Length - 1) As Object
        For i As Integer = 0 To Cols.Length - 1
            Dim head As String = Cols(i).Split("|")(1)
            Dim v As Object = vals(i)
            If IsDBNull(v) OrElse v Is Nothing Then v = ""
            If head.EndsWith("?") Then
                cells(i) = 0
            ElseIf "#~=^".Contains(Strings.Right(head, 1)) Then
                Dim n As Double = If(TypeOf v Is String, Val(v.ToString.Replace(",", "")), CDbl(v))
                If "#~".Contains(Strings.Right(head, 1)) Then Tot(i) += n
                cells(i) = FormatNumber(n, If("~^".Contains(Strings.Right(head, 1)), QtyDecimal, 2))
            ElseIf TypeOf v Is Date Then
                cells(i) = CDate(v).ToString("dd-MMM-yyyy")
            Else
                cells(i) = v.ToString
            End If
        Next
        dgacc.Rows.Add(cells)
    End Sub

    ''' <summary>The footer text of grid column i, commas removed.</summary>
    Protected Function T(ByVal i As Integer) As String
        Return footer.Rows(0).Cells(i).Value.ToString.Replace(",", "")
    End Function

    ''' <summary>Sets cur, fromdate, todate and BillType, which most report classes have.</summary>
    Protected Sub Std(ByVal rpt As ReportClass)
        rpt.SetParameterValue("cur", cr)
        rpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        rpt.SetParameterValue("BillType", lblhead.Text.Trim)
    End Sub

    Private Sub printer()
        Dim dt As New DataTable
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        rd.Read()
        Dim lines(4) As String
        For i As Integer = 0 To 4
            ' The header lines print only when HeaderReport is 1.
            If rd("HeaderReport") = 1 Then lines(i) = rd("H" & (i + 1)).ToString Else lines(i) = ""
        Next
        Dim RepSize As String = rd("ReportSize").ToString
        rd.Close()
        con.Close()

        For i As Integer = 0 To dgacc.Columns.Count - 1
            dt.Columns.Add("Field" & i)
        Next
        For Each row As DataGridViewRow In dgacc.Rows
            Dim vals(dgacc.Columns.Count - 1) As Object
            For i As Integer = 0 To dgacc.Columns.Count - 1
                vals(i) = If(row.Cells(i).Value Is Nothing, "", row.Cells(i).Value.ToString)
            Next
            dt.Rows.Add(vals)
        Next

        Dim report As ReportClass = NewReport()
        report.SetDataSource(dt)
        For i As Integer = 0 To 4
            report.SetParameterValue("line" & (i + 1), lines(i))
        Next
        Params(report)

        If RepSize = "A4" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf RepSize = "A5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf RepSize = "A6" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf RepSize = "B5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf RepSize = "Default" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = report
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Generate()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        Generate()
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dtTo.KeyPress, txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            Generate()
            e.Handled = True
        End If
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
End Class
