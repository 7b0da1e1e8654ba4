' Shows closing stock per item and batch as of the date in dtTo, values it with tax, and prints it
' through a Crystal report. It runs as an MDI child form. On load it reads display settings from
' the FORMAT table, builds the grid footer and fills the grid with every item. The refresh,
' generate and search controls refill the grid through StockDisplayer. StockDisplayer writes rows
' to dgStock and column totals to the footer's single row, and printer later copies both into the
' report, so the footer must exist before the first fill. The quantity decimals, currency text and
' VAT methods read at load are shared by all of these steps.
Imports System.Windows
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class StockClosing
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Decimal places for quantities, read from FORMAT and used for every quantity cell and the
    ''' footer quantity total.
    ''' </summary>
    Dim QtyDecimal As Integer
    ''' <summary>
    ''' Method names read from FORMAT; StockDisplayer treats "Inclusive" and "COT" specially, and
    ''' any other value adds tax on top of the rate.
    ''' </summary>
    Dim InputVATMethod, OutputVATMethod As String
    ''' <summary>
    ''' Currency text from FORMAT, appended to the money column headers and passed to the report as
    ''' the cur parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' One-row totals strip under dgStock: created once in InitializeFooter, written by
    ''' StockDisplayer and read by printer for the report totals.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form; Ctrl+P takes the same path as the print button. Modifiers is
    ''' compared for equality, so Ctrl+Shift+P does not print.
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
    ''' Order matters here. currncy loads QtyDecimal and creates the footer, and StockDisplayer then
    ''' writes totals into that footer, so the calls cannot be swapped. MdiParent is set again here
    ''' whether or not MDIMain was visible at construction.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        ' Today is a midnight value, so with the one-day offset the queries add to @ToDate,
        ' everything dated today is included.
        dtTo.Value = Today
        ' The sentinel "AllItemsList..." selects the unfiltered query; any other string becomes
        ' the search term.
        StockDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Reads only the first row of FORMAT. If the table has no row, Read returns False and the Item
    ''' calls that follow throw, so the form needs that row to open. DBNull in these columns cannot
    ''' convert to the typed fields either.
    ''' </summary>
    Private Sub currncy()
        Dim con As SqlConnection = New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourDbPasswordHere'"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        command.CommandText = "SELECT * FROM FORMAT"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        reader.Read()
        QtyDecimal = reader.Item("QtyDecimal")
        cr = reader.Item("Currency")
        InputVATMethod = reader.Item("InputVATMethod")
        OutputVATMethod = reader.Item("OutputVATMethod")
        reader.Close()
        con.Close()
        ' Columns 5, 6, 8, 10 and 11 are the money columns. The currency text is appended to each
        ' header, e.g. a currency of Rs gives Rate(Rs).
        dgStock.Columns(5).HeaderText = "Rate" & "(" & cr & ")"
        dgStock.Columns(6).HeaderText = "Gross Value" & "(" & cr & ")"
        dgStock.Columns(8).HeaderText = "Tax Value" & "(" & cr & ")"
        dgStock.Columns(10).HeaderText = "Cess Value" & "(" & cr & ")"
        dgStock.Columns(11).HeaderText = "Total Value" & "(" & cr & ")"
        ' Runs after QtyDecimal is set because the footer's quantity cell is formatted with it.
        InitializeFooter()
    End Sub

    ''' <summary>
    ''' Builds the footer bound to dgStock. Its cell indexes follow the grid's twelve columns; only
    ''' cells 4, 6, 8, 10 and 11 carry totals, and the rest hold empty text.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgStock)
        With footer
            ' With AutoCalc off, the totals come from StockDisplayer, which formats them the same
            ' way as the grid cells.
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            ' The quantity total starts as a zero with QtyDecimal places, e.g. 0.000 when
            ' QtyDecimal is 3. The money totals start as literal 0.00 text.
            .Rows(0).Cells(4).Value = FormatNumber(0, QtyDecimal)
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = "0.00"
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = "0.00"
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Height = 25
        End With
    End Sub

    ''' <summary>
    ''' Lists the quantity still held from each purchase line by setting the item's net outflow
    ''' against its purchase lines in row order. Each row shows the purchase date, code, name,
    ''' quantity, rate and quantity times rate. Unlike StockDisplayer, it neither clears dgStock nor
    ''' writes the footer.
    ''' </summary>
    Private Sub StockBigDisplayer(ByVal ItemName As String)
        Dim con As SqlConnection = New SqlConnection
        Dim sno As Integer = 1
        Dim cmd, cmd1, cmd2Col, TInward, TOutward, nqty, StckInw, StckOutw, StckAdd, StckDed, StckLoss, comm As String
        Dim TotGrosValue, TotTaxValue, TotCestValue, TotTotalValue As Double
        Dim reader As SqlDataReader
        TotTotalValue = 0.0
        TotCestValue = 0.0
        TotTaxValue = 0.0
        TotGrosValue = 0.0

        ' Connect Timeout=60 allows a slow connection; CommandTimeout 0 below lets the query run
        ' with no time limit.
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourDbPasswordHere';Connect Timeout=60"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        command.CommandTimeout = 0
        ' The two branches build the same query; only the final WHERE in cmd differs, adding the
        ' search filter.
        If ItemName = "AllItemsList..." Then
            ' TMPPURCHASE keeps live purchase lines dated before @ToDate that have a positive
            ' quantity and a non-empty code. ROW_NUMBER gives lines on the same bill a fixed
            ' order, which the running sums below need.
            comm = "WITH TMPPURCHASE AS (SELECT PM.BillTime AS BillTime, PM.Present AS Present, PMI.ItemCode AS ItemCode, PMI.Category AS Category, PMI.ItemSpec AS ItemSpec, PMI.UnitValue AS UnitValue, ROW_NUMBER() OVER (ORDER BY  PMI.PurchaseNumber, PMI.Category, PMI.UnitValue, PMI.Rate ASC) AS PRowNum, PMI.Rate AS Rate FROM PURCHASEITEMS PMI INNER JOIN PURCHASE PM ON PM.PurchaseNumber=PMI.PurchaseNumber WHERE PMI.UnitValue>0 AND PMI.ItemCode NOT LIKE '' AND PM.Present=1 AND PM.BillTime<@ToDate) "
            ' N is the net outflow, SQty+PRQty+SLQty+SDQty minus (SRQty+TRQty+SAQty). MPQty is
            ' this line, PQty the running purchased total and TotQty all purchases. N of 0 keeps
            ' the whole line. N at or past PQty leaves 0, or PQty-N on the item's last line. A
            ' line that N reaches into keeps PQty-N. Example with lines of 10 and 20 and N=15:
            ' line one has PQty 10 and keeps 0; line two has PQty 30, 15+20>30, and keeps 15.
            cmd1 = "SELECT Pdate, ItemCode, ItemName, ItemSpec, ISNULL((CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))=0 THEN MPQty WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN (CASE WHEN TotQty=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE 0 END) WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)+MpQty)>PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) WHEN TotQty=PQty THEN (CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE MPQty END) ELSE MPQty END),0) AS Qty, Rate FROM ("
            cmd2Col = "SELECT PI.BillTime AS PDate, PI.ItemCode AS ItemCode, PI.Category AS ItemName, PI.ItemSpec AS ItemSpec, PI.UnitValue AS MPQty, PI.PRowNum AS PRowNum,"
            ' Running total of the item's purchased quantity over lines up to and including this
            ' one by date and row number. Codes are compared with LIKE, so % or _ inside a code
            ' act as wildcards.
            TInward = "(SELECT ISNULL(SUM(PXI.UnitValue),0) FROM TMPPURCHASE PXI WHERE PXI.ItemCode LIKE PI.ItemCode AND PXI.BillTime<=PI.BillTime AND PXI.PRowNum<=PI.PRowNum) AS PQty, "
            nqty = "(SELECT ISNULL(SUM(PI2.UnitValue),0) FROM TMPPURCHASE PI2 WHERE PI2.ItemCode LIKE PI.ItemCode) AS TotQty, "
            ' The outflow and inflow sums are whole-item totals bounded by @ToDate, not per-line
            ' values, so the same N is compared against every purchase line of the item.
            StckOutw = "(SELECT ISNULL(SUM(SI1.UnitValue),0) FROM TAXINVOICEITEMS SI1 INNER JOIN TAXINVOICE S1 ON S1.BillNumber=SI1.BillNumber WHERE SI1.ItemCode LIKE PI.ItemCode AND SI1.UnitValue>0 AND SI1.ItemCode NOT LIKE '' AND S1.Present=1 AND S1.BillTime<@ToDate) AS SQty,"
            TOutward = "(SELECT ISNULL(SUM(PRI1.UnitValue),0) FROM RETURNPURCHASEITEMS PRI1 INNER JOIN RETURNPURCHASE PR1 ON PR1.ReturnPurchaseNumber=PRI1.ReturnPurchaseNumber WHERE PRI1.ItemCode LIKE PI.ItemCode AND PRI1.UnitValue>0 AND PRI1.ItemCode NOT LIKE '' AND PR1.Present=1 AND PR1.BillTime<@ToDate) AS PRQty, "
            StckInw = "(SELECT ISNULL(SUM(SRI1.UnitValue),0) FROM RETURNSALESITEMS SRI1 INNER JOIN RETURNSALES SR1 ON SR1.ReturnSalesNumber=SRI1.ReturnSalesNumber WHERE SRI1.ItemCode LIKE PI.ItemCode AND SRI1.UnitValue>0 AND SRI1.ItemCode NOT LIKE '' AND SR1.Present=1 AND SR1.BillTime<@ToDate) AS SRQty, "
            StckLoss = "(SELECT ISNULL(SUM(SL1.UnitValue),0) FROM STOCKLOSS SL1 WHERE SL1.ItemCode LIKE PI.ItemCode AND SL1.ItemCode NOT LIKE '' AND SL1.LossDate<@ToDate) AS SLQty, "
            StckAdd = "(SELECT ISNULL(SUM(SA1.UnitValue),0) FROM STOCKADJUST SA1 WHERE SA1.ItemCode LIKE PI.ItemCode AND SA1.ItemCode NOT LIKE '' AND SA1.AddDeduct LIKE 'Add' AND SA1.AdjustDate<@ToDate) AS SAQty, "
            StckDed = "(SELECT ISNULL(SUM(SD1.UnitValue),0) FROM STOCKADJUST SD1 WHERE SD1.ItemCode LIKE PI.ItemCode AND SD1.ItemCode NOT LIKE '' AND SD1.AddDeduct LIKE 'Deduct' AND SD1.AdjustDate<@ToDate) AS SDQty, "
            ' The outer WHERE repeats the quantity expression so lines left with zero are dropped.
            ' Rows are sorted by name, spec and code, then by date, so each item's lines run
            ' oldest first.
            cmd = "PI.Rate AS Rate FROM TMPPURCHASE PI)X WHERE ISNULL((CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))=0 THEN MPQty WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN (CASE WHEN TotQty=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE 0 END) WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)+MpQty)>PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) WHEN TotQty=PQty THEN (CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE MPQty END) ELSE MPQty END),0)<>0 ORDER BY ItemName, ItemSpec, ItemCode, PDate"
        Else
            comm = "WITH TMPPURCHASE AS (SELECT PM.BillTime AS BillTime, PM.Present AS Present, PMI.ItemCode AS ItemCode, PMI.Category AS Category, PMI.ItemSpec AS ItemSpec, PMI.UnitValue AS UnitValue, ROW_NUMBER() OVER (ORDER BY  PMI.PurchaseNumber, PMI.Category, PMI.UnitValue, PMI.Rate ASC) AS PRowNum, PMI.Rate AS Rate FROM PURCHASEITEMS PMI INNER JOIN PURCHASE PM ON PM.PurchaseNumber=PMI.PurchaseNumber WHERE PMI.UnitValue>0 AND PMI.ItemCode NOT LIKE '' AND PM.Present=1 AND PM.BillTime<@ToDate) "
            cmd1 = "SELECT Pdate, ItemCode, ItemName, ItemSpec, ISNULL((CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))=0 THEN MPQty WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN (CASE WHEN TotQty=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE 0 END) WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)+MpQty)>PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) WHEN TotQty=PQty THEN (CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE MPQty END) ELSE MPQty END),0) AS Qty, Rate FROM ("
            cmd2Col = "SELECT PI.BillTime AS PDate, PI.ItemCode AS ItemCode, PI.Category AS ItemName, PI.ItemSpec AS ItemSpec, PI.UnitValue AS MPQty, PI.PRowNum AS PRowNum,"
            TInward = "(SELECT ISNULL(SUM(PXI.UnitValue),0) FROM TMPPURCHASE PXI WHERE PXI.ItemCode LIKE PI.ItemCode AND PXI.BillTime<=PI.BillTime AND PXI.PRowNum<=PI.PRowNum) AS PQty, "
            nqty = "(SELECT ISNULL(SUM(PI2.UnitValue),0) FROM TMPPURCHASE PI2 WHERE PI2.ItemCode LIKE PI.ItemCode) AS TotQty, "
            StckOutw = "(SELECT ISNULL(SUM(SI1.UnitValue),0) FROM TAXINVOICEITEMS SI1 INNER JOIN TAXINVOICE S1 ON S1.BillNumber=SI1.BillNumber WHERE SI1.ItemCode LIKE PI.ItemCode AND SI1.UnitValue>0 AND SI1.ItemCode NOT LIKE '' AND S1.Present=1 AND S1.BillTime<@ToDate) AS SQty,"
            TOutward = "(SELECT ISNULL(SUM(PRI1.UnitValue),0) FROM RETURNPURCHASEITEMS PRI1 INNER JOIN RETURNPURCHASE PR1 ON PR1.ReturnPurchaseNumber=PRI1.ReturnPurchaseNumber WHERE PRI1.ItemCode LIKE PI.ItemCode AND PRI1.UnitValue>0 AND PRI1.ItemCode NOT LIKE '' AND PR1.Present=1 AND PR1.BillTime<@ToDate) AS PRQty, "
            StckInw = "(SELECT ISNULL(SUM(SRI1.UnitValue),0) FROM RETURNSALESITEMS SRI1 INNER JOIN RETURNSALES SR1 ON SR1.ReturnSalesNumber=SRI1.ReturnSalesNumber WHERE SRI1.ItemCode LIKE PI.ItemCode AND SRI1.UnitValue>0 AND SRI1.ItemCode NOT LIKE '' AND SR1.Present=1 AND SR1.BillTime<@ToDate) AS SRQty, "
            StckLoss = "(SELECT ISNULL(SUM(SL1.UnitValue),0) FROM STOCKLOSS SL1 WHERE SL1.ItemCode LIKE PI.ItemCode AND SL1.ItemCode NOT LIKE '' AND SL1.LossDate<@ToDate) AS SLQty, "
            StckAdd = "(SELECT ISNULL(SUM(SA1.UnitValue),0) FROM STOCKADJUST SA1 WHERE SA1.ItemCode LIKE PI.ItemCode AND SA1.ItemCode NOT LIKE '' AND SA1.AddDeduct LIKE 'Add' AND SA1.AdjustDate<@ToDate) AS SAQty, "
            StckDed = "(SELECT ISNULL(SUM(SD1.UnitValue),0) FROM STOCKADJUST SD1 WHERE SD1.ItemCode LIKE PI.ItemCode AND SD1.ItemCode NOT LIKE '' AND SD1.AddDeduct LIKE 'Deduct' AND SD1.AdjustDate<@ToDate) AS SDQty, "
            ' Search variant: name and spec containing the text, or a code starting with it.
            cmd = "PI.Rate AS Rate FROM TMPPURCHASE PI)X WHERE ((ItemName+' '+ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName + '%') AND ISNULL((CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))=0 THEN MPQty WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN (CASE WHEN TotQty=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE 0 END) WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)+MpQty)>PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) WHEN TotQty=PQty THEN (CASE WHEN (SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty))>=PQty THEN PQty-(SQty+PRQty+SLQty+SDQty-((SRQty+TRQty)+SAQty)) ELSE MPQty END) ELSE MPQty END),0)<>0 ORDER BY ItemName, ItemSpec, ItemCode, PDate"
        End If
        With command
            ' Fragments join in a fixed order. comm opens the CTE, cmd1 opens the outer SELECT,
            ' the sub-select fragments in between are its columns, each ending in a comma, and cmd
            ' closes the derived table X.
            .CommandText = comm & cmd1 & cmd2Col & TInward & nqty & StckOutw & TOutward & StckInw & StckLoss & StckAdd & StckDed & cmd
            ' @ToDate is the day after dtTo, and all tests are strict <, so a midnight dtTo takes
            ' in its whole day. @ItemName is added in both branches even though the unfiltered
            ' query never uses it.
            .Parameters.AddWithValue("@ToDate", dtTo.Value.AddDays(1))
            .Parameters.AddWithValue("@ItemName", ItemName)
            reader = .ExecuteReader
            .Dispose()
        End With
        While reader.Read
            ' Quantity is formatted with QtyDecimal places, and rate and value with two. The value
            ' cell is quantity times rate, e.g. 15 at 7.50 gives 112.50.
            dgStock.Rows.Add(sno, Date.Parse(reader.Item("PDate")).ToString("dd-MMM-yyyy"), reader.Item("ItemCode").ToString, reader.Item("ItemName").ToString & " " & reader.Item("ItemSpec").ToString, FormatNumber(reader.Item("Qty"), QtyDecimal), FormatNumber(reader.Item("Rate"), 2), FormatNumber(reader.Item("Qty") * reader.Item("Rate"), 2))
            sno += 1

            TotTotalValue += reader.Item("Qty")
            TotTaxValue += (reader.Item("Qty") * reader.Item("Rate"))
        End While
        reader.Close()
        con.Close()
    End Sub

    ''' <summary>
    ''' Copies the grid rows and the footer totals into a Crystal report and shows it modally in
    ''' PrintBill. It reads the first row of FORMATPRINT for header lines and paper size, so that
    ''' row must exist.
    ''' </summary>
    Private Sub printer()

        Dim DT As DataTable = New DataTable
        Dim con As SqlConnection = New SqlConnection
        Dim line1, line2, line3, line4, line5, ReportSize As String
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourDbPasswordHere'"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        command.CommandText = "SELECT * FROM FORMATPRINT"
        Dim reader As SqlDataReader = command.ExecuteReader
        command.Dispose()
        reader.Read()
        ' The five header lines are sent only when HeaderReport is 1; otherwise the report
        ' parameters get empty strings.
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
        ReportSize = reader.Item("ReportSize")
        reader.Close()
        con.Close()

        ' Twelve text columns, Field0 to Field11, mirror the grid's twelve cells in order.
        With DT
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
            .Columns.Add("Field11")
        End With
        For Each rows As DataGridViewRow In dgStock.Rows
            ' Rows with no value in the serial cell are skipped, such as an empty new-entry line
            ' at the bottom of the grid.
            If Not IsNothing(rows.Cells(0).Value) Then
                ' Commas from FormatNumber's digit grouping are stripped so the report gets plain
                ' numeric text, e.g. 1,250.00 becomes 1250.00. Every cell must hold a value here,
                ' which rows added by StockDisplayer always do.
                DT.Rows.Add(rows.Cells(0).Value.ToString, rows.Cells(1).Value.ToString, rows.Cells(2).Value.ToString, rows.Cells(3).Value.ToString, rows.Cells(4).Value.ToString.Replace(",", ""), rows.Cells(5).Value.ToString.Replace(",", ""), rows.Cells(6).Value.ToString.Replace(",", ""), rows.Cells(7).Value.ToString.Replace(",", ""), rows.Cells(8).Value.ToString.Replace(",", ""), rows.Cells(9).Value.ToString.Replace(",", ""), rows.Cells(10).Value.ToString.Replace(",", ""), rows.Cells(11).Value.ToString.Replace(",", ""))
            End If
        Next
        Dim report As ReportDocument
        report = New CrStockClosing
        report.SetDataSource(DT)
        report.SetParameterValue("line1", line1)
        report.SetParameterValue("line2", line2)
        report.SetParameterValue("line3", line3)
        report.SetParameterValue("line4", line4)
        report.SetParameterValue("line5", line5)
        ' The report title carries the closing date in dd-MMM-yyyy form.
        report.SetParameterValue("BillType", "CLOSING STOCK AS ON " & dtTo.Value.ToString("dd-MMM-yyyy"))
        report.SetParameterValue("cur", cr)
        ' The totals come from the footer, so the report reflects the last fill, including any
        ' search filter that was applied.
        report.SetParameterValue("totQty", footer.Rows(0).Cells(4).Value.ToString.Replace(",", ""))
        report.SetParameterValue("totGross", footer.Rows(0).Cells(6).Value.ToString.Replace(",", ""))
        report.SetParameterValue("totTax", footer.Rows(0).Cells(8).Value.ToString.Replace(",", ""))
        report.SetParameterValue("totCess", footer.Rows(0).Cells(10).Value.ToString.Replace(",", ""))
        report.SetParameterValue("totTotal", footer.Rows(0).Cells(11).Value.ToString.Replace(",", ""))
        ' A ReportSize matching none of these leaves the report's own paper size. A6 is sent as
        ' the C6 envelope size.
        If ReportSize = "A4" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf ReportSize = "A5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf ReportSize = "A6" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf ReportSize = "B5" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf ReportSize = "Default" Then
            report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' PrintBill is used as its default instance and disposed after the dialog closes, so the
        ' next print gets a fresh form.
        PrintBill.crvbill.ReportSource = report
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    Private Sub cmdprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub

    ''' <summary>
    ''' Resets the search box to its placeholder and reloads every item.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        StockDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Enter moves focus on to dtTo and consumes the key.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter in the date box acts like the generate button and reloads every item for the chosen
    ''' date.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only updates the toDate field; the queries read dtTo.Value directly, so this field does not
    ''' change their results.
    ''' </summary>
    Private Sub dtTo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        toDate = dtTo.Value
    End Sub

    ''' <summary>
    ''' Clears the placeholder on focus so typing starts in an empty box; real search text is left
    ''' in place.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If Not txtSearch.Text.Trim = "Search..." Then
        Else
            txtSearch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter searches with the trimmed text. When the box is empty or still shows the placeholder,
    ''' it lists all items instead.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtSearch.Text.Trim = "Search..." And Not txtSearch.Text.Trim = "" Then
                StockDisplayer(txtSearch.Text.Trim)
            Else
                StockDisplayer("AllItemsList...")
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
    ''' Puts the placeholder back when the box is left empty, which the Enter handler and GotFocus
    ''' both test for.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        Else
        End If
    End Sub

    ''' <summary>
    ''' Resets the search box and reloads every item as of dtTo.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        StockDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Rebuilds dgStock with one row per item and batch whose net quantity up to dtTo is not zero,
    ''' then writes the column totals into the footer. A single UNION ALL over opening stock and
    ''' each movement table is summed in SQL. Valuation and tax are worked out here, per row.
    ''' </summary>
    Private Sub StockDisplayer(ByVal ItemName As String)
        Dim con As SqlConnection = New SqlConnection
        Dim cmd, cmd1, cmd2Col, TInward, TOutward, nqty, StckInw, StckOutw, StckAdd, StckDed, comm As String
        Dim qty, rate, amount, vatValue, totQTy, totGrosValue, totVATValue, totCessValue, TotTotalValue As Double
        Dim sno As Integer = 1
        Dim VAT, CestT, TotalAmount, CampCess As Double
        rate = 0.0 : amount = 0.0 : vatValue = 0.0 : totQTy = 0.0 : totGrosValue = 0.0 : totVATValue = 0.0 : totCessValue = 0.0 : TotTotalValue = 0.0

        ' Cleared first so each call replaces the grid rather than adding to it; the totals
        ' restart at zero above.
        dgStock.Rows.Clear()
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YourDbPasswordHere'"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        If ItemName = "AllItemsList..." Then
            ' Sums Inward and Outward per item and batch. PRate is a weighted average over rows
            ' that carry Qty, which are only opening stock and purchases. Opening 10 at 5 plus a
            ' purchase of 30 at 7 gives (50+210)/40 = 6.5. When those quantities sum to 0,
            ' ITEMS.PurchasePrice is used.
            cmd = "SELECT X.ItemCode AS ItemCode, X.ItemName AS ItemName, X.ItemSpec AS ItemSpec, X.Batch AS Batch, ISNULL(SUM(X.Inward),0) AS Inward, ISNULL(SUM(X.Outward),0) AS Outward, ITEMS.VAT AS VAT, ITEMS.Cess AS Cess, (CASE WHEN ISNULL(SUM(X.Qty),0)=0 THEN ITEMS.PurchasePrice ELSE ISNULL(SUM(X.Rate*X.Qty),0)/SUM(X.Qty) END) AS PRate, ITEMS.SalesPrice AS SRate FROM ("
            ' Opening stock counts as inward at ORate. This branch yields a row for every item,
            ' even one with no movements.
            cmd1 = "SELECT ItemCode, Name AS ItemName, ItemSpec, Batch, OStock AS Inward, 0 AS Outward, VAT, Cess, ORate AS Rate, OStock AS Qty FROM ITEMS UNION ALL "
            ' Movements match items on ItemCode+Batch concatenated. Sales, purchase returns and
            ' transfers out count only live documents (Present=1) dated before @ToDate with a
            ' positive quantity. Fragment names do not match contents: sales, purchase returns,
            ' transfers out, losses and deductions are outward; purchases, sales returns,
            ' transfers in and additions are inward.
            cmd2Col = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            TInward = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            TOutward = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Purchases are the only movement that fills Rate and Qty, so together with opening
            ' stock they alone set the average rate.
            StckInw = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, TI.Rate AS Rate, TI.UnitValue AS Qty FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            StckOutw = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            nqty = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Stock losses and adjustments have no Present flag and are filtered only by date and
            ' a positive quantity.
            comm = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, T. UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate<@ToDate AND T.UnitValue>0 UNION ALL "
            StckDed = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, T.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' UNION ALL "
            ' The last fragment closes X and rejoins ITEMS for tax and prices. HAVING keeps
            ' nonzero net balances, including negative ones.
            StckAdd = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, T.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add')X INNER JOIN ITEMS ON ITEMS.ItemCode+ITEMS.Batch=X.ItemCode+X.Batch GROUP BY X.ItemCode, X.ItemName, X.ItemSpec, X.Batch, ITEMS.VAT, ITEMS.Cess, ITEMS.PurchasePrice, ITEMS.SalesPrice HAVING (ISNULL(SUM(Inward),0)-ISNULL(SUM(Outward),0))!=0 ORDER BY X.ItemCode, X.ItemName, X.ItemSpec"
        Else
            cmd = "SELECT X.ItemCode AS ItemCode, X.ItemName AS ItemName, X.ItemSpec AS ItemSpec, X.Batch AS Batch, ISNULL(SUM(X.Inward),0) AS Inward, ISNULL(SUM(X.Outward),0) AS Outward, ITEMS.VAT AS VAT, ITEMS.Cess AS Cess, (CASE WHEN ISNULL(SUM(X.Qty),0)=0 THEN ITEMS.PurchasePrice ELSE ISNULL(SUM(X.Rate*X.Qty),0)/SUM(X.Qty) END) AS PRate, ITEMS.SalesPrice AS SRate FROM ("
            ' Filtered variant: every branch applies the same match, where name and spec contain
            ' the text, the code starts with it, or the item group contains it.
            cmd1 = "SELECT ItemCode, Name AS ItemName, ItemSpec, Batch, OStock AS Inward, 0 AS Outward, VAT, Cess, ORate AS Rate, OStock AS Qty FROM ITEMS WHERE ((Name+' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName + '%' OR ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            cmd2Col = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            TInward = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            TOutward = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, TI.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            StckInw = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, TI.Rate AS Rate, TI.UnitValue AS Qty FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            StckOutw = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            nqty = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            comm = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, T.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate<@ToDate AND T.UnitValue>0 AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            StckDed = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS Inward, T.UnitValue AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%') UNION ALL "
            StckAdd = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, T.UnitValue AS Inward, 0 AS Outward, I.VAT AS VAT, I.Cess AS Cess, 0 AS Rate, 0 AS Qty FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch  WHERE T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add' AND ((I.Name+' ' + I.ItemSpec) LIKE '%' + @ItemName + '%' OR I.ItemCode LIKE @ItemName + '%' OR I.ItemGroup LIKE '%' + @ItemName + '%'))X INNER JOIN ITEMS ON ITEMS.ItemCode+ITEMS.Batch=X.ItemCode+X.Batch GROUP BY X.ItemCode, X.ItemName, X.ItemSpec, X.Batch, ITEMS.VAT, ITEMS.Cess, ITEMS.PurchasePrice, ITEMS.SalesPrice HAVING (ISNULL(SUM(Inward),0)-ISNULL(SUM(Outward),0))!=0 ORDER BY X.ItemCode, X.ItemName, X.ItemSpec"
        End If
        ' The string converts to 600 seconds.
        command.CommandTimeout = "600"
        With command
            ' Every fragment except StckAdd ends in UNION ALL, and StckAdd closes X, so StckAdd
            ' must stay last; the others can be reordered.
            .CommandText = cmd & cmd1 & cmd2Col & TInward & TOutward & StckInw & StckOutw & nqty & comm & StckDed & StckAdd
            ' As in the other query, the day after dtTo with strict < tests, so a midnight date
            ' includes its whole day.
            .Parameters.AddWithValue("@ToDate", dtTo.Value.AddDays(1))
            .Parameters.AddWithValue("@ItemName", ItemName)
            Dim reader As SqlDataReader = .ExecuteReader
            .Dispose()
            While reader.Read
                ' Net closing quantity of this item and batch; it can be negative.
                qty = reader.Item("Inward") - reader.Item("Outward")
                vatValue = reader.Item("VAT")
                CampCess = reader.Item("Cess")
                ' A checked btnPurchase values stock at the average purchase rate using
                ' InputVATMethod; otherwise it uses the item's sales price with OutputVATMethod.
                If btnPurchase.Checked = True Then
                    rate = reader.Item("PRate")
                    If InputVATMethod = "Inclusive" Then
                        ' Inclusive strips tax out of the rate, e.g. 118 with VAT 18 and cess 0
                        ' gives 100. Tax is then added back on the amount, so the total equals
                        ' quantity times the original price.
                        rate = 100 * rate / (100 + (vatValue + CampCess))
                    ElseIf InputVATMethod = "COT" Then
                        ' COT zeroes both percentages, so the tax and cess columns show 0 and the
                        ' total equals the gross amount.
                        vatValue = 0 : CampCess = 0
                    End If
                    ' Any other method adds tax on top: 5 at 100 with VAT 12 and cess 1 gives 500,
                    ' 60, 5 and a total of 565.
                    amount = qty * rate
                    VAT = amount * (vatValue / 100)
                    CestT = amount * (CampCess / 100)
                    TotalAmount = amount + VAT + CestT
                Else
                    rate = reader.Item("SRate")
                    If OutputVATMethod = "Inclusive" Then
                        rate = 100 * rate / (100 + (vatValue + CampCess))
                    ElseIf OutputVATMethod = "COT" Then
                        ' Sales-side COT, handled the same way as on the purchase side.
                        vatValue = 0 : CampCess = 0
                    End If
                    amount = qty * rate
                    VAT = amount * (vatValue / 100)
                    CestT = amount * (CampCess / 100)
                    TotalAmount = amount + VAT + CestT
                End If
                ' Twelve values in the grid's column order: serial, code, name and spec, batch,
                ' quantity, rate, gross, VAT %, VAT, cess %, cess and total. The footer and
                ' printer rely on these positions.
                dgStock.Rows.Add(sno, reader.Item("ItemCode"), reader.Item("ItemName") & " - " & reader.Item("ItemSpec"), reader.Item("Batch"), FormatNumber(qty, QtyDecimal), FormatNumber(rate, 2), FormatNumber(amount, 2), FormatNumber(vatValue, 2), FormatNumber(VAT, 2), FormatNumber(CampCess, 2), FormatNumber(CestT, 2), FormatNumber(TotalAmount, 2))
                totQTy += qty
                totGrosValue += amount : totVATValue += VAT : totCessValue += CestT : TotTotalValue += TotalAmount
                sno += 1
            End While
            ' Totals are written after the loop. With no rows they show formatted zeros, replacing
            ' the previous fill's totals.
            With footer.Rows(0)
                .Cells(4).Value = FormatNumber(totQTy, QtyDecimal)
                .Cells(6).Value = FormatNumber(totGrosValue, 2)
                .Cells(8).Value = FormatNumber(totVATValue, 2)
                .Cells(10).Value = FormatNumber(totCessValue, 2)
                .Cells(11).Value = FormatNumber(TotTotalValue, 2)
            End With
            reader.Close()
            con.Close()
        End With
    End Sub
End Class
