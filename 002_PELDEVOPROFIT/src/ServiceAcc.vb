' Lists service jobs billed within a chosen date range, filtered by an optional search text, in a
' grid that can be printed or opened row by row. The two date pickers feed the shared fromDate and
' toDate fields through their ValueChanged handlers, and both IncomeDisplayer and printer read
' those fields. IncomeDisplayer fills dgacc from the SERVICE table. printer copies the grid's
' visible columns into a DataTable for the report, so the grid must be filled first. Clicking a
' row's View cell hands its raw service number to the Service form through FrAcNum.
Imports System.Data.SqlClient
Public Class ServiceAcc
    ''' <summary>
    ''' Filled only by the ValueChanged handlers, which put the earlier picker value in fromDate and
    ''' the later one in toDate.
    ''' </summary>
    Dim fromDate As Date
    Dim toDate As Date
    Private Sub IncomeDaily_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e) 'Ctrl + P
        End If
    End Sub

    Private Sub about_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        dtTo.Value = Today
        ' Builds the first day of the current month as a text date and parses it with CDate under
        ' the current culture. If this changes the picker's value, dtFrom_ValueChanged refreshes
        ' fromDate and toDate before the first query.
        dtFrom.Value = CDate("1-" & MonthName(Today.Month(), False) & "-" & Year(Today))
        cmdGen_Click(sender, e)
    End Sub
    Private Sub IncomeDisplayer()
        Dim SQLconn As SqlConnection = New SqlConnection
        Dim color As Integer = 1
        SQLconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        SQLconn.Open()
        Dim Command As SqlCommand
        Dim Reader As SqlDataReader
        Command = SQLconn.CreateCommand
        ' The placeholder text "Search..." counts as no search, so the query filters on dates
        ' only.
        If txtSearchCustomer.Text.Trim <> "" And txtSearchCustomer.Text.Trim <> "Search..." Then
            Command.CommandText = "SELECT * FROM SERVICE WHERE (Name LIKE @search OR ItemName LIKE @search OR Complaint LIKE @search) AND BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
            ' The same parameter is used for the name, item and complaint columns. Wrapping it in
            ' % matches the text anywhere in each column.
            Command.Parameters.AddWithValue("@search", "%" & txtSearchCustomer.Text.Trim & "%")
        Else
            Command.CommandText = "SELECT * FROM SERVICE WHERE BillTime >=@fromDate AND BillTime <@toDate AND Present=1 ORDER BY BillTime ASC"
        End If
        Command.Parameters.AddWithValue("@fromDate", fromDate)
        ' Pairing toDate plus one day with a strict < makes the end day inclusive. With midnight
        ' picker values, a range from the 1st to the 15th selects BillTime from the 1st at 00:00
        ' up to, but not including, the 16th at 00:00.
        Command.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        Reader = Command.ExecuteReader
        Command.Dispose()
        dgacc.Rows.Clear()
        Dim svcnum As String
        Dim compdate As String
        Dim ver As DateTime
        While Reader.Read
            ' The displayed number is the Prefix followed by the last 8 characters of
            ' ServiceNumber.
            svcnum = Reader("Prefix") & Microsoft.VisualBasic.Right(Reader("ServiceNumber"), 8)
            compdate = ""
            ' The completion date is parsed only for Completed jobs; every other row shows it
            ' blank.
            If Reader("Status").ToString = "Completed" Then
                ver = DateTime.Parse(Reader("CompDate"))
                compdate = ver.ToString("dd-MMMM-yyyy hh:mm:ss tt")
            End If
            ver = DateTime.Parse(Reader("BillTime"))
            ' Column 0 holds the View link and column 1 a running serial starting at 1. Column 10
            ' keeps the raw ServiceNumber that dgacc_CellContentClick reads.
            dgacc.Rows.Add("View", color, ver.ToString("dd-MMM-yyyy hh:mm:ss tt"), Reader("Name").ToString, Reader("ContactNumber").ToString, svcnum, Reader("ItemName").ToString, Reader("Complaint").ToString, Reader("Status").ToString, compdate, Reader("ServiceNumber").ToString)
            color += 1
        End While
        Reader.Close()
        SQLconn.Close()
    End Sub
    Private Sub printer()
        Dim tis As New DataTable
        Dim SQLConn As New SqlConnection
        Dim header1, header2, header3, header4, header5 As String
        SQLConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        SQLConn.Open()
        Dim Command As SqlCommand
        Dim Reader As SqlDataReader
        Command = SQLConn.CreateCommand
        Command.CommandText = "SELECT * FROM FORMATPRINT"
        Reader = Command.ExecuteReader
        Command.Dispose()
        ' Only the first FORMATPRINT row is used, for the header lines and the paper size.
        Reader.Read()
        ' Header lines print only when HeaderReport is 1; otherwise all five are blank.
        If Reader("HeaderReport") = 1 Then
            header1 = Reader("H1").ToString
            header2 = Reader("H2").ToString
            header3 = Reader("H3").ToString
            header4 = Reader("H4").ToString
            header5 = Reader("H5").ToString
        Else
            header1 = ""
            header2 = ""
            header3 = ""
            header4 = ""
            header5 = ""
        End If
        Dim ReportSize As String = Reader("ReportSize")
        Reader.Close()
        SQLConn.Close()
        With tis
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
        End With
        ' Cells 1 to 10 map to Field0 to Field9, so the View column is left out and the serial
        ' becomes Field0.
        For Each row As DataGridViewRow In dgacc.Rows
            tis.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString, row.Cells(9).Value.ToString, row.Cells(10).Value.ToString)
        Next
        Dim print As New cracc
        print.SetDataSource(tis)
        print.SetParameterValue("line1", header1)
        print.SetParameterValue("line2", header2)
        print.SetParameterValue("line3", header3)
        print.SetParameterValue("line4", header4)
        print.SetParameterValue("line5", header5)
        print.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        ' The report prints the real end date, not the one-day-later bound used in the query.
        print.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        print.SetParameterValue("BillType", lblhead.Text.Trim)
        ' Any ReportSize not listed leaves the report's own paper size. A6 is mapped to the C6
        ' envelope size.
        If ReportSize = "A4" Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf ReportSize = "A5" Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf ReportSize = "A6" Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf ReportSize = "B5" Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf ReportSize = "Default" Then
            print.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        PrintBill.crvbill.ReportSource = print
        PrintBill.crvbill.Zoom(75)
        ' Shown modally, so PrintBill is disposed only after the user closes the preview.
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub
    Private Sub cmdprint_Click(sender As System.Object, e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    Private Sub dgacc_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' A TransPerm value of 4 or more blocks opening any transaction.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgacc.CurrentCell.ColumnIndex = 0 Then
                    ' FrAcNum must be set before the Service form is created and shown, as that
                    ' form receives the row's service number through it.
                    FrAcNum = dgacc.CurrentRow.Cells(10).Value.ToString
                    Dim Frm As New Service
                    Frm.Show()
                End If
            Catch ex As Exception
                ' Errors are reported only for data rows, so clicks on the header row pass
                ' silently.
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
            End Try
        End If
    End Sub
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' Resetting to the placeholder clears the text filter but keeps the current date range.
        txtSearchCustomer.Text = "Search..."
        IncomeDisplayer()
    End Sub
    Private Sub dtFrom_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = vbCr Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Swaps the bounds when the pickers are reversed. From the 20th to the 5th gives fromDate =
    ''' 5th and toDate = 20th.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(sender As Object, e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = vbCr Then
            ' Enter in the end-date picker runs the search, and Enter in the start-date picker
            ' only moves focus here.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    Private Sub dtTo_ValueChanged(sender As Object, e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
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
        If txtSearchCustomer.Text.Trim = "Search..." Then
            txtSearchCustomer.Text = ""
        End If
    End Sub
    Private Sub txtSearchCustomer_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchCustomer.KeyPress
        If e.KeyChar = vbCr Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' A typed apostrophe is stored as a backtick, so the search never contains an
            ' apostrophe typed from the keyboard.
            e.KeyChar = CChar("`")
        End If
    End Sub
    Private Sub txtSearchCustomer_LostFocus(sender As Object, e As System.EventArgs) Handles txtSearchCustomer.LostFocus
        ' Puts the placeholder back when the box is left empty, which IncomeDisplayer then treats
        ' as no search.
        If txtSearchCustomer.Text.Trim = "" Then
            txtSearchCustomer.Text = "Search..."
        End If
    End Sub
End Class
