' Lists transfer-in records from the TRANSFERIN table for a date range in the grid dgacc,
' optionally filtered by the search box, and can print that list as a report. The two date
' pickers' ValueChanged handlers keep fromDate and toDate in order, and both the query and the
' printout read those fields. Load sets the pickers and then runs the first query through
' cmdGen_Click. The grid's View column opens TransferIn for the clicked row. printer reads header
' and paper settings from FORMATPRINT and shows the report in the PrintBill dialog.
Imports PELDEVO_PROFIT
Imports System.Data.SqlClient
Public Class TransferInAcc
    ''' <summary>
    ''' fromDate is always the earlier of the two picker values and toDate the later, so a reversed
    ''' range still queries and prints correctly.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Passed to the report as its "cur" parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Escape closes the form, and Ctrl+P runs the same path as the Print button.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    Private Sub about_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Search mode index 0 searches name, contact number and transfer number, and this is the
    ''' default.
    ''' </summary>
    Private Sub acc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        cmbSearchFor.SelectedIndex = 0
        dtTo.Value = Today
        ' Builds a day-month-year string for the 1st of the current month, so the default range
        ' runs from the 1st up to today.
        dtFrom.Value = "1-" + MonthName(Today.Month, False) + "-" + CStr(Year(Today))
        ' Setting the picker values raises their ValueChanged handlers when the values change,
        ' which fills fromDate and toDate before this first query.
        cmdGen_Click(sender, e)
    End Sub
    Private Sub IncomeDisplayer()
        Dim ConnAcc As New SqlConnection
        Dim acc As Integer = 1
        Dim searchKey, searchString As String
        searchString = ""
        ' A blank box or the "Search..." placeholder means no text filter is applied.
        If txtSearchCustomer.Text.Trim <> "" And txtSearchCustomer.Text.Trim <> "Search..." Then
            searchKey = txtSearchCustomer.Text.Trim
        Else
            searchKey = "Search..."
        End If
        ConnAcc.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        ConnAcc.Open()
        Dim RdAcc As SqlDataReader
        Dim CmdAcc As SqlCommand
        CmdAcc = ConnAcc.CreateCommand
        If searchKey <> "Search..." Then
            ' Any search mode other than index 0 matches only the Area column.
            If cmbSearchFor.SelectedIndex = 0 Then
                searchString = "(Name LIKE @search OR ContactNumber LIKE @search OR TfrNumber LIKE @search)"
            Else
                searchString = "(Area LIKE @search)"
            End If
        End If
        If searchKey <> "Search..." Then
            CmdAcc.CommandText = "SELECT * FROM TRANSFERIN WHERE " + searchString + " AND BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
            ' The key is wrapped in % signs, so it matches anywhere in the field; "45" matches a
            ' transfer number such as "TR12345".
            CmdAcc.Parameters.AddWithValue("@search", "%" + searchKey + "%")
        Else
            CmdAcc.CommandText = "SELECT * FROM TRANSFERIN WHERE BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
        End If
        CmdAcc.Parameters.AddWithValue("@fromDate", fromDate)
        ' Adding one day with a strict < keeps the whole end day. A toDate at midnight on the 10th
        ' includes bills up to just before midnight on the 11th.
        CmdAcc.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        RdAcc = CmdAcc.ExecuteReader
        CmdAcc.Dispose()
        ' Clears the grid so each run replaces the list instead of adding to it.
        dgacc.Rows.Clear()
        While RdAcc.Read
            ' Columns are the View link text, a serial number starting at 1, the formatted bill
            ' time, the name, the last 8 characters of the transfer number, and the full transfer
            ' number. CellContentClick reads the full number from cell 5.
            dgacc.Rows.Add("View", acc, (DateTime.Parse(RdAcc("BillTime"))).ToString("dd-MMM-yyyy hh:mm:ss tt"), RdAcc("Name"), Microsoft.VisualBasic.Right(RdAcc("TfrNumber").ToString(), 8), RdAcc("TfrNumber").ToString())
            acc += 1
        End While
        RdAcc.Close()
        ConnAcc.Close()
    End Sub
    Private Sub printer()
        Dim AddTable As New DataTable
        Dim ConnPrint As New SqlConnection
        Dim line1, line2, line3, line4, line5 As String
        ConnPrint.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        ConnPrint.Open()
        Dim CmdPrint As SqlCommand
        CmdPrint = ConnPrint.CreateCommand
        CmdPrint.CommandText = "SELECT * FROM FORMATPRINT"
        Dim RdPrint As SqlDataReader
        RdPrint = CmdPrint.ExecuteReader
        CmdPrint.Dispose()
        ' Only the first FORMATPRINT row is used.
        RdPrint.Read()
        ' When HeaderReport is 1, lines H1 to H5 become the report header; otherwise the header
        ' lines are blank.
        If RdPrint("HeaderReport") = 1 Then
            line1 = RdPrint("H1").ToString()
            line2 = RdPrint("H2").ToString()
            line3 = RdPrint("H3").ToString()
            line4 = RdPrint("H4").ToString()
            line5 = RdPrint("H5").ToString()
        Else
            line1 = ""
            line2 = ""
            line3 = ""
            line4 = ""
            line5 = ""
        End If
        Dim printType As String = RdPrint("ReportSize")
        RdPrint.Close()
        ConnPrint.Close()

        ' The report table has eleven columns, but only Field0 to Field4 get values; the rest stay
        ' empty.
        With AddTable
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

        Dim SelectedRow As DataGridViewRow

        For Each SelectedRow In dgacc.Rows
            ' Cell 0, the View text, is skipped, so grid cells 1 to 5 map to Field0 to Field4.
            AddTable.Rows.Add(SelectedRow.Cells(1).Value.ToString(), SelectedRow.Cells(2).Value.ToString(), SelectedRow.Cells(3).Value.ToString(),
                              SelectedRow.Cells(4).Value.ToString(), SelectedRow.Cells(5).Value.ToString())
        Next

        Dim cryRpt As New cracc
        cryRpt.SetDataSource(AddTable)
        cryRpt.SetParameterValue("line1", line1)
        cryRpt.SetParameterValue("line2", line2)
        cryRpt.SetParameterValue("line3", line3)
        cryRpt.SetParameterValue("line4", line4)
        cryRpt.SetParameterValue("line5", line5)
        cryRpt.SetParameterValue("cur", cr)
        ' The dates are printed in the order already fixed by the ValueChanged handlers, not as
        ' typed into the pickers.
        cryRpt.SetParameterValue("fromdate", "From Date : " + fromDate.ToString("dd MMMM yyyy"))
        cryRpt.SetParameterValue("todate", "To Date : " + toDate.ToString("dd MMMM yyyy"))
        cryRpt.SetParameterValue("BillType", lblhead.Text.Trim())
        ' The total and reference parameters are set blank because this list has no amounts.
        cryRpt.SetParameterValue("Ref", "")
        cryRpt.SetParameterValue("total", "")
        cryRpt.SetParameterValue("totvat", "")
        cryRpt.SetParameterValue("DiscAmount", "")
        cryRpt.SetParameterValue("CashTotal", "")
        cryRpt.SetParameterValue("BankTotal", "")
        cryRpt.SetParameterValue("CreditTotal", "")
        ' Any ReportSize value not listed here leaves the report's own paper size unchanged.
        If printType = "A4" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf printType = "A5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf printType = "A6" Then
            ' "A6" is mapped to the envelope C6 size.
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf printType = "B5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf printType = "Default" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' PrintBill is shown modally and disposed after it closes.
        PrintBill.crvbill.ReportSource = cryRpt
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub
    Private Sub cmdprint_Click(sender As System.Object, e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    Private Sub dgacc_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Users with TransPerm of 4 or more cannot open transactions.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transaactions.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Alert")
            Exit Sub
        End If
        Try
            ' Only a click in column 0, the View column, opens the transfer. FrAcNum is set to the
            ' full number before TransferIn is created. Any exception in this block, such as one
            ' from an empty cell, ends the handler without a message.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                FrAcNum = dgacc.CurrentRow.Cells(5).Value.ToString()
                Dim opentransin As New TransferIn
                opentransin.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' Resetting the placeholder makes IncomeDisplayer run without a text filter.
        txtSearchCustomer.Text = "Search..."
        IncomeDisplayer()
    End Sub
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        ' Pressing Enter in the From picker moves focus to the To picker; Enter in the To picker
        ' runs the query.
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' Swaps the values when the range is reversed, so From 20th and To 5th give fromDate 5th
        ' and toDate 20th. dtTo_ValueChanged repeats this logic so that either picker changing
        ' keeps the pair in order.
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
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If (dtTo.Value < dtFrom.Value) Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    Private Sub cmdGen_Click(sender As System.Object, e As System.EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
    End Sub
    Private Sub txtSearchCustomer_GotFocus(sender As Object, e As System.EventArgs) Handles txtSearchCustomer.GotFocus
        ' Clears the placeholder on focus so typing starts in an empty box; LostFocus puts it back
        ' when the box is left blank.
        If txtSearchCustomer.Text.Trim = "Search..." Then
            txtSearchCustomer.Text = ""
        End If
    End Sub
    Private Sub txtSearchCustomer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchCustomer.KeyPress
        ' Pressing Enter runs the search.
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
            Exit Sub
        End If
    End Sub
    Private Sub txtSearchCustomer_LostFocus(sender As Object, e As System.EventArgs) Handles txtSearchCustomer.LostFocus
        If txtSearchCustomer.Text.Trim = "" Then
            txtSearchCustomer.Text = "Search..."
        End If
    End Sub
End Class
