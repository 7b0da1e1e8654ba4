' Lists production records whose BillTime falls in a chosen date range, optionally filtered by a
' search text and optionally summed per item and batch, and prints that list through a Crystal
' report. The range is held in fromDate and toDate, which the two date pickers' ValueChanged
' handlers keep in order. QtyDecimal is read once on load and sets the decimals of every quantity
' shown. IncomeDisplayer fills the dgacc grid. printer then copies that grid, not the database,
' into the report, so the printout matches whatever was last generated.
Imports System.Data.SqlClient

Public Class ProductionAcc

    ''' <summary>
    ''' Inclusive start and end days of the range; fromDate is never later than toDate once either
    ''' picker has changed.
    ''' </summary>
    Dim fromDate As DateTime
    Dim toDate As DateTime
    ''' <summary>
    ''' Number of decimals used for each row's quantity; stays 0 if the FORMAT table has no row.
    ''' </summary>
    Dim QtyDecimal As Integer

    ''' <summary>
    ''' Esc closes the form and Ctrl+P prints the grid as it is currently shown.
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
    ''' currncy runs before the first generate so that the initial rows are already formatted with
    ''' QtyDecimal. Setting the pickers fires their ValueChanged handlers, which fill fromDate and
    ''' toDate before cmdGen_Click queries with them.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        currncy()
        dtTo.Value = Today
        ' Builds the first day of the current month as text, e.g. "1-March-2024", which is
        ' converted to a date when assigned to the picker.
        dtFrom.Value = "1-" & MonthName(Today.Month) & "-" & Year(Today)
        cmdGen_Click(sender, e)
    End Sub

    Private Sub currncy()

        'RETRIEVE DEFAULT CURRENCY
        Dim connection = New SqlConnection
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        connection.Open()
        Dim command As SqlCommand = connection.CreateCommand
        command.CommandText = "SELECT * FROM FORMAT"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        If reader.Read Then
            ' Only the first row of FORMAT is used; its text value is converted implicitly to the
            ' Integer field.
            QtyDecimal = reader.Item("QtyDecimal").ToString
        End If
        reader.Close()
        connection.Close()

    End Sub

    Private Sub IncomeDisplayer()
        Dim connection = New SqlConnection
        ' Running row number shown in grid column 1, starting at 1.
        Dim count = 1
        Dim command As SqlCommand
        Dim reader As SqlDataReader
        Dim qty As Double
        Dim query1 As String
        qty = 0

        query1 = ""
        ' The placeholder "Search..." counts as an empty search, so the refresh button can reset
        ' the filter by restoring it.
        If txtSearchCustomer.Text.Trim <> "" And txtSearchCustomer.Text.Trim <> "Search..." Then
            ' A row matches when any of the three columns does. Name matches anywhere, while
            ' ItemCode and ItemSpec have no wildcards added, so they must match in full unless the
            ' user types % or _.
            query1 = " AND (ItemCode LIKE @search OR Name LIKE '%' + @search + '%' OR ItemSpec LIKE @search)"
        End If

        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        connection.Open()
        command = connection.CreateCommand
        command.Parameters.AddWithValue("@fromDate", fromDate)
        ' Adding one day with a strict less-than includes the whole last day: a toDate of 15 March
        ' at midnight matches times up to but not including 16 March 00:00.
        command.Parameters.AddWithValue("@toDate", toDate.AddDays(1))
        If query1 <> "" Then
            ' The search text is passed as a parameter, not spliced into the SQL, so only the LIKE
            ' pattern characters affect matching.
            command.Parameters.AddWithValue("@search", txtSearchCustomer.Text.Trim)
        End If
        If chkGroup.Checked = False Then
            ' Ungrouped mode returns one row per production entry in time order, including
            ' Completion, which drives the row colour below.
            command.CommandText = "SELECT ProNumber AS BillNumber, BillTime, Prefix, ItemCode, Name, ItemSpec, Batch, Qty, Unit, ProductionStatus, Completion FROM PRODUCTION WHERE BillTime >= @fromDate AND BillTime < @toDate" + query1 + " AND Present=1 ORDER BY BillTime ASC"
        Else
            If query1 <> "" Then
                ' Grouped mode sums Qty per ItemCode, Name, ItemSpec and Batch, so bill, time,
                ' unit and status have no single value and are shown as "-".
                command.CommandText = "SELECT ItemCode, Name, ItemSpec, Batch, ISNULL(SUM(Qty),0) AS Qty FROM PRODUCTION WHERE BillTime >= @fromDate AND BillTime < @toDate" + query1 & " AND Present=1 GROUP BY ItemCode, Name, ItemSpec, Batch ORDER BY Name ASC"
            Else
                command.CommandText = "SELECT ItemCode, Name, ItemSpec, Batch, ISNULL(SUM(Qty),0) AS Qty FROM PRODUCTION WHERE BillTime >= @fromDate AND BillTime < @toDate AND Present=1 GROUP BY ItemCode, Name, ItemSpec, Batch ORDER BY Name ASC"
            End If
        End If

        reader = command.ExecuteReader
        command.Dispose()
        ' Clearing before reading means each generate replaces the grid rather than appending to
        ' it.
        dgacc.Rows.Clear()
        Dim PartyAc As String

        Dim colorE As Integer
        Dim colorC As Integer
        Do While reader.Read

            If chkGroup.Checked = False Then
                ' Shown reference is the prefix plus the last eight characters of the bill number.
                ' For example "PR" with "000000012345" gives "PR00012345", and a number shorter
                ' than eight characters is kept whole.
                PartyAc = reader.Item("Prefix") & Strings.Right(reader("BillNumber"), 8)
                ' Column 11 keeps the full bill number hidden from the reference format;
                ' dgacc_CellContentClick reads it to open the entry.
                dgacc.Rows.Add("View", count, DateTime.Parse(reader.Item("BillTime")).ToString("dd-MMM-yyyy hh:mm:ss tt"), PartyAc, reader.Item("ItemCode"), reader.Item("Name"), reader.Item("ItemSpec"), reader.Item("Batch"), FormatNumber(reader.Item("Qty"), QtyDecimal), reader.Item("Unit"), reader("ProductionStatus").ToString, reader("BillNumber").ToString)

                ' Columns 0 to 11 are every column filled by Rows.Add, so the whole row is
                ' coloured green when complete and coral otherwise.
                If reader.Item("Completion") = True Then
                    For colorE = 0 To 11
                        dgacc.Rows(dgacc.Rows.Count - 1).Cells(colorE).Style.BackColor = Color.DarkSeaGreen
                    Next
                Else
                    For colorC = 0 To 11
                        dgacc.Rows(dgacc.Rows.Count - 1).Cells(colorC).Style.BackColor = Color.Coral
                    Next
                End If
            Else
                ' Columns 2, 3, 9, 10 and 11 are "-" in grouped rows; the "-" in column 11 is what
                ' blocks opening an entry.
                dgacc.Rows.Add("View", count, "-", "-", reader.Item("ItemCode"), reader.Item("Name"), reader.Item("ItemSpec"), reader.Item("Batch"), FormatNumber(reader.Item("Qty"), QtyDecimal), "-", "-", "-")
            End If
            ' The total adds the raw quantities, not the rounded text, and is then shown with two
            ' decimals regardless of QtyDecimal.
            qty = qty + reader.Item("Qty")

            count = count + 1

        Loop
        reader.Close()
        connection.Close()
        lblTotQty.Text = FormatNumber(qty, 2)

    End Sub

    Private Sub printer()

        Dim data As New DataTable
        Dim connection = New SqlConnection
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        connection.Open()
        Dim command As SqlCommand = connection.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPRINT"
        Dim reader As SqlDataReader = command.ExecuteReader
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim line4 As String
        Dim line5 As String
        command.Dispose()
        ' Only the first FORMATPRINT row is read; header lines are filled only when HeaderReport
        ' is 1, else blank.
        reader.Read()
        If reader.Item("HeaderReport") = 1 Then
            line1 = reader.Item("H1").ToString
            line2 = reader.Item("H2").ToString
            line3 = reader.Item("H3").ToString
            line4 = reader.Item("H4").ToString
            line5 = reader.Item("H5").ToString
        Else
            line1 = ""
            line2 = ""
            line3 = ""
            line4 = ""
            line5 = ""
        End If
        Dim reportSize As String
        reportSize = reader.Item("ReportSize")
        reader.Close()
        connection.Close()

        With data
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

        ' Copies grid columns 1 to 11 into Field0 to Field10, skipping the "View" button column 0.
        For Each R As DataGridViewRow In dgacc.Rows
            data.Rows.Add(R.Cells(1).Value.ToString, R.Cells(2).Value.ToString, R.Cells(3).Value.ToString, R.Cells(4).Value.ToString, R.Cells(5).Value.ToString, R.Cells(6).Value.ToString, R.Cells(7).Value.ToString, R.Cells(8).Value.ToString, R.Cells(9).Value.ToString, R.Cells(10).Value.ToString, R.Cells(11).Value.ToString)
        Next

        Dim crReport As New cracc
        crReport.SetDataSource(data)
        crReport.SetParameterValue("line1", line1)
        crReport.SetParameterValue("line2", line2)
        crReport.SetParameterValue("line3", line3)
        crReport.SetParameterValue("line4", line4)
        crReport.SetParameterValue("line5", line5)
        crReport.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        crReport.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        crReport.SetParameterValue("BillType", lblhead.Text.Trim)
        ' Maps the stored size name to a Crystal paper size; "A6" uses the envelope C6 size, and
        ' any other name leaves the report's own setting unchanged.
        If reportSize = "A4" Then
            crReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf reportSize = "A5" Then
            crReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf reportSize = "A6" Then
            crReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf reportSize = "B5" Then
            crReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf reportSize = "Default" Then
            crReport.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize

        End If
        PrintBill.crvbill.ReportSource = crReport
        PrintBill.crvbill.Zoom(75)
        ' Shown modally, so the report viewer is disposed only after the user closes it.
        PrintBill.ShowDialog()
        PrintBill.Dispose()

    End Sub

    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        ' Users whose TransPerm is 1, 3, 5 or 7 may list entries but not open them.
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view invoice.", vbExclamation, "Alert")
        Else
            Try
                ' Only a click in column 0, the "View" cell, opens an entry; clicks elsewhere do
                ' nothing.
                If dgacc.CurrentCell.ColumnIndex = 0 Then
                    If dgacc.CurrentRow.Cells(11).Value.ToString <> "-" Then
                        ' FrAcNum is set to the full bill number before the Production form is
                        ' created and shown.
                        FrAcNum = dgacc.CurrentRow.Cells(11).Value.ToString
                        Dim pop As New Production
                        pop.Show()
                    Else
                        MsgBox("You cannot view any Entries when 'Group Party' is on.", vbExclamation, "Alert")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Restoring the placeholder removes the search filter before regenerating.
        txtSearchCustomer.Text = "Search..."
        IncomeDisplayer()
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' Keeps the range ordered whichever picker the user moves: picking from 20 May and to 10
        ' May gives fromDate 10 May and toDate 20 May.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            ' Enter in the end-date picker regenerates straight away, without leaving the field.
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same ordering rule as dtFrom_ValueChanged, so both handlers leave fromDate and toDate in the
    ''' same state.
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

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        IncomeDisplayer()
    End Sub

    Private Sub txtSearchCustomer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.GotFocus
        ' Clears the placeholder on entry so the user does not type after "Search...".
        If txtSearchCustomer.Text.Trim = "Search..." Then
            txtSearchCustomer.Text = ""
        End If
    End Sub

    Private Sub txtSearchCustomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchCustomer.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' A typed apostrophe is stored as a backtick, so apostrophes never reach the search
            ' text.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearchCustomer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCustomer.LostFocus
        ' Puts the placeholder back when the box is left empty; IncomeDisplayer treats it as no
        ' filter.
        If txtSearchCustomer.Text.Trim = "" Then
            txtSearchCustomer.Text = "Search..."
        End If
    End Sub
End Class
