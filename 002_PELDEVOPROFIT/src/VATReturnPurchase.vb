''' <summary>
''' Lists purchase returns whose bill time lies between two picked dates, one grid row per return
''' and VAT percent, with running totals for rate, VAT and amount, and can print that list or open
''' one return. The date pickers keep fromDate and toDate in order, currncy fills cr, and
''' IncomeDisplayer reads both to query and fill the grid and total labels. On load, currncy runs
''' before the first display so headers carry the currency. printer copies the grid as it stands and
''' takes totals from the labels, so it prints whatever the last display produced. The search box,
''' Enter keys and buttons all end in IncomeDisplayer, with "AllItemsList..." meaning no filter.
''' </summary>
Public Class VATReturnPurchase

    ''' <summary>
    ''' fromDate and toDate are set only by the two ValueChanged handlers, which keep fromDate no
    ''' later than toDate.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency text from the FORMAT table, used in column headers, the total label and the
    ''' report's "cur" parameter.
    ''' </summary>
    Dim cr As String

    Private Sub IncomeDaily_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If

        Select Case e.KeyCode
            Case Keys.P
                ' Modifiers must equal Control alone, so Ctrl+Shift+P does not print.
                If e.Modifiers = Keys.Control Then
                    cmdprint_Click(sender, e)
                End If
        End Select
    End Sub

    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the parent again here, whether or not MDIMain was visible when the constructor ran.
        Me.MdiParent = MDIMain
        MinimizeBox = Minimizer
        ' Runs before the first display so the rate, VAT and amount headers already show the
        ' currency.
        currncy()
        ' Builds text such as "1-" plus the month name plus "-" plus the year, parsed into the
        ' first day of the current month; each assignment fires that picker's ValueChanged
        ' handler, which fills fromDate and toDate before IncomeDisplayer runs.
        dtFrom.Value = "1" & "-" & MonthName(Today.Month, False) & "-" & Year(Today)
        dtTo.Value = Today
        IncomeDisplayer("AllItemsList...")

    End Sub
    ''' <summary>
    ''' Reads only the first FORMAT row; with no rows cr stays Nothing and the labels show empty
    ''' brackets such as "Total() :".
    ''' </summary>
    Private Sub currncy()
        Dim sqlconn As New SqlClient.SqlConnection
        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        sqlconn.Open()
        Dim sqlcomm As SqlClient.SqlCommand = sqlconn.CreateCommand
        Dim sqlReader As SqlClient.SqlDataReader

        sqlcomm.CommandText = "SELECT * FROM FORMAT"
        sqlReader = sqlcomm.ExecuteReader()
        ' The command is disposed once the reader exists; the reader stays usable until closed.
        sqlcomm.Dispose()
        If sqlReader.Read Then
            cr = sqlReader.Item("Currency").ToString

        End If
        sqlReader.Close()
        sqlconn.Close()

        lbltotbar.Text = "Total(" & cr & ") :"
        ' Columns 7, 8 and 9 hold rate, VAT and amount, matching the cells added in
        ' IncomeDisplayer.
        dgacc.Columns(7).HeaderText = "Rate(" & cr & ")"
        dgacc.Columns(8).HeaderText = "VAT(" & cr & ")"
        dgacc.Columns(9).HeaderText = "Amount(" & cr & ")"

    End Sub
    ''' <summary>
    ''' Fills the grid from RETURNPURCHASE joined to its items, limited to Present=1 rows in the
    ''' date range and grouped by return and VAT percent, so a return with items at two VAT rates
    ''' gives two rows, both counted in the totals. The sentinel "AllItemsList..." adds no filter;
    ''' any other text filters on a name substring.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)

        Dim sqlconn As New SqlClient.SqlConnection
        Dim i As Integer = 1
        Dim tot, tamnt, tvat As Double
        tot = 0.0
        tamnt = 0.0
        tvat = 0.0

        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlconn.Open()
        Dim sqlcomm As SqlClient.SqlCommand = sqlconn.CreateCommand
        Dim sqlReader As SqlClient.SqlDataReader

        If ItemName <> "AllItemsList..." Then

            ' Numeric text matches either a name containing it or an exact VAT percent, so
            ' searching "5" finds names with a 5 as well as lines at 5 percent.
            If IsNumeric(ItemName) Then
                sqlcomm.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 AND (T.Name LIKE '%' + @name + '%' OR I.VATPercent=@vat) GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnPurchaseNumber"
                sqlcomm.Parameters.AddWithValue("@name", ItemName)
                sqlcomm.Parameters.AddWithValue("@vat", CDbl(ItemName))
            Else
                sqlcomm.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 AND T.Name LIKE '%' + @name + '%' GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnPurchaseNumber"
                sqlcomm.Parameters.AddWithValue("@name", ItemName)
            End If
        Else
            sqlcomm.CommandText = "SELECT T.ReturnPurchaseNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 GROUP BY T.ReturnPurchaseNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnPurchaseNumber"
        End If
        sqlcomm.Parameters.AddWithValue("@fromDate", fromDate)
        ' The query uses "<" against the day after toDate, so bills stamped at any time on the
        ' toDate day are included when toDate is at midnight.
        sqlcomm.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        sqlReader = sqlcomm.ExecuteReader
        sqlcomm.Dispose()
        ' Rows are cleared and totals start at zero, so each call replaces the previous result
        ' rather than adding to it.
        dgacc.Rows.Clear()
        While sqlReader.Read
            ' Cells are View button text, serial number, the last 8 characters of the return
            ' number (shorter numbers stay whole), date, name, TIN, VAT percent, rate, VAT,
            ' amount, and in column 10 the full return number used when a row is opened.
            dgacc.Rows.Add("View", i, Microsoft.VisualBasic.Right(sqlReader.Item("TNumber").ToString, 8), Date.Parse(sqlReader.Item("BillTime").ToString).ToString("dd-MMM-yyyy"), sqlReader.Item("Name").ToString, sqlReader.Item("TIN").ToString, FormatNumber(sqlReader.Item("VATPercent"), 2), FormatNumber(Val(sqlReader.Item("Rate")), 2), FormatNumber(Val(sqlReader.Item("VATAmount")), 2), FormatNumber(Val(sqlReader.Item("Amount").ToString), 2), sqlReader.Item("TNumber"))
            i = i + 1
            ' Totals add the reader's raw values rather than the rounded cell text, so the labels
            ' show the sum rounded once.
            tot = tot + Double.Parse(sqlReader("Rate"))
            tvat = tvat + Double.Parse(sqlReader("VATAmount"))
            tamnt = tamnt + Double.Parse(sqlReader("Amount"))
        End While
        lblTotRate.Text = FormatNumber(tot, 2)
        lblvat.Text = FormatNumber(tvat, 2)
        lbltotal.Text = FormatNumber(tamnt, 2)
        sqlReader.Close()
        sqlconn.Close()

    End Sub

    ''' <summary>
    ''' Builds a nine-column table from grid cells 1 to 9, leaving out the View text and the full
    ''' return number, and hands it to the crVAT report with header lines, dates and totals. Header
    ''' lines come from the first FORMATPRINT row only when HeaderReport is 1, otherwise they are
    ''' empty.
    ''' </summary>
    Private Sub printer()
        Dim sourceTable As New DataTable
        Dim hea1, hea2, hea3, hea4, hea5 As String
        Dim Reportnme, size As String
        Dim sqlcomm As SqlClient.SqlCommand
        Dim CReport As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim sqlconn As New SqlClient.SqlConnection

        sqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlconn.Open()

        sqlcomm = sqlconn.CreateCommand
        sqlcomm.CommandText = "SELECT * FROM FORMATPRINT"
        Dim sqlReader As SqlClient.SqlDataReader = sqlcomm.ExecuteReader()
        sqlcomm.Dispose()

        sqlReader.Read()
        If sqlReader.Item("HeaderReport") = 1 Then
            hea1 = sqlReader.Item("H1").ToString
            hea2 = sqlReader.Item("H2").ToString
            hea3 = sqlReader.Item("H3").ToString
            hea4 = sqlReader.Item("H4").ToString
            hea5 = sqlReader.Item("H5").ToString
        Else
            hea1 = ""
            hea2 = ""
            hea3 = ""
            hea4 = ""
            hea5 = ""
        End If
        size = sqlReader.Item("ReportSize")
        sqlReader.Close()
        sqlconn.Close()
        With sourceTable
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
        For Each rw As DataGridViewRow In dgacc.Rows
            ' Field0 to Field8 follow the grid order, serial number first and amount last.
            sourceTable.Rows.Add(rw.Cells(1).Value.ToString, rw.Cells(2).Value.ToString, rw.Cells(3).Value.ToString, rw.Cells(4).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, rw.Cells(8).Value.ToString, rw.Cells(9).Value.ToString)
        Next
        CReport = New crVAT
        CReport.SetDataSource(sourceTable)
        CReport.SetParameterValue("line1", hea1)
        CReport.SetParameterValue("line2", hea2)
        CReport.SetParameterValue("line3", hea3)
        CReport.SetParameterValue("line4", hea4)
        CReport.SetParameterValue("line5", hea5)
        CReport.SetParameterValue("cur", cr)
        ' The dates are fromDate and toDate as they are now, without the one-day shift used in the
        ' query, so the printed end date is the last day included.
        CReport.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        CReport.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        CReport.SetParameterValue("InvoiceEntry", "Entry No.")
        CReport.SetParameterValue("BillType", "PURCHASE RETURN VAT REPORT")
        ' Totals come from the labels, so they match the rows copied from the grid.
        CReport.SetParameterValue("TotRate", lblTotRate.Text)
        CReport.SetParameterValue("total", lbltotal.Text)
        CReport.SetParameterValue("totvat", lblvat.Text)
        If size = "A4" Then
            CReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ElseIf size = "A5" Then
            CReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5

        ElseIf size = "A6" Then
            ' "A6" is mapped to the C6 envelope size; a size matching none of these branches
            ' leaves the report's own paper size.
            CReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6

        ElseIf size = "B5" Then
            CReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5

        ElseIf size = "Default" Then
            CReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        PrintBill.crvbill.ReportSource = CReport
        PrintBill.crvbill.Zoom(75)
        ' ShowDialog blocks until the viewer closes, so the report is closed and disposed only
        ' after the user is done with it.
        PrintBill.ShowDialog()
        ' Disposing the default PrintBill instance means the next print gets a new one.
        PrintBill.Dispose()
        CReport.Close()
        CReport.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()

    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Resets the search box to its placeholder so the full list shown matches an empty search.
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Enter moves to the end date; Handled stops the key from being processed further.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both pickers share this logic, so whichever one changes, the earlier value goes to fromDate;
    ''' picking a From date later than To swaps them.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the end date regenerates the list, as the Generate button does.
            cmdGen_Click(sender, e)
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

    ''' <summary>
    ''' "Search..." is placeholder text; it is cleared on focus and put back when focus leaves an
    ''' empty box.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' The placeholder and blank text both mean no filter.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        Else
            ' Square brackets are refused because the text goes into a LIKE pattern, where
            ' brackets start a character set.
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                ' An apostrophe is swapped for a backtick before it reaches the box.
                e.KeyChar = "`"

            End If
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Users whose TransPerm is 4 or more are refused.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view invoice.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                ' Acts on the current cell, column 0 being the View button.
                If dgacc.CurrentCell.ColumnIndex = 0 Then
                    ' The full return number from column 10 is stored in FrAcNum before the
                    ' ReturnPurchase form is created and shown.
                    FrAcNum = dgacc.CurrentRow.Cells(10).Value.ToString

                    Dim inv As New ReturnPurchase
                    inv.Show()
                End If
            Catch ex As Exception
                ' Errors are shown only for data rows; a click on the header row, index -1, fails
                ' silently.
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
            End Try
        End If
    End Sub

   
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
