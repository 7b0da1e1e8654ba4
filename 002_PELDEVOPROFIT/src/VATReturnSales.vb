' Lists sales-return VAT figures for a chosen date range in the grid, one row per return and VAT
' rate, with running totals, and prints the same rows through a Crystal report. On load, the form
' reads the currency symbol, sets the date pickers and fills the grid through IncomeDisplayer. The
' date pickers' ValueChanged handlers keep fromDate and toDate in order, and every query and the
' report header read those two fields. Search, Generate and Refresh all re-run IncomeDisplayer.
' printer copies whatever the grid and total labels currently show, so it reflects the last query
' rather than any later change to the pickers.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class VATReturnSales
    ''' <summary>
    ''' fromDate is never later than toDate, because both ValueChanged handlers swap them when the
    ''' pickers are reversed.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency text read from FORMAT; it is used in the column headers, the total label and the
    ''' report's "cur" parameter.
    ''' </summary>
    Dim cr As String


    ''' <summary>
    ''' Ctrl+P only matches when Control is the sole modifier, so Ctrl+Shift+P does nothing; Escape
    ''' closes the form.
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
    ''' <summary>
    ''' Setting the picker values here fires their ValueChanged handlers, which fill fromDate and
    ''' toDate before the first query runs.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        ' Builds a text such as "1-<month name>-<year>" for the first of the current month and
        ' parses it with CDate under the current culture.
        dtFrom.Value = CDate("1-" & MonthName(Today.Month, False) & "-" & Year(Today))
        dtTo.Value = Today
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Only the first FORMAT row is read; if the table is empty, cr stays Nothing and the headers
    ''' show "Total() :".
    ''' </summary>
    Private Sub currncy()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim reader As SqlDataReader = cmd.ExecuteReader : cmd.Dispose()
        If reader.Read Then
            cr = reader("Currency").ToString
        End If
        reader.Close() : cn.Close()
        lbltotbar.Text = "Total(" & cr & ") :"
        ' Columns 7, 8 and 9 are the rate, VAT and amount columns filled by IncomeDisplayer.
        dgacc.Columns.Item(7).HeaderText = "Rate(" & cr & ")"
        dgacc.Columns.Item(8).HeaderText = "VAT(" & cr & ")"
        dgacc.Columns.Item(9).HeaderText = "Amount(" & cr & ")"
    End Sub
    ''' <summary>
    ''' ItemName "AllItemsList..." means no filter; any other text filters by name and, when
    ''' numeric, also by VAT percent. The grid and the three total labels are rebuilt on every call.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim cn As New SqlConnection
        Dim i As Integer = 1
        Dim cmd As SqlCommand
        Dim reader As SqlDataReader
        Dim dblTotalRate, dblTotalVAT, dblTotalAmount As Double
        dblTotalRate = 0 : dblTotalVAT = 0 : dblTotalAmount = 0
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        cn.Open()
        cmd = cn.CreateCommand
        cmd.Parameters.AddWithValue("@fromDate", fromDate)
        ' The upper bound is exclusive and one day past toDate, so when toDate is at midnight
        ' every bill on that day is included.
        cmd.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        If ItemName = "AllItemsList..." Then
            ' Rows are grouped by return number and VAT percent, so a return holding items at 5%
            ' and 12% yields two rows; Rate is the sum of Rate*Qty minus Discount.
            cmd.CommandText = "SELECT T.ReturnSalesNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnSalesNumber"
        Else
            ' The search text is wrapped in % so it matches anywhere in the name; % and _ typed by
            ' the user still act as LIKE wildcards.
            cmd.Parameters.AddWithValue("@name", "%" & ItemName & "%")
            ' For numeric text such as "5", a row matches when the name contains "5" or the VAT
            ' percent equals 5.
            If IsNumeric(ItemName) Then
                cmd.Parameters.AddWithValue("@vat", CDbl(ItemName))
                cmd.CommandText = "SELECT T.ReturnSalesNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 AND (T.Name LIKE @name OR I.VATPercent=@vat) GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnSalesNumber"
            Else
                cmd.CommandText = "SELECT T.ReturnSalesNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE T.BillTime >=@fromDate AND T.BillTime <@toDate AND T.Present=1 AND T.Name LIKE @name GROUP BY T.ReturnSalesNumber, T.BillTime, T.Name, T.TIN, I.VATPercent ORDER BY T.ReturnSalesNumber"
            End If
        End If
        reader = cmd.ExecuteReader : cmd.Dispose()
        dgacc.Rows.Clear()
        Do While reader.Read
            ' Cells are: 0 "View" link, 1 serial, 2 last eight characters of the return number, 3
            ' date, 4 name, 5 TIN, 6 VAT %, 7 rate, 8 VAT, 9 amount, 10 full return number read by
            ' dgacc_CellContentClick.
            dgacc.Rows.Add("View", i, Strings.Right(reader("TNumber").ToString, 8), Date.Parse(reader("BillTime").ToString).ToString("dd-MMM-yyyy"), reader("Name").ToString, reader("TIN").ToString, FormatNumber(reader("VATPercent"), 2), FormatNumber(Val(reader("Rate")), 2), FormatNumber(Val(reader("VATAmount")), 2), FormatNumber(Val(reader("Amount").ToString()), 2), reader("TNumber"))
            i = i + 1
            ' Totals add the unrounded database values, so they can differ by a cent from the sum
            ' of the two-decimal figures shown.
            dblTotalRate = dblTotalRate + Double.Parse(reader("Rate"))
            dblTotalVAT = dblTotalVAT + Double.Parse(reader("VATAmount"))
            dblTotalAmount = dblTotalAmount + Double.Parse(reader("Amount"))
        Loop
        lblTotRate.Text = FormatNumber(dblTotalRate, 2)
        lblvat.Text = FormatNumber(dblTotalVAT, 2)
        lbltotal.Text = FormatNumber(dblTotalAmount, 2)
        reader.Close() : cn.Close()
    End Sub
    ''' <summary>
    ''' Builds the report from the grid as it stands; the header lines and paper size come from the
    ''' first FORMATPRINT row.
    ''' </summary>
    Private Sub printer()


        Dim dt As New DataTable
        Dim cn As New SqlConnection

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='PASSWORD_PLACEHOLDER'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim reader As SqlDataReader = cmd.ExecuteReader : cmd.Dispose()
        reader.Read()
        Dim h1, h2, h3, h4, h5, rsize As String
        ' Header lines are printed only when HeaderReport is 1; otherwise all five are blank.
        If reader("HeaderReport") = 1 Then
            h1 = reader("H1").ToString
            h2 = reader("H2").ToString
            h3 = reader("H3").ToString
            h4 = reader("H4").ToString
            h5 = reader("H5").ToString
        Else
            h1 = "" : h2 = "" : h3 = "" : h4 = "" : h5 = ""
        End If
        rsize = reader("ReportSize")
        reader.Close() : cn.Close()

        With dt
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

        ' Grid cells 1 to 9 map to Field0 to Field8, so the "View" cell and the hidden full number
        ' in cell 10 are left out.
        For Each row As DataGridViewRow In dgacc.Rows
            dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString, row.Cells(9).Value.ToString)
        Next

        Dim objrpt As ReportDocument
        objrpt = New crVAT()
        objrpt.SetDataSource(dt)
        objrpt.SetParameterValue("line1", h1)
        objrpt.SetParameterValue("line2", h2)
        objrpt.SetParameterValue("line3", h3)
        objrpt.SetParameterValue("line4", h4)
        objrpt.SetParameterValue("line5", h5)
        objrpt.SetParameterValue("cur", cr)
        ' The date parameters come from the current fields, which can differ from the grid's range
        ' if a picker was changed without regenerating.
        objrpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        objrpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        objrpt.SetParameterValue("InvoiceEntry", "Entry No.")
        objrpt.SetParameterValue("BillType", "SALES RETURN VAT REPORT")
        ' Totals are taken from the labels, so they match the rows copied above only while both
        ' come from the same IncomeDisplayer run.
        objrpt.SetParameterValue("TotRate", lblTotRate.Text)
        objrpt.SetParameterValue("total", lbltotal.Text)
        objrpt.SetParameterValue("totvat", lblvat.Text)

        ' "A6" maps to the C6 envelope size; any value not listed leaves the report's own paper
        ' setting.
        If rsize = "A4" Then
            objrpt.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf rsize = "A5" Then
            objrpt.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf rsize = "A6" Then
            objrpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf rsize = "B5" Then
            objrpt.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf rsize = "Default" Then
            objrpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If

        ' The viewer is shown modally, and the dialog and report are released only after it
        ' closes.
        PrintBill.crvbill.ReportSource = objrpt
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        objrpt.Close()
        objrpt.Dispose()

    End Sub

    Private Sub cmdprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            dtTo.Focus() : e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and dtTo_ValueChanged are identical, so either picker reorders the range;
    ''' neither reloads the grid.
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
    ''' Enter in the To picker runs the same query as the Generate button.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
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
    ''' "Search..." is a placeholder; it is cleared on focus and restored on LostFocus when the box
    ''' is left blank.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter searches, and a blank box or the placeholder shows every row. Brackets are refused and
    ''' apostrophes become backticks, but only for typed keys, not pasted text.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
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
        IncomeDisplayer("AllItemsList...")
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Users with TransPerm of 4 or more cannot open a return from this list.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view invoice.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                ' Only the "View" column opens a return; FrAcNum gets the full number from cell 10
                ' before the ReturnSales form is created.
                If dgacc.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgacc.CurrentRow.Cells(10).Value.ToString 'Entry Number
                    Dim acc As New ReturnSales
                    acc.Show()
                End If
            Catch ex As Exception
                ' Errors are shown only for data rows; a click on the header row (RowIndex -1) is
                ' ignored silently.
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
            End Try
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
