' Shows purchases in a chosen date range as a VAT report grid, one row per purchase and VAT rate,
' with running totals, and prints that grid through a Crystal Reports document. Load reads the
' currency text, sets the pickers to the current month and fills the grid. The date pickers keep
' the shared fromDate and toDate fields in order. Every reload goes through IncomeDisplayer, with
' either search text or the "AllItemsList..." sentinel for no filter. printer does not query
' purchases again: it copies the grid rows and total labels, so it prints exactly what the last
' reload and search left on screen.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class VATPurchase
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency text read from FORMAT by currncy and reused in the grid headers, the total label
    ''' and the report's cur parameter.
    ''' </summary>
    Dim cr As String

    ''' <summary>
    ''' Esc closes the form and Ctrl+P prints the current grid, the same as the print button.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Call currncy()
        ' Setting the picker values raises their ValueChanged handlers when the value changes, and
        ' those handlers are the only place fromDate and toDate are filled before the first query;
        ' the From date is the first day of the current month, built from a day-month-year string.
        dtFrom.Value = CDate("1-" & MonthName(Today.Month, False) & "-" & Year(Today))
        dtTo.Value = Today
        Call IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Reads only the first FORMAT row; if the table is empty, cr keeps what it held (nothing on
    ''' first load) and the headers show empty brackets such as "Rate()".
    ''' </summary>
    Private Sub currncy()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Dim sql As SqlCommand = cn.CreateCommand
        sql.CommandText = "SELECT * FROM FORMAT"
        Dim rider As SqlDataReader = sql.ExecuteReader
        sql.Dispose()
        If rider.Read = True Then
            cr = rider("Currency").ToString
        End If
        rider.Close()
        cn.Close()
        lbltotbar.Text = "Total(" & cr & ") :"
        ' Columns 7 to 9 hold the money values filled by IncomeDisplayer, so only their headers
        ' carry the currency.
        dgacc.Columns(7).HeaderText = "Rate(" & cr & ")"
        dgacc.Columns(8).HeaderText = "VAT(" & cr & ")"
        dgacc.Columns(9).HeaderText = "Amount(" & cr & ")"
    End Sub

    ''' <summary>
    ''' Reloads the grid and totals from PURCHASE joined to PURCHASEITEMS for the current date
    ''' range; the sentinel means no filter, numeric text matches part of the name or an exact VAT
    ''' percent, and any other text matches part of the name.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim cn As New SqlConnection
        Dim counter As Integer = 1
        Dim sql As SqlCommand
        Dim rider As SqlDataReader
        Dim total As Double
        Dim totdisc As Double = 0.0
        Dim totvat As Double = 0.0
        total = 0.0
        cn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()

        sql = cn.CreateCommand
        ' Grouping by VATPercent gives one row per purchase and VAT rate, so a purchase with items
        ' at two rates shows twice; Rate is Rate*Qty-Discount summed, e.g. 2 at 100 with 10
        ' discount gives 190.
        If ItemName = "AllItemsList..." Then
            sql.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.PurchaseNumber"
        ElseIf IsNumeric(ItemName) Then
            ' For text such as "5", a row appears if its name contains "5" or its items carry
            ' exactly 5 percent VAT; the test runs on item rows before grouping.
            sql.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND (T.Name LIKE '%' + @Name + '%' OR I.VATPercent=@VATPercent) GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.PurchaseNumber"
            sql.Parameters.AddWithValue("@Name", ItemName)
            sql.Parameters.AddWithValue("@VATPercent", CDbl(ItemName))
        Else
            sql.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.Name LIKE '%' + @Name + '%' GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.PurchaseNumber"
            sql.Parameters.AddWithValue("@Name", ItemName)
        End If
        sql.Parameters.AddWithValue("@FromDate", fromDate)
        ' Adding a day with a strict "<" includes the whole To day: a To value at midnight of the
        ' 15th becomes a bound at midnight of the 16th, so bills at any time on the 15th count.
        sql.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))

        rider = sql.ExecuteReader
        sql.Dispose()

        ' The grid is cleared only after the query has run, so a query that throws leaves the
        ' previous rows in place.
        dgacc.Rows.Clear()

        Do While rider.Read = True
            ' Cell order matters elsewhere: 0 is the View button, 1 a serial number restarting at
            ' 1, 7 to 9 the money values, and 10 the purchase number read by
            ' dgacc_CellContentClick; printer copies cells 1 to 9.
            dgacc.Rows.Add("View", counter, rider("BillNumber").ToString, DateTime.Parse(rider("BillTime").ToString).ToString("dd-MMM-yyyy"), rider("Name").ToString, rider("TIN").ToString, FormatNumber(rider("VATPercent"), 2), FormatNumber(Val(rider("Rate")), 2), FormatNumber(Val(rider("VATAmount")), 2), FormatNumber(Val(rider("Amount").ToString), 2), rider("TNumber"))
            counter += 1
            ' Totals add the raw database values, not the two-decimal display strings, so rounding
            ' happens once on each final sum; totdisc holds the after-discount Rate total.
            totdisc += Double.Parse(CStr(rider("Rate")))
            totvat += Double.Parse(CStr(rider("VATAmount")))
            total += Double.Parse(CStr(rider("Amount")))
        Loop

        lblTotRate.Text = FormatNumber(totdisc, 2)
        lblvat.Text = FormatNumber(totvat, 2)
        lbltotal.Text = FormatNumber(total, 2)

        rider.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Header lines come from the first FORMATPRINT row only when HeaderReport is 1; otherwise five
    ''' empty lines are passed.
    ''' </summary>
    Private Sub printer()
        Dim dset As New DataTable
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=" & "(" & ServerName & ")" & ";Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open()
        Dim sql As SqlCommand = cn.CreateCommand
        sql.CommandText = "SELECT * FROM FORMATPRINT"
        Dim rider As SqlDataReader = sql.ExecuteReader
        sql.Dispose()
        rider.Read()
        Dim l1, l2, l3, l4, l5, fSize As String
        If rider("HeaderReport") = 1 Then
            l1 = rider("H1").ToString
            l2 = rider("H2").ToString
            l3 = rider("H3").ToString
            l4 = rider("H4").ToString
            l5 = rider("H5").ToString
        Else
            l1 = ""
            l2 = ""
            l3 = ""
            l4 = ""
            l5 = ""
        End If
        fSize = rider("ReportSize")
        rider.Close()
        cn.Close()

        ' Field0 to Field8 receive grid cells 1 to 9 in order, leaving out the View button and the
        ' purchase number.
        With dset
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
        For Each R As DataGridViewRow In dgacc.Rows
            dset.Rows.Add(R.Cells(1).Value.ToString, R.Cells(2).Value.ToString, R.Cells(3).Value.ToString, R.Cells(4).Value.ToString, R.Cells(5).Value.ToString, R.Cells(6).Value.ToString, R.Cells(7).Value.ToString, R.Cells(8).Value.ToString, R.Cells(9).Value.ToString)
        Next
        Dim cryRpt As ReportDocument
        cryRpt = New crVAT
        cryRpt.SetDataSource(dset)
        cryRpt.SetParameterValue("line1", l1)
        cryRpt.SetParameterValue("line2", l2)
        cryRpt.SetParameterValue("line3", l3)
        cryRpt.SetParameterValue("line4", l4)
        cryRpt.SetParameterValue("line5", l5)
        cryRpt.SetParameterValue("cur", cr)
        cryRpt.SetParameterValue("fromdate", ("From Date : " & fromDate.ToString("dd MMMM yyyy")))
        cryRpt.SetParameterValue("todate", ("To Date : " & toDate.ToString("dd MMMM yyyy")))
        cryRpt.SetParameterValue("InvoiceEntry", ("Invoice No."))
        cryRpt.SetParameterValue("BillType", ("PURCHASES VAT REPORT"))
        ' Totals are taken from the labels, so the print matches the screen rather than a fresh
        ' sum.
        cryRpt.SetParameterValue("TotRate", lblTotRate.Text)
        cryRpt.SetParameterValue("total", lbltotal.Text)
        cryRpt.SetParameterValue("totvat", lblvat.Text)
        ' A ReportSize of "A6" is sent as the C6 envelope size; any value outside the five listed
        ' leaves PaperSize untouched.
        If fSize = "A4" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf fSize = "A5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf fSize = "A6" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf fSize = "B5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf fSize = "Default" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = cryRpt
        PrintBill.crvbill.Zoom(75)
        ' ShowDialog blocks until the preview closes, so the report is closed and disposed only
        ' after the user is done with it.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        cryRpt.Close()
        cryRpt.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        Call printer()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Restoring the placeholder keeps the search box in step with the unfiltered reload.
        txtSearch.Text = "Search..."
        Call IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Enter moves focus to the To picker instead of being passed on.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = ChrW(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' If To is earlier than From the values are swapped into the fields, so the query range is
    ''' never reversed even though the pickers still show it that way.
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

    ''' <summary>
    ''' Enter on the To picker reloads through cmdGen_Click, which also drops any search text.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = ChrW(13) Then
            Call cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same swap as dtFrom_ValueChanged, so a change to either picker leaves the fields ordered.
    ''' </summary>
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
    ''' "Search..." acts as a placeholder: cleared on focus here and restored on LostFocus when left
    ''' blank.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Enter searches with the trimmed text; the placeholder or blank text means no filter.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(13) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        Call IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' A TransPerm value of 4 or more blocks opening purchases from this grid.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Alert")
            Exit Sub
        End If
        Try
            ' Only the View column opens a purchase; its number comes from cell 10 and is handed
            ' over through FrAcNum before PurchaseEntry is shown.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                FrAcNum = dgacc.CurrentRow.Cells(10).Value.ToString
                Dim newbill As New PurchaseEntry
                newbill.Show()
            End If
        Catch ex As Exception
            ' Header clicks have RowIndex -1, so errors from them are dropped silently while row
            ' errors are shown.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    End Sub
End Class
