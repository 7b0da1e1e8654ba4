' Lists sales tax invoices within a date range as one grid row per invoice and VAT rate, with
' totals, and prints that grid through a Crystal report. Load reads the currency text into the
' headers, sets the range from the first of the month to today, and fills the grid through
' IncomeDisplayer. The search box and the Refresh and Generate buttons call the same method,
' passing either a search term or the "AllItemsList..." marker. The two date pickers write the
' shared fromDate and toDate fields, which both the query and the printed header read. Clicking a
' row's first cell opens the invoice form for that bill.
Imports System.Data.SqlClient
Public Class VATSales
    ''' <summary>
    ''' fromDate and toDate are written only by the two picker ValueChanged handlers, which always
    ''' store the earlier picker value in fromDate and the later one in toDate.
    ''' </summary>
    Private fromDate As Date
    Private toDate As Date
    Private tempDate As Date
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Modifiers must equal Control alone, so Ctrl+Shift+P does not print.
        If e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window state is reset to Normal on every close, however the close was started.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        ' Builds text such as "1-March-" followed by the year and parses it, so the range starts
        ' on the first day of the current month.
        dtFrom.Value = CDate("1-" & MonthName(Today.Month, False) & "-" & Year(Today))
        dtTo.Value = Today
        ' The first load shows every invoice in the range, with no name or rate filter.
        Me.IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Holds the currency text from currncy, which is used in the grid headers, the total label and
    ''' the report's "cur" parameter.
    ''' </summary>
    Private cr As String
    ''' <summary>
    ''' Reads only the first row of FORMAT. If the table is empty, cr is not set, and a first load
    ''' gives headers such as "Rate()".
    ''' </summary>
    Private Sub currncy()
        Dim acccon As New SqlConnection
        acccon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        acccon.Open()
        Dim acccmd As SqlCommand = acccon.CreateCommand
        acccmd.CommandText = "SELECT * FROM FORMAT"
        Dim accdr As SqlDataReader
        accdr = acccmd.ExecuteReader
        acccmd.Dispose()
        If accdr.Read Then
            cr = accdr("Currency").ToString
        End If
        accdr.Close()
        acccon.Close()
        lbltotbar.Text = "Total(" & cr & ") :"
        ' Columns 7, 8 and 9 are the rate, VAT and amount cells, in the same order that
        ' IncomeDisplayer adds them.
        dgacc.Columns(7).HeaderText = "Rate(" & cr & ")"
        dgacc.Columns(8).HeaderText = "VAT(" & cr & ")"
        dgacc.Columns(9).HeaderText = "Amount(" & cr & ")"
    End Sub
    ''' <summary>
    ''' ItemName picks the query. The marker gives all invoices, numeric text matches a name
    ''' containing it or a VAT percent equal to it, and any other text matches names only. For
    ''' example, "5" lists bills whose name contains 5 and also lines taxed at 5 percent. Grouping
    ''' by bill and VATPercent means an invoice with items at two rates appears as two rows.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim acccon As New SqlConnection
        ' Serial number shown in cell 1, counting from 1 for each fill.
        Dim i As Integer = 1
        Dim total As Double
        Dim totalrate As Double = 0
        Dim totalvat As Double = 0
        total = 0
        acccon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        acccon.Open()
        Dim acccmd As SqlCommand = acccon.CreateCommand
        If ItemName <> "AllItemsList..." Then
            If IsNumeric(ItemName) Then
                acccmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=" &
                "@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND (T.Name LIKE '%' + @Name + '%' OR I.VATPercent=@VATPercent) GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.BillNumber"
                acccmd.Parameters.AddWithValue("@Name", ItemName)
                acccmd.Parameters.AddWithValue("@VATPercent", CDbl(ItemName))
            Else
                acccmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=" &
                "@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.Name LIKE '%' + @Name + '%' GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.BillNumber"
                acccmd.Parameters.AddWithValue("@Name", ItemName)
            End If
        Else
            acccmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=" &
            "@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.BillNumber"
        End If
        acccmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' Adding one day and comparing with < includes bills from the whole last day. With toDate
        ' at midnight on the 10th, the bound becomes midnight on the 11th.
        acccmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1.0))
        Dim accdr As SqlDataReader
        accdr = acccmd.ExecuteReader
        acccmd.Dispose()
        ' The grid is cleared only after the query has run, so old rows stay if the query throws.
        dgacc.Rows.Clear()
        While accdr.Read
            ' Cell 0 holds the "View" text, and cell 2 shows only the last 8 characters of the
            ' bill number. The full number goes in cell 10, which the View click reads to open the
            ' invoice.
            dgacc.Rows.Add("View", i, Microsoft.VisualBasic.Right(accdr("TNumber").ToString, 8), Date.Parse(accdr("BillTime").ToString).ToString("dd-MMM-yyyy"), accdr("Name").ToString,
                           accdr("TIN").ToString, FormatNumber(accdr("VATPercent"), 2),
                           FormatNumber(Val(accdr("Rate")), 2), FormatNumber(Val(accdr("VATAmount")), 2), FormatNumber(Val(accdr("Amount").ToString), 2), accdr("TNumber"))
            i += 1
            ' Totals are summed from the raw query values rather than the two-decimal cell text,
            ' so display rounding does not build up in the totals.
            totalrate += Double.Parse(accdr("Rate"))
            totalvat += Double.Parse(accdr("VATAmount"))
            total += Double.Parse(accdr("Amount"))
        End While
        lblTotRate.Text = FormatNumber(totalrate, 2)
        lblvat.Text = FormatNumber(totalvat, 2)
        lbltotal.Text = FormatNumber(total, 2)
        accdr.Close()
        acccon.Close()
    End Sub

    ''' <summary>
    ''' Settings come from the first row of FORMATPRINT. A HeaderReport value of 1 supplies five
    ''' header lines, and any other value blanks them. ReportSize then picks the paper: "A6" maps to
    ''' the C6 envelope size, and any unlisted value leaves the report's own size.
    ''' </summary>
    Private Sub printer()
        Dim dataTable As New DataTable
        Dim constr As New SqlConnection
        constr.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        constr.Open()
        Dim cmd As SqlCommand = constr.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim sdr As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        sdr.Read()
        Dim h1, h2, h3, h4, h5, ReportSize As String
        If sdr.Item("HeaderReport") = 1 Then
            h1 = sdr.Item("H1").ToString
            h2 = sdr.Item("H2").ToString
            h3 = sdr.Item("H3").ToString
            h4 = sdr.Item("H4").ToString
            h5 = sdr.Item("H5").ToString
        Else
            h1 = ""
            h2 = ""
            h3 = ""
            h4 = ""
            h5 = ""
        End If
        ReportSize = sdr.Item("ReportSize")
        sdr.Close()
        constr.Close()
        ' Nine text columns carry grid cells 1 to 9 in order: serial, short bill number, date,
        ' name, TIN, VAT %, rate, VAT and amount. The View cell and the full bill number are left
        ' out.
        With dataTable
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
            .Columns.Add("Field8")
        End With
        ' The cells are already formatted text, so the report prints the values exactly as the
        ' grid shows them.
        For Each roww As DataGridViewRow In dgacc.Rows
            dataTable.Rows.Add(roww.Cells(1).Value.ToString, roww.Cells(2).Value.ToString, roww.Cells(3).Value.ToString, roww.Cells(4).Value.ToString, roww.Cells(5).Value.ToString, roww.Cells(6).Value.ToString, roww.Cells(7).Value.ToString, roww.Cells(8).Value.ToString, roww.Cells(9).Value.ToString)
        Next
        Dim cpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = New crVAT
        cpt.SetDataSource(dataTable)
        cpt.SetParameterValue("line1", h1)
        cpt.SetParameterValue("line2", h2)
        cpt.SetParameterValue("line3", h3)
        cpt.SetParameterValue("line4", h4)
        cpt.SetParameterValue("line5", h5)
        cpt.SetParameterValue("cur", cr)
        ' The dates come from the current fields, but the totals below come from the labels. If
        ' the pickers were changed without regenerating, the header range can differ from the
        ' listed rows.
        cpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        cpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        cpt.SetParameterValue("InvoiceEntry", "Invoice No.")
        cpt.SetParameterValue("BillType", "SALES VAT REPORT")
        cpt.SetParameterValue("TotRate", lblTotRate.Text)
        cpt.SetParameterValue("total", lbltotal.Text)
        cpt.SetParameterValue("totvat", lblvat.Text)
        If ReportSize = "A4" Then
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf ReportSize = "A5" Then
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf ReportSize = "A6" Then
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf ReportSize = "B5" Then
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf ReportSize = "Default" Then
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' ShowDialog blocks until the viewer closes. The viewer is then disposed before the report
        ' document is closed and disposed.
        PrintBill.crvbill.ReportSource = cpt
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        cpt.Close()
        cpt.Dispose()
    End Sub
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Resets the placeholder and reloads every invoice for the current date fields. Generate
        ' does the same thing.
        Me.txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' The same ordering appears in dtTo_ValueChanged, so either picker can be changed first. A
        ' From of the 20th and a To of the 5th queries the 5th through the 20th.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter on the To picker follows the same path as the Generate button.
            Me.cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is the placeholder text. It is cleared on focus, restored on LostFocus when
        ' the box is empty, and treated as no filter when Enter is pressed.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        Else
            ' Brackets mark a character set in a SQL LIKE pattern and would change which names
            ' match, so they are refused with a beep. A single quote is typed as a backtick
            ' instead.
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        Me.txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Only TransPerm values 1, 3, 5 and 7 block viewing, and every other value falls through
        ' to the click handling.
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view invoice.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        Try
            ' Only a click in the View column opens an invoice. FrAcNum is set from cell 10 before
            ' the InvoiceTax form is created and shown.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                FrAcNum = dgacc.CurrentRow.Cells(10).Value.ToString
                Dim irsd As New InvoiceTax
                irsd.Show()
            End If
        Catch ex As Exception
            ' Errors are reported only for clicks on data rows, because a header click has
            ' RowIndex -1.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
