' Shows a VAT-wise sales register for a date range as an MDI child form. The grid has one row per
' invoice, or one per day when grouping is on, and a footer row of column totals. The sales
' columns are built at run time: a Services column, an exempted-sales column, and a taxable-value
' and tax pair for each VAT rate found. Load sets up the footer, reads the currency label and
' fills the grid, and the date, search, refresh and generate controls all rebuild it through
' IncomeDisplayer. Printing copies the grid, its headers and the footer totals into a Crystal
' report, which relies on the InvNo column layout that IncomeDisplayer leaves behind.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class VATColSales
    ''' <summary>
    ''' Only the two date pickers' ValueChanged handlers set fromDate and toDate, and both handlers
    ''' keep fromDate no later than toDate.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency text from the first FORMAT row. It is used in the footer label, the Amount column
    ''' header and the report's cur parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Index of the hidden invoice-number column, which is always the last grid column; the Amount
    ''' column sits just before it at InvNo - 1.
    ''' </summary>
    Dim InvNo As Integer
    ''' <summary>
    ''' A single-row grid attached to dgacc. Cells 0-5 sit under the fixed columns, and the later
    ''' cells hold totals by the same column index.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form. Ctrl+P, with no other modifier, goes through the print button's
    ''' handler, so the same column-count check applies.
    ''' </summary>
    Private Sub VATColSales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Puts the window state back to Normal as the form closes.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Attaches to MDIMain here only if it is already visible; Load sets MdiParent again without
    ''' that test.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters here. The footer must exist before currncy writes its label cell, and cr must
    ''' be read before IncomeDisplayer uses it in the Amount header.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        InitializeFooter()
        currncy()
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Reads only the first FORMAT row. If the table is empty, cr stays Nothing, which VB
    ''' concatenates as empty text, so the label becomes "Total() :".
    ''' </summary>
    Private Sub currncy()
        Dim conn As New SqlClient.SqlConnection
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()
        Dim cmd = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim rd As SqlClient.SqlDataReader
        rd = cmd.ExecuteReader
        ' The reader stays usable after the command is disposed and is closed explicitly below.
        cmd.Dispose()
        If rd.Read Then
            cr = rd.Item("Currency").ToString
        End If
        rd.Close()
        conn.Close()
        ' Cell 2 sits under the invoice-number column, so the totals label appears just left of
        ' the date and name columns.
        footer.Rows(0).Cells(2).Value = "Total(" + cr + ") :"
    End Sub
    ''' <summary>
    ''' AutoCalc is off because IncomeDisplayer writes every total itself from its Tot array. The
    ''' six fixed cells start empty so only the label and totals show.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgacc)
        footer.AutoCalc = False
        footer.Font = lblDgFont.Font
        footer.ForeColor = Color.FromArgb(255, 255, 192)
        footer.DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
        footer.Rows(0).Cells(0).Value = ""
        footer.Rows(0).Cells(1).Value = ""
        footer.Rows(0).Cells(2).Value = ""
        footer.Rows(0).Cells(3).Value = ""
        footer.Rows(0).Cells(4).Value = ""
        footer.Rows(0).Cells(5).Value = ""
        footer.Height = 40
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid. The text "AllItemsList..." means no filter, numeric text matches a
    ''' name or a VAT rate, and any other text matches customer names. It first drops the dynamic
    ''' columns and probes the date range to decide which columns to add. It then runs one summary
    ''' query and merges consecutive result rows that share a TNumber into one grid row, summing
    ''' into Tot as it goes.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim conn As New SqlClient.SqlConnection
        ' Tot is indexed by grid column index and is resized once every column has been added.
        Dim Tot(20) As Double
        ' colnum starts at 5, the last fixed column (button, serial, number, date, name, TIN), and
        ' is bumped before each new column. i is the 1-based number of the next grid row, so the
        ' new row is index i-1 and the previous one is i-2.
        Dim colnum As Integer, i As Integer = 1
        colnum = 5
        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()
        Dim cmd = conn.CreateCommand
        Dim rd As SqlClient.SqlDataReader
        ' Parameters stay on cmd across every CommandText change below, so the date range is set
        ' once for all the queries. The search parameters are added later, only for the final
        ' query.
        cmd.Parameters.AddWithValue("@FromDate", fromDate.Date)
        ' Bills are taken when BillTime >= the From day and BillTime < the day after the To day.
        cmd.Parameters.AddWithValue("@ToDate", toDate.Date.AddDays(1))
        'Add Column
        cmd.CommandText = "SELECT I.VATPercent AS VATPercent FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.VATPercent=0 AND I.UnitValue=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        ' Service lines are items with a VAT rate of 0 and a UnitValue of 0. GROUP BY on a single
        ' rate gives at most one row, so reading one row is enough to decide on the column.
        rd = cmd.ExecuteReader
        cmd.Dispose()
        ' Removes columns from index 6 onward so a refill starts again from the six fixed columns.
        ' Footer columns are then addressed by the same indexes as the grid.
        Do While dgacc.Columns.Count > 6
            dgacc.Columns.RemoveAt(6)
        Loop
        If rd.Read Then
            colnum = colnum + 1
            dgacc.Columns.Add("ColumnServ", "Services")
            dgacc.Columns.Item(colnum).Width = 80
            dgacc.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns.Item(colnum).Width = 80
            footer.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        rd.Close()

        cmd.CommandText = "SELECT I.VATPercent AS VATPercent FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.VATPercent=0 AND I.UnitValue!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        ' Exempted sales are items with a VAT rate of 0 and a non-zero UnitValue, which get their
        ' own column when any exist in the range.
        rd = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read Then
            colnum = colnum + 1
            dgacc.Columns.Add("ColumnVatRate0", "Sales Exempted")
            dgacc.Columns.Item(colnum).Width = 80
            dgacc.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns.Item(colnum).Width = 80
            footer.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        rd.Close()

        cmd.CommandText = "SELECT I.VATPercent AS VATPercent FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.VATPercent!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent ASC"
        ' Each distinct non-zero rate, in ascending order, adds a taxable-value column and a tax
        ' column. Their names embed the rate exactly as the reader formats it, and the merge code
        ' later builds the same names. Example: with services, exempted sales and rates 5 and
        ' 12.5, columns 6 and 7 are Services and Exempted, 8-9 are 5%, 10-11 are 12.5%, 12 is
        ' Amount and 13 is InvNum.
        rd = cmd.ExecuteReader
        cmd.Dispose()
        Do While rd.Read
            colnum = colnum + 1
            dgacc.Columns.Add("ColumnVatRate" & rd.Item("VATPercent"), "Sales @ " & rd.Item("VATPercent") & "%")
            dgacc.Columns.Item(colnum).Width = 80
            dgacc.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns.Item(colnum).Width = 80
            footer.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            colnum = colnum + 1
            dgacc.Columns.Add("ColumnVatAmount" & rd.Item("VATPercent"), "Tax O/P - " & rd.Item("VATPercent") & "%")
            dgacc.Columns.Item(colnum).Width = 80
            dgacc.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            footer.Columns.Item(colnum).Width = 80
            footer.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Loop
        rd.Close()
        ' The Amount column is always added, even when the range has no sales.
        colnum = colnum + 1
        dgacc.Columns.Add("ColumnAmount", "Amount(" + cr + ")")
        dgacc.Columns.Item(colnum).Width = 80
        dgacc.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        footer.Columns.Item(colnum).Width = 80
        footer.Columns.Item(colnum).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        colnum = colnum + 1
        dgacc.Columns.Add("ColumnInvNum", "InvNumber")
        dgacc.Columns.Item(colnum).Visible = False
        footer.Columns.Item(colnum).Visible = False
        ' The hidden column holds the full TNumber of each grid row. The merge test and the
        ' invoice view both read it by this index.
        InvNo = colnum
        ' ReDim without Preserve gives a fresh zeroed array sized to index InvNo, so each refill
        ' totals from zero with a slot for every column index.
        ReDim Tot(InvNo)

        ' In grouped mode TNumber is the bill date, so every invoice on the same day merges into
        ' one grid row. Name and TIN are fixed values, and ordering by date keeps each day's rows
        ' together.
        If chkGroup.Checked = True Then
            cmd.CommandText = "SELECT CONVERT(DATE,T.BillTime) AS TNumber, CONVERT(DATE,T.BillTime) AS BillTime, 'Sundry Customer' AS Name, '-' AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY CONVERT(DATE,T.BillTime), T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY CONVERT(DATE,T.BillTime) ASC"
        ElseIf ItemName <> "AllItemsList..." Then
            ' A numeric search such as 5 matches invoices whose name contains "5" or items at the
            ' 5% rate. For an invoice whose name does not match, only its items at that rate are
            ' summed.
            If IsNumeric(ItemName) = True Then
                cmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND (T.Name LIKE '%' + @ItemName + '%' OR I.VATPercent=@VatPercent) GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.BillNumber ASC"
                cmd.Parameters.AddWithValue("@ItemName", ItemName)
                cmd.Parameters.AddWithValue("@VatPercent", CDbl(ItemName))
            Else
                cmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.Name LIKE '%' + @ItemName + '%' GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.BillNumber ASC"
                cmd.Parameters.AddWithValue("@ItemName", ItemName)
            End If
        Else
            ' Without a filter, each result row is one invoice's total for one rate and
            ' goods/services flag, ordered by bill number so rows of the same invoice are
            ' consecutive.
            cmd.CommandText = "SELECT T.BillNumber AS TNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.BillNumber ASC"
        End If
        rd = cmd.ExecuteReader
        cmd.Dispose()
        ' Clearing the grid rows only after the query runs means the grid is emptied just before
        ' refilling.
        dgacc.Rows.Clear()

        Dim grpNum As String
        grpNum = ""

        ' Each result row either adds to the previous grid row, when it has the same TNumber, or
        ' starts a new row. This relies on the ORDER BY keeping each invoice's or day's rows
        ' consecutive.
        Do While rd.Read
            If dgacc.Rows.Count > 0 Then
                'same Row
                If dgacc.Rows(i - 2).Cells(InvNo).Value.ToString = rd.Item("TNumber").ToString Then

                    ' A VAT rate of 0 splits on the 0/1 UnitValue flag from the query: 0 goes to
                    ' Services and 1 goes to Sales Exempted.
                    If rd.Item("VATPercent") = 0 Then
                        If rd.Item("UnitValue") = 0 Then
                            ' Cells hold formatted text with thousands separators, so commas are
                            ' stripped before Val. Val("1,250.00") would stop at the comma and
                            ' give 1, while "1250.00" gives 1250. Tot adds the raw numbers
                            ' instead, so it never re-parses text.
                            dgacc.Rows(i - 2).Cells("ColumnServ").Value = FormatNumber(Val(dgacc.Rows(i - 2).Cells("ColumnServ").Value.ToString.Replace(",", "")) + Val(rd.Item("Rate")), 2)
                            Tot(dgacc.Columns("ColumnServ").Index) = Tot(dgacc.Columns("ColumnServ").Index) + rd.Item("Rate")
                        Else
                            dgacc.Rows(i - 2).Cells("ColumnVatRate0").Value = FormatNumber(Val(dgacc.Rows(i - 2).Cells("ColumnVatRate0").Value.ToString.Replace(",", "")) + Val(rd.Item("Rate")), 2)
                            Tot(dgacc.Columns("ColumnVatRate0").Index) = Tot(dgacc.Columns("ColumnVatRate0").Index) + rd.Item("Rate")
                        End If
                    Else
                        '' FOR VATable
                        dgacc.Rows(i - 2).Cells("ColumnVatRate" & rd.Item("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(i - 2).Cells("ColumnVatRate" & rd.Item("VATPercent")).Value.ToString.Replace(",", "")) + Val(rd.Item("Rate")), 2)
                        Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) + rd.Item("Rate")
                        dgacc.Rows(i - 2).Cells("ColumnVatAmount" & rd.Item("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(i - 2).Cells("ColumnVatAmount" & rd.Item("VATPercent")).Value.ToString.Replace(",", "")) + Val(rd.Item("VatAmount")), 2)
                        Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) + rd.Item("VATAmount")
                    End If

                    ' The Amount column adds up the invoice total across all of that invoice's
                    ' rate rows.
                    dgacc.Rows(i - 2).Cells(InvNo - 1).Value = FormatNumber(Val(rd.Item("Amount")) + Val(dgacc.Rows(i - 2).Cells(InvNo - 1).Value.ToString.Replace(",", "")), 2)
                    Tot(InvNo - 1) = Tot(InvNo - 1) + rd.Item("Amount")

                Else
                    '' FOR re-Entry
                    If chkGroup.Checked = True Then
                        ' In grouped mode the number cell shows "-", which the invoice-view
                        ' handler uses to refuse opening an invoice.
                        grpNum = "-"
                    Else
                        ' Shows only the last 8 characters of the bill number; a shorter number is
                        ' shown whole. The full number goes into the hidden column.
                        grpNum = Microsoft.VisualBasic.Right(rd.Item("TNumber").ToString, 8)
                    End If
                    ' Fills cells 0-5: the button text "View", the serial number i, the short
                    ' number, the date as dd-MMM-yyyy, the name and the TIN.
                    dgacc.Rows.Add("View", i, grpNum, DateTime.Parse(rd.Item("BillTime").ToString).ToString("dd-MMM-yyyy"), rd.Item("Name").ToString, rd.Item("TIN").ToString)
                    ' Blanks the dynamic sales and tax cells so that a later merge into them reads
                    ' "" instead of Nothing, and Val("") gives 0. The Amount cell is set directly
                    ' below.
                    For c As Integer = 6 To InvNo - 2
                        dgacc.Rows(i - 1).Cells(c).Value = ""
                    Next c

                    If rd.Item("VATPercent") = 0 Then
                        If rd.Item("UnitValue") = 0 Then
                            dgacc.Rows(i - 1).Cells("ColumnServ").Value = FormatNumber(Val(rd.Item("Rate")), 2)
                            Tot(dgacc.Columns("ColumnServ").Index) = Tot(dgacc.Columns("ColumnServ").Index) + rd.Item("Rate")
                        Else
                            dgacc.Rows(i - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(rd.Item("Rate")), 2)
                            Tot(dgacc.Columns("ColumnVatRate0").Index) = Tot(dgacc.Columns("ColumnVatRate0").Index) + rd.Item("Rate")
                        End If
                    Else
                        '' FOR VATable
                        dgacc.Rows(i - 1).Cells("ColumnVatRate" & rd.Item("VATPercent")).Value = FormatNumber(Val(rd.Item("Rate")), 2)
                        Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) + rd.Item("Rate")
                        dgacc.Rows(i - 1).Cells("ColumnVatAmount" & rd.Item("VATPercent")).Value = FormatNumber(Val(rd.Item("VatAmount")), 2)
                        Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) + rd.Item("VATAmount")
                    End If

                    dgacc.Rows(i - 1).Cells(InvNo - 1).Value = FormatNumber(Val(rd.Item("Amount")), 2)
                    Tot(InvNo - 1) = Tot(InvNo - 1) + rd.Item("Amount")
                    dgacc.Rows(i - 1).Cells(InvNo).Value = rd.Item("TNumber")
                    ' i advances only when a new grid row is added, so merged result rows do not
                    ' change the row indexes.
                    i = i + 1
                End If
            Else
                ' The first result row always starts a new grid row. This branch repeats the
                ' new-row steps above.
                If chkGroup.Checked = True Then
                    grpNum = "-"
                Else
                    grpNum = Microsoft.VisualBasic.Right(rd.Item("TNumber").ToString, 8)
                End If
                dgacc.Rows.Add("View", i, grpNum, DateTime.Parse(rd.Item("BillTime").ToString).ToString("dd-MMM-yyyy"), rd.Item("Name").ToString, rd.Item("TIN").ToString)
                For c As Integer = 6 To InvNo - 2
                    dgacc.Rows(i - 1).Cells(c).Value = ""
                Next c

                If rd.Item("VATPercent") = 0 Then
                    If rd.Item("UnitValue") = 0 Then
                        dgacc.Rows(i - 1).Cells("ColumnServ").Value = FormatNumber(Val(rd.Item("Rate")), 2)
                        Tot(dgacc.Columns("ColumnServ").Index) = Tot(dgacc.Columns("ColumnServ").Index) + rd.Item("Rate")
                    Else
                        dgacc.Rows(i - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(rd.Item("Rate")), 2)
                        Tot(dgacc.Columns("ColumnVatRate0").Index) = Tot(dgacc.Columns("ColumnVatRate0").Index) + rd.Item("Rate")
                    End If
                Else
                    '' FOR VATable
                    dgacc.Rows(i - 1).Cells("ColumnVatRate" & rd.Item("VATPercent")).Value = FormatNumber(Val(rd.Item("Rate")), 2)
                    Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatRate" & rd.Item("VATPercent")).Index) + rd.Item("Rate")
                    dgacc.Rows(i - 1).Cells("ColumnVatAmount" & rd.Item("VATPercent")).Value = FormatNumber(Val(rd.Item("VatAmount")), 2)
                    Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) = Tot(dgacc.Columns("ColumnVatAmount" & rd.Item("VATPercent")).Index) + rd.Item("VATAmount")
                End If

                dgacc.Rows(i - 1).Cells(InvNo - 1).Value = FormatNumber(Val(rd.Item("Amount")), 2)
                Tot(InvNo - 1) = Tot(InvNo - 1) + rd.Item("Amount")
                dgacc.Rows(i - 1).Cells(InvNo).Value = rd.Item("TNumber")
                i = i + 1
            End If

        Loop
        ' Writes the totals for every visible sales, tax and Amount column. The hidden InvNum
        ' column gets no total.
        For c As Integer = 6 To InvNo - 1
            footer.Rows(0).Cells(c).Value = FormatNumber(Tot(c), 2)
            footer.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Next
        footer.Columns(InvNo).Visible = False
        rd.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Reads the first FORMATPRINT row for up to five header lines, used only when HeaderReport is
    ''' 1, and for the paper size. It copies each grid row into a 14-column DataTable, then sets the
    ''' report parameters for dynamic column titles and totals before showing the report in
    ''' PrintBill.
    ''' </summary>
    Private Sub printer()
        Dim dtr As SqlClient.SqlDataReader

        Dim rptDoc As ReportDocument
        Dim conn As New SqlClient.SqlConnection
        Dim dt As New DataTable
        Dim pgSize As String
        Dim h1, h2, h3, h4, h5 As String

        conn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        conn.Open()
        Dim cmd = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        dtr = cmd.ExecuteReader
        cmd.Dispose()

        dtr.Read()
        If dtr.Item("HeaderReport") = 1 Then
            h1 = dtr.Item("H1").ToString
            h2 = dtr.Item("H2").ToString
            h3 = dtr.Item("H3").ToString
            h4 = dtr.Item("H4").ToString
            h5 = dtr.Item("H5").ToString
        Else
            h1 = ""
            h2 = ""
            h3 = ""
            h4 = ""
            h5 = ""
        End If
        pgSize = dtr.Item("ReportSize")
        dtr.Close()
        conn.Close()

        With dt
            .Columns.Add("Col0")
            .Columns.Add("Col1")
            .Columns.Add("Col2")
            .Columns.Add("Col3")
            .Columns.Add("Col4")
            .Columns.Add("Col5")
            .Columns.Add("Col6")
            .Columns.Add("Col7")
            .Columns.Add("Col8")
            .Columns.Add("Col9")
            .Columns.Add("Col10")
            .Columns.Add("Col11")
            .Columns.Add("Col12")
            .Columns.Add("Col13")
        End With
        ' For a grid with N columns, cells 1 to N-2 are copied, skipping the View button and the
        ' hidden InvNum. Commas are removed from cell 6 onward so numbers reach the report
        ' unformatted. Example: N = 10 copies cells 1-8 into Col0-Col7.
        For Each row As DataGridViewRow In dgacc.Rows
            ' Rows with nothing in cell 0 are skipped, so only rows added by IncomeDisplayer are
            ' printed.
            If Not IsNothing(row.Cells(0).Value) Then
                If dgacc.Columns.Count = 8 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 9 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 10 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 11 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 12 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""), row.Cells(10).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 13 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""), row.Cells(10).Value.ToString.Replace(",", ""), row.Cells(11).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 14 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""), row.Cells(10).Value.ToString.Replace(",", ""), row.Cells(11).Value.ToString.Replace(",", ""), row.Cells(12).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 15 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""), row.Cells(10).Value.ToString.Replace(",", ""), row.Cells(11).Value.ToString.Replace(",", ""), row.Cells(12).Value.ToString.Replace(",", ""), row.Cells(13).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 16 Then
                    dt.Rows.Add(row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString.Replace(",", ""), row.Cells(7).Value.ToString.Replace(",", ""), row.Cells(8).Value.ToString.Replace(",", ""), row.Cells(9).Value.ToString.Replace(",", ""), row.Cells(10).Value.ToString.Replace(",", ""), row.Cells(11).Value.ToString.Replace(",", ""), row.Cells(12).Value.ToString.Replace(",", ""), row.Cells(13).Value.ToString.Replace(",", ""), row.Cells(14).Value.ToString.Replace(",", ""))
                End If
            End If
        Next

        rptDoc = New crVATCol
        rptDoc.SetDataSource(dt)
        rptDoc.SetParameterValue("line1", h1)
        rptDoc.SetParameterValue("line2", h2)
        rptDoc.SetParameterValue("line3", h3)
        rptDoc.SetParameterValue("line4", h4)
        rptDoc.SetParameterValue("line5", h5)
        rptDoc.SetParameterValue("cur", cr)
        rptDoc.SetParameterValue("fromdate", "From Date : " + fromDate.ToString("dd MMMM yyyy"))
        rptDoc.SetParameterValue("todate", "To Date : " + toDate.ToString("dd MMMM yyyy"))

        rptDoc.SetParameterValue("InvoiceEntry", "Invoice No.")
        rptDoc.SetParameterValue("BillType", lblhead.Text.Trim)
        ' Maps grid columns 6 to Count-2 onto VatCol and TotCol slots numbered from 1. Example:
        ' Count = 10 gives g = 8, 9, 10, which fills VatCol1-3 from columns 6-8, and footer totals
        ' are passed without commas.
        For g As Integer = 8 To dgacc.Columns.Count
            rptDoc.SetParameterValue("VatCol" & g - 7, dgacc.Columns(g - 2).HeaderText)
            rptDoc.SetParameterValue("TotCol" & g - 7, footer.Rows(0).Cells(g - 2).Value.ToString.Replace(",", ""))
        Next
        ' Fills every remaining slot up to VatCol9 and TotCol9 with empty text, so each report
        ' parameter gets a value.
        For g As Integer = (dgacc.Columns.Count) + 1 To 16
            rptDoc.SetParameterValue("VatCol" & g - 7, "")
            rptDoc.SetParameterValue("TotCol" & g - 7, "")
        Next
        ' "A6" maps to the C6 envelope size. Any value not listed leaves the report's own paper
        ' size.
        If pgSize = "A4" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf pgSize = "A5" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf pgSize = "A6" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf pgSize = "B5" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf pgSize = "Default" Then
            rptDoc.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' ShowDialog blocks until the preview closes, and only then are the dialog and the report
        ' released.
        PrintBill.crvbill.ReportSource = rptDoc
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        rptDoc.Close()
        rptDoc.Dispose()
    End Sub
    ''' <summary>
    ''' 16 columns is the most the report can take: the grid's cells 1-14 fill Col0-Col13 exactly,
    ''' and columns 6-14 fill VatCol1-VatCol9.
    ''' </summary>
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' Printing is allowed only when the grid has at most 16 columns.
        If dgacc.Columns.Count <= 16 Then
            printer()
        Else
            MsgBox("Report cannot be printed as it exceeds the column counts.", MsgBoxStyle.Exclamation, "Alert")
        End If
    End Sub
    ''' <summary>
    ''' Resets the search box to its placeholder and reloads without a filter for the current date
    ''' range.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Enter in the From picker moves focus to the To picker instead of being handled by the
    ''' control.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Either order of picker values gives fromDate no later than toDate. Example: From on the 10th
    ''' and To on the 5th give fromDate the 5th and toDate the 10th. IncomeDisplayer uses only the
    ''' date parts.
    ''' </summary>
    Private Sub dtFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    ''' <summary>
    ''' Enter in the To picker regenerates the report, just like the Generate button.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same ordering rule as the From picker, so changing either picker keeps the range valid.
    ''' </summary>
    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub
    ''' <summary>
    ''' Clears the "Search..." placeholder on focus so the user types into an empty box.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter runs the search, and an empty box or the placeholder falls back to the unfiltered
    ''' list. Square brackets, which SQL Server LIKE treats as character-set delimiters, are refused
    ''' with a beep. An apostrophe is turned into a backtick.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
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
    ''' <summary>
    ''' Puts the placeholder back when the box is left empty, which the Enter handler treats as no
    ''' filter.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub
    ''' <summary>
    ''' Generate reloads the unfiltered list for the chosen dates, like Refresh.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' TransPerm values 1, 3, 5 and 7 block viewing. Otherwise a click on the View cell of a filled
    ''' row passes the full bill number from the hidden column through the shared FrAcNum variable,
    ''' then opens InvoiceTax without blocking this form. Grouped rows, marked "-", are refused.
    ''' </summary>
    Private Sub dgacc_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view Invoice.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                ' An exception on a row is shown in a message box; a header click (RowIndex -1) stays silent.
                If dgacc.CurrentCell.ColumnIndex = 0 And Not IsNothing(dgacc.CurrentRow.Cells(0).Value) Then
                    If dgacc.CurrentRow.Cells(2).Value.ToString <> "-" Then
                        FrAcNum = dgacc.CurrentRow.Cells(InvNo).Value.ToString
                        Dim VInvoice As InvoiceTax
                        VInvoice = New InvoiceTax
                        VInvoice.Show()
                    Else
                        MsgBox("You cannot view any Invoices when 'Group Date' Option is on.", MsgBoxStyle.Exclamation, "Alert")
                    End If
                End If
            Catch ex As Exception
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
            End Try
        End If
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
    Private Sub cmdExport_Click(sender As System.Object, e As System.EventArgs)
        Dim expfrmt As New ExcelFormatOptions
    End Sub
End Class
