' Lists transfer-out records whose BillTime falls in a chosen date range, optionally narrowed by a
' text search, and can print that list. The date pickers' change handlers keep fromDate and toDate
' in order. IncomeDisplayer queries TRANSFEROUT with those bounds and fills the dgacc grid.
' printer then reads its rows straight from that grid, so it prints whatever the last query
' loaded. Clicking the View cell passes the row's full transfer number through FrAcNum to a new
' TransferOut form.
Imports System.Data
Imports System.Data.SqlClient

Public Class TransferOutAcc
    ''' <summary>
    ''' fromDate and toDate are the ordered query bounds, set only by the two ValueChanged handlers.
    ''' cr is passed to the report as its "cur" parameter.
    ''' </summary>
    Dim fromDate As Date, toDate As Date, tempDate As Date, cr As String
    Private Sub IncomeDaily_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' MinimizeBox follows the shared Minimizer setting.
        MdiParent = MDIMain
        MinimizeBox = Minimizer

        ' Index 0 searches by name, contact number or transfer number. Any other index searches by
        ' area.
        cmbSearchFor.SelectedIndex = 0
        dtTo.Value = Today 'Get Today Date
        ' Builds a string such as "1-March-" plus the current year, which is parsed into the first
        ' day of the current month. Setting the pickers fires their ValueChanged handlers, which
        ' fill fromDate and toDate before the first query runs.
        dtFrom.Value = "1-" & MonthName(Today.Month) & "-" & Year(Today)
        cmdGen_Click(sender, e)
    End Sub

    Private Sub IncomeDisplayer()
        Dim conn As New SqlConnection, srno As Integer = 1
        Dim cmd As SqlCommand, reader As SqlDataReader, billDay As Date
        Dim condition As String = ""

        ' "Search..." is the placeholder shown in an empty box. Blank text or the placeholder both
        ' mean no text filter.
        Dim cond1 As Boolean = txtSearchCustomer.Text.Trim <> "" And txtSearchCustomer.Text.Trim <> "Search..."
        Dim strToSearchCustomer As String
        If cond1 Then
            strToSearchCustomer = txtSearchCustomer.Text.Trim
        Else
            strToSearchCustomer = "Search..."
        End If


        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"

        conn.Open()
        cmd = conn.CreateCommand()

        If strToSearchCustomer <> "Search..." Then
            If cmbSearchFor.SelectedIndex = 0 Then   'Search by Name / Ph / Bill No...
                ' One @search value is matched against all three columns in this OR group.
                condition = "(Name LIKE @search OR ContactNumber LIKE @search OR TfrNumber LIKE @search)"
            Else    'Search by Area...
                condition = "(Area LIKE @search)"
            End If
            ' The % wrapping makes LIKE match anywhere in the column. For example, "ram" matches
            ' "Shriram" and "Ramesh".
            cmd.Parameters.AddWithValue("@search", "%" & strToSearchCustomer & "%")
        End If

        If strToSearchCustomer <> "Search..." Then    'Search By Customer
            ' The text condition is ANDed with the date range and Present=1, so search results
            ' never go outside the selected dates.
            cmd.CommandText = "SELECT * FROM TRANSFEROUT WHERE " & condition & " AND BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
        Else    'Generate
            cmd.CommandText = "SELECT * FROM TRANSFEROUT WHERE BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
        End If
        cmd.Parameters.AddWithValue("@fromDate", fromDate)
        ' The upper bound is one day past toDate, compared with "<". This keeps records made later
        ' on the to-date itself; for example, a to-date of 15th gives a bound of 16th.
        cmd.Parameters.AddWithValue("@toDate", toDate.AddDays(1))

        reader = cmd.ExecuteReader()

        cmd.Dispose()

        dgacc.Rows.Clear()

        While (reader.Read())
            ' Grid columns are: 0 View link, 1 serial number, 2 formatted bill time, 3 name, 4 the
            ' last 8 characters of TfrNumber, 5 the full TfrNumber. For example, "XY0000012345"
            ' shows as "00012345" in column 4. The full value in column 5 is what the View click
            ' uses.
            dgacc.Rows.Add("View", srno, Date.Parse(reader("BillTime")).ToString("dd-MMM-yyyy hh:mm:ss tt"), reader("Name"), Strings.Right(reader("TfrNumber").ToString(), 8), reader("TfrNumber").ToString)
            srno += 1
        End While

        reader.Close()
        conn.Close()
    End Sub

    Private Sub printer()
        Dim dt As New DataTable
        Dim conn As New SqlConnection

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"

        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim reader As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPRINT row is read. It supplies the header lines and the paper size.
        reader.Read()
        Dim headLine1 As String, headLine2 As String, headLine3 As String, headLine4 As String, headLine5 As String
        ' The five header lines are filled only when HeaderReport is 1; otherwise the report gets
        ' empty headers.
        If reader("HeaderReport") = 1 Then
            headLine1 = reader("H1").ToString
            headLine2 = reader("H2").ToString
            headLine3 = reader("H3").ToString
            headLine4 = reader("H4").ToString
            headLine5 = reader("H5").ToString
        Else
            headLine1 = ""
            headLine2 = ""
            headLine3 = ""
            headLine4 = ""
            headLine5 = ""
        End If

        Dim RepSize As String = reader("ReportSize")

        reader.Close()
        conn.Close()

        ' The report expects eleven generic string fields. Only the first five carry data here.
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
            .Columns.Add("Field9")
            .Columns.Add("Field10")
        End With

        For Each row As DataGridViewRow In dgacc.Rows
            ' Grid cells 1 to 5 (serial, time, name, short number, full number) become Field0 to
            ' Field4. The View column is skipped.
            Dim val0 As String = row.Cells(1).Value.ToString, val1 As String = row.Cells(2).Value.ToString, val2 As String = row.Cells(3).Value.ToString, val3 As String = row.Cells(4).Value.ToString, val4 As String = row.Cells(5).Value.ToString
            Dim val5 As String = "", val6 As String = "", val7 As String = "", val8 As String = "", val9 As String = ""

            ' Ten values are supplied for eleven columns, so Field10 keeps the column's default
            ' value.
            dt.Rows.Add(val0, val1, val2, val3, val4, val5, val6, val7, val8, val9)
        Next row

        Dim report As New cracc

        report.SetDataSource(dt)
        report.SetParameterValue("line1", headLine1)
        report.SetParameterValue("line2", headLine2)
        report.SetParameterValue("line3", headLine3)
        report.SetParameterValue("line4", headLine4)
        report.SetParameterValue("line5", headLine5)

        report.SetParameterValue("cur", cr)
        report.SetParameterValue("fromdate", "From Date : " + fromDate.ToString("dd MMMM yyyy"))
        report.SetParameterValue("todate", "To Date : " + toDate.ToString("dd MMMM yyyy"))
        report.SetParameterValue("BillType", lblhead.Text.Trim)
        ' The total and payment parameters are set to empty strings because this listing has no
        ' amounts.
        report.SetParameterValue("Ref", "")
        report.SetParameterValue("total", "")
        report.SetParameterValue("totvat", "")
        report.SetParameterValue("DiscAmount", "")
        report.SetParameterValue("CashTotal", "")
        report.SetParameterValue("BankTotal", "")
        report.SetParameterValue("CreditTotal", "")

        ' An A6 setting maps to the C6 envelope size. Any value not listed leaves the report's own
        ' paper size.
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
        ' The preview is modal, and PrintBill is disposed once it closes.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    Private Sub cmdprint_Click(sender As Object, e As EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub dgacc_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Users with a TransPerm of 4 or higher can see the list but cannot open entries.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transaactions.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If

        Try
            If dgacc.CurrentCell.ColumnIndex = 0 Then   'View Selected Transfer Entry...
                ' FrAcNum must be set before TransferOut is created, because it carries the
                ' selected full transfer number to that form.
                FrAcNum = dgacc.CurrentRow.Cells(5).Value.ToString
                Dim transferForm As New TransferOut
                transferForm.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' Restoring the placeholder clears the text filter, so the reload lists every record in
        ' the date range.
        txtSearchCustomer.Text = "Search..."
        IncomeDisplayer()
    End Sub

    Private Sub dtFrom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Enter in the from-date moves to the to-date. Enter there runs the query.
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged
        ' Reversed picker values are swapped rather than rejected. From 20th and to 10th gives
        ' fromDate 10th and toDate 20th. dtTo_ValueChanged applies the same rule, so either picker
        ' can change first.
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_ValueChanged(sender As Object, e As EventArgs) Handles dtTo.ValueChanged
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub cmdGen_Click(sender As Object, e As EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
    End Sub

    Private Sub txtSearchCustomer_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.GotFocus
        ' Clears the placeholder on entry so typing starts from an empty box.
        If txtSearchCustomer.Text.Trim = "Search..." Then
            txtSearchCustomer.Text = ""
        End If
    End Sub

    Private Sub txtSearchCustomer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchCustomer.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' A typed apostrophe is replaced with a backtick before it reaches the box.
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtSearchCustomer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.LostFocus
        ' Restores the placeholder when the box is left blank, which IncomeDisplayer reads as no
        ' filter.
        If txtSearchCustomer.Text.Trim = "" Then
            txtSearchCustomer.Text = "Search..."
        End If
    End Sub
End Class
