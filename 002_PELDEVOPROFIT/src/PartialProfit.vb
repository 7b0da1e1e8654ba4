''' <summary>
''' Builds a profit listing of invoice items billed within a date range, optionally narrowed by a
''' search text. Each grid row shows the sale amount, the purchase amount and their difference, and
''' labels hold the three running totals. On load the currency and quantity-decimal settings are
''' read before the first query, because both shape the headers and the quantity text. The date
''' pickers keep the shared fromDate and toDate in order, and refresh, generate and search all
''' re-query through IncomeDisplayer. Printing copies the grid as it stands, with its totals, into a
''' report, so it shows whatever the last query produced.
''' </summary>
Public Class PartialProfit
    ''' <summary>
    ''' Set only by the two ValueChanged handlers, which order them so fromDate is never later than
    ''' toDate; read by the query and by the printed date captions.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    Dim tempDate As Date
    ''' <summary>
    ''' Currency text from the FORMAT table, used in column headers, the total label and the
    ''' report's "cur" parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Number of decimals used when formatting quantities in the grid; stays 0 if FORMAT has no
    ''' row.
    ''' </summary>
    Dim QtyDecimal As Integer


    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resets the window state while the form closes so it is not left minimized or maximized.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' currncy must run before IncomeDisplayer because QtyDecimal shapes the quantity text. Setting
    ''' both pickers to Today updates fromDate and toDate through the ValueChanged handlers whenever
    ''' the value actually changes.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Call currncy()
        dtTo.Value = Today
        dtFrom.Value = Today
        Call IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Only the first FORMAT row is used. If the table is empty, cr stays Nothing and the label
    ''' reads "Total() :". Columns 6 to 8 are the sale, purchase and profit columns filled by
    ''' IncomeDisplayer.
    ''' </summary>
    Private Sub currncy()
        Dim conndis As New SqlClient.SqlConnection
        conndis.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        conndis.Open()
        Dim cmd3 As SqlClient.SqlCommand
        cmd3 = conndis.CreateCommand
        cmd3.CommandText = "SELECT * FROM FORMAT"
        Dim dr As SqlClient.SqlDataReader
        dr = cmd3.ExecuteReader
        cmd3.Dispose()
        If dr.Read = True Then
            cr = dr("Currency").ToString
            QtyDecimal = CInt(dr("QtyDecimal"))
        End If
        dr.Close()
        conndis.Close()
        lbltotbar.Text = "Total(" & cr & ") :"
        dgacc.Columns(6).HeaderText = "S.Rate(" & cr & ")"
        dgacc.Columns(7).HeaderText = "P.Rate(" & cr & ")"
        dgacc.Columns(8).HeaderText = "Profit(" & cr & ")"
    End Sub
    ''' <summary>
    ''' The sentinel "AllItemsList..." means no text filter, and any other text is matched anywhere
    ''' in category, spec or item code. Only invoices with Present=1 are listed, ordered by bill
    ''' number.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim conndis As New SqlClient.SqlConnection
        Dim grandtotal, purchasetotal, profittotal As Double
        Dim i As Integer = 1
        grandtotal = 0.0
        purchasetotal = 0.0
        profittotal = 0.0
        conndis.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        conndis.Open()
        Try
        Dim cmd3 As SqlClient.SqlCommand
        cmd3 = conndis.CreateCommand
        If ItemName = "AllItemsList..." Then
            cmd3.CommandText = "SELECT T.BillTime AS BillDate, " & _
            "T.Prefix AS Prefix, " & _
            "T.BillNumber AS TNumber, " & _
            "I.BillNumber AS INumber, " & _
            "I.Category AS ItemName, " & _
            "I.ItemCode AS ItemCode, " & _
            "I.ItemSpec AS Spec, " & _
            "I.Qty AS Quantity, " & _
            "I.Unit AS Unit, " & _
            "I.Amount AS Amount, " & _
            "I.ProductAmount AS ProductAmount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 ORDER BY T.BillNumber ASC"
            cmd3.Parameters.AddWithValue("@FromDate", fromDate)
            ' The upper bound is one day past toDate and uses a strict <, so the whole last day is
            ' included: with toDate at 3 Mar 00:00, bills up to but not including 4 Mar 00:00
            ' match.
            cmd3.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))

        Else
            cmd3.CommandText = "SELECT T.BillTime AS BillDate, " & _
            "T.Prefix AS Prefix, " & _
            "T.BillNumber AS TNumber, " & _
            "I.BillNumber AS INumber, " & _
            "I.Category AS ItemName, " & _
            "I.ItemCode AS ItemCode, " & _
            "I.ItemSpec AS Spec, " & _
            "I.Qty AS Quantity, " & _
            "I.Unit AS Unit, " & _
            "I.Amount AS Amount, " & _
            "I.ProductAmount AS ProductAmount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND (I.Category LIKE @Search OR I.ItemSpec LIKE @Search OR I.ItemCode LIKE @Search) AND T.Present=1 ORDER BY T.BillNumber ASC"
            cmd3.Parameters.AddWithValue("@FromDate", fromDate)
            cmd3.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
            ' The search text goes in as a parameter wrapped in %, so "abc" matches "xabcy". LIKE
            ' still treats characters such as _ inside the text as a pattern.
            cmd3.Parameters.AddWithValue("@Search", "%" & ItemName & "%")

        End If

        Dim dr As SqlClient.SqlDataReader
        dr = cmd3.ExecuteReader
        cmd3.Dispose()
        ' Clears the grid before reading so each query replaces the earlier rows instead of
        ' appending to them.
        dgacc.Rows.Clear()
        Do Until dr.Read = False
            ' Columns are serial number, prefix plus the last 8 characters of the bill number
            ' (bill "1234567890" gives "34567890"), the date as dd-MMM-yyyy, code, name with spec,
            ' quantity with unit, and the two amounts. Profit is Amount minus ProductAmount, so
            ' 150 and 120 give "30.00".
            dgacc.Rows.Add(i, dr("Prefix") & Microsoft.VisualBasic.Right(dr("TNumber").ToString(), 8), Date.Parse(dr("BillDate").ToString()).ToString("dd-MMM-yyyy"), dr("ItemCode").ToString, dr("ItemName").ToString & " " & dr("Spec").ToString, FormatNumber(Val(dr("Quantity").ToString()), QtyDecimal) & " " & dr("Unit").ToString, FormatNumber(dr("Amount"), 2), FormatNumber(dr("ProductAmount"), 2), FormatNumber((dr("Amount") - dr("ProductAmount")), 2))
            i += 1
            ' Totals add the raw values, not the formatted text, so rounding to two places happens
            ' once, at display time.
            grandtotal += dr("Amount")
            purchasetotal += dr("ProductAmount")
            profittotal += (dr("Amount") - dr("ProductAmount"))
        Loop
        lblSalesTotal.Text = FormatNumber(grandtotal, 2)
        lblPurchaseTotal.Text = FormatNumber(purchasetotal, 2)
        lblProfitTotal.Text = FormatNumber(profittotal, 2)
        dr.Close()
        Finally
            conndis.Close()
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Puts the placeholder back and lists all items for the current dates, dropping any search
        ' filter.
        txtSearch.Text = "Search..."
        Call IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' Swaps the dates when To is earlier than From, so From 10 Mar with To 5 Mar gives
        ' fromDate 5 Mar and toDate 10 Mar. The grid is not re-queried until generate, refresh or
        ' Enter.
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the To picker runs the same reload as the Generate button.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is placeholder text, cleared on focus and restored on LostFocus when the box
        ' is left empty.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter with blank text or the placeholder lists everything. Any other trimmed text
            ' becomes the filter.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                Call IncomeDisplayer(txtSearch.Text.Trim)
            Else
                Call IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is replaced by a backtick as it is typed.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        Call IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Reads the first FORMATPRINT row. HeaderReport = 1 supplies five header lines, otherwise they
    ''' are blank. ReportSize then picks the paper size.
    ''' </summary>
    Private Sub printer()
        Dim tbl As New DataTable
        Dim conndis As New SqlClient.SqlConnection
        conndis.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        conndis.Open()
        Dim cmd3 As SqlClient.SqlCommand
        cmd3 = conndis.CreateCommand

        Dim line1, line2, line3, line4, line5, reportsize As String
        cmd3.CommandText = "SELECT * FROM FORMATPRINT"
        Dim dr As SqlClient.SqlDataReader
        dr = cmd3.ExecuteReader
        cmd3.Dispose()

        dr.Read()
        If dr("HeaderReport") = 1 Then
            line1 = dr("H1").ToString
            line2 = dr("H2").ToString
            line3 = dr("H3").ToString
            line4 = dr("H4").ToString
            line5 = dr("H5").ToString
        Else
            line1 = ""
            line2 = ""
            line3 = ""
            line4 = ""
            line5 = ""
        End If
        reportsize = (dr("ReportSize"))
        dr.Close()
        conndis.Close()
        With tbl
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
        ' Copies the nine visible cells of every grid row as text. Each cell must hold a value
        ' because ToString is called on it.
        For Each dataGridRows As DataGridViewRow In Me.dgacc.Rows
            tbl.Rows.Add(dataGridRows.Cells(0).Value.ToString, dataGridRows.Cells(1).Value.ToString, dataGridRows.Cells(2).Value.ToString, dataGridRows.Cells(3).Value.ToString, dataGridRows.Cells(4).Value.ToString, dataGridRows.Cells(5).Value.ToString, dataGridRows.Cells(6).Value.ToString, dataGridRows.Cells(7).Value.ToString, dataGridRows.Cells(8).Value.ToString)
        Next


        Dim Rdoc As New crPartialProfit
        Rdoc.SetDataSource(tbl)

        Rdoc.SetParameterValue("line1", line1)
        Rdoc.SetParameterValue("line2", line2)
        Rdoc.SetParameterValue("line3", line3)
        Rdoc.SetParameterValue("line4", line4)
        Rdoc.SetParameterValue("line5", line5)
        Rdoc.SetParameterValue("cur", cr)
        Rdoc.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        Rdoc.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        ' The totals come from the labels, so the report shows the last query's formatted figures
        ' rather than recomputing them.
        Rdoc.SetParameterValue("total", lblSalesTotal.Text)
        Rdoc.SetParameterValue("PurchaseTotal", lblPurchaseTotal.Text)
        Rdoc.SetParameterValue("ProfitTotal", lblProfitTotal.Text)

        ' "A6" maps to the C6 envelope size. A value that matches none of these branches leaves
        ' the report's own paper setting unchanged.
        If (reportsize = "A4") Then
            Rdoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf (reportsize = "A5") Then
            Rdoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf (reportsize = "A6") Then
            Rdoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf (reportsize = "B5") Then
            Rdoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf (reportsize = "Default") Then
            Rdoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = Rdoc 'giving report for display
        PrintBill.crvbill.Zoom(75)
        ' The dialog blocks until the viewer is closed, and only then is the viewer form disposed.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        Call printer()
    End Sub

End Class
