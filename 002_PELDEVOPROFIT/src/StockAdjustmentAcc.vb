' Shows a form listing stock adjustments from the STOCKADJUST table between two picker dates, with
' an optional text search, and prints the list as a Crystal report. The date pickers' change
' handlers keep the fromDate and toDate fields in order, and every load reads those fields. The
' grid built by StockAdjustDisplayer is the only source the printer reads, so printing outputs
' exactly the rows on screen. Quantity decimals come from the FORMAT table, and print headers and
' paper size come from FORMATPRINT.
Imports System.Data.SqlClient


Public Class StockAdjustmentAcc
    ''' <summary>
    ''' fromDate and toDate are written only by the pickers' ValueChanged handlers, which keep
    ''' fromDate no later than toDate. tempDate is not used in this class.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Stays 0 if FORMAT has no row, so quantities then show with no decimal places.
    ''' </summary>
    Dim QtyDecimal As Integer

    Private Sub StockAdjustmentAcc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
        ' Ctrl+P runs the same print path as the Print button.
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Restores the window to normal while it closes.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub StockAdjustAc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date assignments below raise the pickers' ValueChanged handlers, which fill fromDate
        ' and toDate before cmdGen_Click runs the first load.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        dtTo.Value = Today
        ' Sets the start date to the first day of the current month, so the first load covers
        ' month-to-date.
        dtFrom.Value = "1-" & MonthName(Today.Month, False) & "-" & Today.Year
        cmdGen_Click(sender, e)
    End Sub
    Private Sub currncy()
        Dim condb As New SqlConnection
        condb.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        condb.Open()
        Dim sqlquery1 As SqlCommand = condb.CreateCommand
        sqlquery1.CommandText = "SELECT * FROM FORMAT"
        Dim reader1 As SqlDataReader
        reader1 = sqlquery1.ExecuteReader()
        sqlquery1.Dispose()
        If reader1.Read Then
            ' Only the first FORMAT row is read.
            QtyDecimal = CInt(reader1("QtyDecimal"))
        End If
        reader1.Close()
        condb.Close()
        condb.Dispose()

    End Sub
    ''' <summary>
    ''' Loads matching rows into dgacc, numbering them from 1. The text "AllItemsList..." skips the
    ''' text filter and lists every adjustment in the range.
    ''' </summary>
    Private Sub StockAdjustDisplayer(ByVal ItemName As String)

        Dim consana As New SqlConnection
        Dim i As Integer = 1
        consana.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        consana.Open()
        Dim sqluery As SqlCommand = consana.CreateCommand
        If ItemName = "AllItemsList..." Then
            ' The upper bound is exclusive and set to the day after toDate, so adjustments at any
            ' time on the last day are included. For example, toDate 31 March gives AdjustDate < 1
            ' April.
            sqluery.CommandText = "SELECT * FROM STOCKADJUST WHERE AdjustDate >=@FromDate AND AdjustDate <@ToDate ORDER BY AdjustDate ASC"
        Else
            ' One parameter is matched as a substring against category, spec and code. A row is
            ' listed if any one of the three matches.
            sqluery.CommandText = "SELECT * FROM STOCKADJUST WHERE AdjustDate >=@FromDate AND AdjustDate <@ToDate AND (Category LIKE @Item OR ItemSpec LIKE @Item or ItemCode LIKE @Item) ORDER BY AdjustDate ASC"
            sqluery.Parameters.AddWithValue("@Item", "%" & ItemName & "%")
        End If
        sqluery.Parameters.AddWithValue("@FromDate", fromDate)
        sqluery.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        Dim dt As SqlDataReader = sqluery.ExecuteReader()
        ' The grid is cleared only after the query has run. A failing query therefore leaves the
        ' previous rows on screen.
        dgacc.Rows.Clear()
        While dt.Read()
            ' Grid columns are serial number, date, code, category and spec joined by three
            ' spaces, add/deduct, formatted quantity and unit. printer() reads the cells by these
            ' positions.
            dgacc.Rows.Add(i, DateTime.Parse(dt("AdjustDate").ToString).ToString("dd MMMM yyyy"), dt("ItemCode").ToString, dt("Category").ToString & "   " & dt("ItemSpec").ToString, dt("AddDeduct").ToString, FormatNumber(dt("Quantity"), QtyDecimal), dt("Unit").ToString)
            i = i + 1
        End While
        sqluery.Dispose()
        dt.Close()
        consana.Close()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    ''' <summary>
    ''' Builds the report from the grid rows, fills the header and date-range parameters, sets the
    ''' paper size and shows the report modally in PrintBill.
    ''' </summary>
    Private Sub printer()
        Dim dta As DataTable = New DataTable
        Dim condb As New SqlConnection
        Dim sqlquery As SqlCommand
        Dim Sreader As SqlDataReader
        Dim H1, H2, H3, H4, H5 As String
        Dim ReportLayout As String


        'Formatting DB
        condb.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        condb.Open()
        sqlquery = condb.CreateCommand
        sqlquery.CommandText = "SELECT * FROM FORMATPRINT"
        Sreader = sqlquery.ExecuteReader
        sqlquery.Dispose()

        Sreader.Read()
        ' When HeaderReport is 1, the five header lines come from the table. Any other value
        ' blanks them.
        If Sreader.Item("HeaderReport") = 1 Then
            H1 = Sreader.Item("H1").ToString
            H2 = Sreader.Item("H2").ToString
            H3 = Sreader.Item("H3").ToString
            H4 = Sreader.Item("H4").ToString
            H5 = Sreader.Item("H5").ToString
        Else
            H1 = ""
            H2 = ""
            H3 = ""
            H4 = ""
            H5 = ""
        End If
        ReportLayout = Sreader.Item("ReportSize")

        Sreader.Close()
        condb.Close()

        With dta
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
        End With
        ' Copies the seven grid cells into Field0–Field6 in order and reformats the date cell
        ' text. Changing the grid's column order changes the report.
        For Each row As DataGridViewRow In dgacc.Rows
            dta.Rows.Add(row.Cells(0).Value.ToString, DateTime.Parse(row.Cells(1).Value.ToString).ToString("dd MMMM yyyy"), row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString)
        Next
        Dim fileReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = New crStockAdjustAcc
        fileReport.SetDataSource(dta)
        fileReport.SetParameterValue("line1", H1)
        fileReport.SetParameterValue("line2", H2)
        fileReport.SetParameterValue("line3", H3)
        fileReport.SetParameterValue("line4", H4)
        fileReport.SetParameterValue("line5", H5)
        fileReport.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        fileReport.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))

        ' ReportSize picks the paper size. "A6" maps to the C6 envelope size. Any value not listed
        ' leaves the size set in the report file.
        If ReportLayout = "A4" Then
            fileReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf ReportLayout = "A5" Then
            fileReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf ReportLayout = "A6" Then
            fileReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf ReportLayout = "B5" Then
            fileReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf ReportLayout = "Default" Then
            fileReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = fileReport
        PrintBill.crvbill.Zoom(75)
        ' PrintBill is disposed once its modal dialog closes, so each print opens a fresh
        ' instance.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        dgacc.Rows.Clear()
        ' Reloads every item in the current range and ignores any search text.
        StockAdjustDisplayer("AllItemsList...")
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' Both date handlers swap the values when the end date is before the start date, so the
        ' query range is never inverted.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter in the end-date picker reloads the list for the current range.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        StockAdjustDisplayer("AllItemsList...")
    End Sub
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is the placeholder text. It is cleared on focus and put back on leaving an
        ' empty box.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' An empty box or the placeholder text lists all items. Any other text filters by that
            ' trimmed text.
            If Not (txtSearch.Text.Trim = "Search...") And Not (txtSearch.Text.Trim = "") Then
                StockAdjustDisplayer(txtSearch.Text.Trim)
            Else
                StockAdjustDisplayer("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe typed into the search box is replaced by a backtick.
            e.KeyChar = "`"c
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

End Class
