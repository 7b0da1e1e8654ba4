' Shows the purchases in a chosen date range in a grid whose value columns are built at run time,
' one base/tax pair for each VAT rate found, and prints that grid as a report. On load, the footer
' grid is created first, then the currency symbol is read into cr, then IncomeDisplayer builds the
' columns and rows. The footer must exist before the currency label is written into it, and cr
' must be set before the Amount header is built. IncomeDisplayer places the hidden purchase-number
' column last and stores its index in InvNo; the merge logic, the footer totals, the print copy
' and the drill-down click all depend on that index. The date pickers only update fromDate and
' toDate, and the grid is rebuilt only when the user generates, refreshes or searches.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Public Class VATColPurchase
    ''' <summary>
    ''' fromDate and toDate are written only by the two ValueChanged handlers, which order them so
    ''' fromDate is never later than toDate.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Currency symbol read by currncy from the first FORMAT row; it is used in the footer label,
    ''' the Amount column header and the report's cur parameter.
    ''' </summary>
    Dim cr As String
    ''' <summary>
    ''' Index of the hidden purchase-number column, set again on every rebuild by IncomeDisplayer;
    ''' the Amount column is always at InvNo - 1.
    ''' </summary>
    Dim InvNo As Integer
    ''' <summary>
    ''' Totals row under dgacc, built in InitializeFooter; its cell indexes line up with dgacc's
    ''' columns, so footer cell i holds the total of grid column i.
    ''' </summary>
    Dim footer As DGVfooter_Basic.DGVfooter.DGVfooter_Basic

    ''' <summary>
    ''' Escape closes the form, and Ctrl+P goes through the same column-count check as the Print
    ''' button.
    ''' </summary>
    Private Sub VATColSales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters: InitializeFooter must run before currncy, which writes into footer row 0, and
    ''' currncy must run before IncomeDisplayer, which puts cr into the Amount header.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Me.InitializeFooter()
        Call currncy()
        IncomeDisplayer("AllItemsList...")

    End Sub

    ''' <summary>
    ''' Reads the currency symbol from the first row of FORMAT into cr; if the table has no rows, cr
    ''' keeps its previous value. The label goes into footer cell 2, so the totals line reads
    ''' "Total(symbol) :" beside the value columns.
    ''' </summary>
    Private Sub currncy()
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMAT"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        If dr.Read Then
            cr = dr("Currency").ToString
        End If
        dr.Close()
        cn.Close()
        footer.Rows(0).Cells(2).Value = "Total(" & cr & ") :"
    End Sub
    ''' <summary>
    ''' Creates the footer bound to dgacc with automatic totals off, because IncomeDisplayer
    ''' computes every total itself and writes it in; cells 0 to 5 start blank since the fixed
    ''' columns carry no totals.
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
    ''' Rebuilds the grid in two passes. Three queries over the date range first decide which value
    ''' columns exist: Services if any zero-VAT item has a zero unit value, Purchase Exempted if any
    ''' zero-VAT item has a non-zero unit value, and a base/tax pair per distinct non-zero rate,
    ''' then Amount and the hidden number. The second pass fills one grid row per purchase, or per
    ''' day when chkGroup is on. "AllItemsList..." means no filter.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)

        Dim cn As New SqlClient.SqlConnection
        ' Serial number shown in column 1 for the next new row; the newest row sits at index cnst
        ' - 1 and, once cnst has been advanced, the last existing row is at cnst - 2.
        Dim cnst As Integer = 1
        Dim cc As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        ' Totals are indexed by grid column index; resized once every column has been added.
        Dim TotAmount(0 To 20) As Double
        ' Index of the last fixed column (0 View, 1 serial, 2 bill number, 3 date, 4 name, 5 TIN);
        ' every add below increments it first, so it equals the index of the column just added.
        Dim colIndex As Integer = 5

        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()
        cc = cn.CreateCommand
        ' Both date parameters are added once and reused by every query run on cc below, including
        ' the row query.
        cc.Parameters.AddWithValue("@FromDate", fromDate.Date)
        ' The upper bound is midnight after toDate, and the queries test BillTime < @ToDate, so
        ' the whole last day is included: from day 1 to day 3 selects BillTime from day 1 00:00 up
        ' to but not including day 4 00:00.
        cc.Parameters.AddWithValue("@ToDate", toDate.Date.AddDays(1))
        cc.CommandText = "SELECT I.VATPercent AS VATPercent FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE I.VATPercent=0 AND I.UnitValue=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        dr = cc.ExecuteReader
        cc.Dispose()
        ' Drops every column after the six fixed ones, so each rebuild starts from the same
        ' layout.
        While dgacc.Columns.Count > 6
            dgacc.Columns.RemoveAt(6)
        End While
        ' Only existence matters here: a single result row is enough to add the column, so
        ' Services appears only when the range holds at least one zero-VAT item with a zero unit
        ' value.
        If dr.Read Then
            colIndex += 1
            dgacc.Columns.Add("ColumnServ", "Services")
            dgacc.Columns(colIndex).Width = 80
            dgacc.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The footer column with the same index gets the same width and alignment, so each
            ' total sits under its grid column.
            footer.Columns(colIndex).Width = 80
            footer.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End If
        dr.Close()
        cc.CommandText = "SELECT I.VATPercent AS VATPercent FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE I.VATPercent=0 AND I.UnitValue!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent"
        dr = cc.ExecuteReader
        cc.Dispose()
        If dr.Read Then
            colIndex += 1
            dgacc.Columns.Add("ColumnVatRate0", "Purchase Exempted")
            dgacc.Columns(colIndex).Width = 80
            dgacc.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            footer.Columns(colIndex).Width = 80
            footer.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        dr.Close()
        ' GROUP BY returns each non-zero rate once, in ascending order, so rates 5 and 12.5 yield
        ' Purchase @ 5%, Tax I/P - 5%, Purchase @ 12.5% and Tax I/P - 12.5% in that order.
        cc.CommandText = "SELECT I.VATPercent AS VATPercent FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE I.VATPercent!=0 AND T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY I.VATPercent ORDER BY I.VATPercent ASC"
        dr = cc.ExecuteReader
        cc.Dispose()
        While dr.Read
            colIndex += 1
            ' The column name is built from the rate value as text; the fill loop rebuilds the
            ' same name from each row's VATPercent to find its cell, so both places must format
            ' the rate the same way.
            dgacc.Columns.Add("ColumnVatRate" & dr("VATPercent"), "Purchase @ " & dr("VATPercent") & "%")
            dgacc.Columns(colIndex).Width = 80
            dgacc.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            footer.Columns(colIndex).Width = 80
            footer.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            colIndex += 1
            dgacc.Columns.Add("ColumnVatAmount" & dr("VATPercent"), "Tax I/P - " & dr("VATPercent") & "%")
            dgacc.Columns(colIndex).Width = 80
            dgacc.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            footer.Columns(colIndex).Width = 80
            footer.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End While
        dr.Close()
        ' Amount and the hidden number always follow the rate columns, so with no rate columns the
        ' grid has 8 columns. With Services, Exempted and rates 5 and 12.5, Amount is column 12,
        ' InvNo is 13 and Columns.Count is 14.
        colIndex += 1
        dgacc.Columns.Add("ColumnAmount", "Amount(" + cr + ")")
        dgacc.Columns(colIndex).Width = 80
        dgacc.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        footer.Columns(colIndex).Width = 80
        footer.Columns(colIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        colIndex += 1
        dgacc.Columns.Add("ColumnInvNum", "InvNumber")
        dgacc.Columns(colIndex).Visible = False

        footer.Columns(colIndex).Visible = False
        InvNo = colIndex
        ' Resizes the totals to indexes 0..InvNo, one slot per grid column; ReDim without Preserve
        ' starts every slot at zero.
        ReDim TotAmount(InvNo)

        Dim tempInvNum As String

        ' Grouped mode uses the bill date as TNumber and a fixed name and TIN. All result rows for
        ' one day therefore share a key and, being ordered by date, merge into a single grid row
        ' marked "-" in the bill column.
        If chkGroup.Checked Then
            cc.CommandText = "SELECT CONVERT(DATE,T.BillTime) AS TNumber, CONVERT(DATE,T.BillTime) AS BillTime, 'Sundry Distributor' AS Name, '-' AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY CONVERT(DATE,T.BillTime), T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY CONVERT(DATE,T.BillTime) ASC"
        ElseIf ItemName <> "AllItemsList..." Then
            cc.Parameters.AddWithValue("@ItemName", "%" & ItemName & "%")
            If IsNumeric(ItemName) Then
                cc.Parameters.AddWithValue("@VATPercent", CDbl(ItemName))
                cc.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND (T.Name LIKE @ItemName OR I.VATPercent=@VATPercent) GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.PurchaseNumber ASC"
            Else
                cc.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 AND T.Name LIKE @ItemName GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.PurchaseNumber ASC"
            End If
        Else
            ' Each query returns one row per purchase, rate and UnitValue flag (1 when the unit
            ' value is positive, else 0), ordered by purchase number, so the rows of one purchase
            ' arrive one after another; the loop below relies on that order to merge them.
            cc.CommandText = "SELECT T.PurchaseNumber AS TNumber, T.BillNumber AS BillNumber, T.BillTime AS BillTime, T.Name AS Name, T.TIN AS TIN, I.VATPercent AS VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) AS UnitValue, SUM((I.Rate*I.Qty)-I.Discount) AS Rate, SUM(I.VAT) AS VATAmount, SUM(I.Amount) AS Amount FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE T.BillTime >=@FromDate AND T.BillTime <@ToDate AND T.Present=1 GROUP BY T.PurchaseNumber, T.BillNumber, T.BillTime, T.Name, T.TIN, I.VATPercent, (CASE WHEN I.UnitValue>0 THEN 1 ELSE 0 END) ORDER BY T.PurchaseNumber ASC"
        End If
        dr = cc.ExecuteReader
        cc.Dispose()
        dgacc.Rows.Clear()
        While dr.Read
            If dgacc.Rows.Count > 0 Then

                ' The key matches the last grid row, so this result row is another rate of the
                ' same purchase (or day) and its values are added into that row. For example,
                ' purchase 101 with 5% and 12.5% items: the first result row creates row 0 and
                ' moves cnst to 2, and the second finds Rows(0) holding 101 and adds its base, tax
                ' and amount there.
                If dgacc.Rows(cnst - 2).Cells(InvNo).Value.ToString = dr("TNumber").ToString Then
                    ' Zero-VAT rows are split by the UnitValue flag, 0 to Services and 1 to
                    ' Purchase Exempted; non-zero rates go to their own base and tax pair.
                    If dr("VATPercent") = 0 Then
                        If dr("UnitValue") = 0 Then
                            ' Commas are stripped before Val because Val stops at the first
                            ' non-numeric character: "1,250.00" would read as 1, while "1250.00"
                            ' plus a Rate of 300 gives 1550, shown as "1,550.00". Cells start as
                            ' "", so Val returns 0 for a rate not yet seen in this row.
                            dgacc.Rows(cnst - 2).Cells("ColumnServ").Value = FormatNumber(Val(dgacc.Rows(cnst - 2).Cells("ColumnServ").Value.ToString.Replace(",", "")) + Val(dr("Rate")), 2)
                            ' TotAmount(i) accumulates the database value for grid column i; the
                            ' footer shows these sums only after the loop ends.
                            TotAmount(dgacc.Columns("ColumnServ").Index) = TotAmount(dgacc.Columns("ColumnServ").Index) + dr("Rate")
                        Else
                            dgacc.Rows(cnst - 2).Cells("ColumnVatRate0").Value = FormatNumber(Val(dgacc.Rows(cnst - 2).Cells("ColumnVatRate0").Value.ToString.Replace(",", "")) + Val(dr("Rate")), 2)
                            TotAmount(dgacc.Columns("ColumnVatRate0").Index) = TotAmount(dgacc.Columns("ColumnVatRate0").Index) + dr("Rate")
                        End If
                    Else
                        dgacc.Rows(cnst - 2).Cells("ColumnVatRate" & dr("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(cnst - 2).Cells("ColumnVatRate" & dr("VATPercent")).Value.ToString.Replace(",", "")) + Val(dr("Rate")), 2)
                        TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) + dr("Rate")
                        dgacc.Rows(cnst - 2).Cells("ColumnVatAmount" & dr("VATPercent")).Value = FormatNumber(Val(dgacc.Rows(cnst - 2).Cells("ColumnVatAmount" & dr("VATPercent")).Value.ToString.Replace(",", "")) + Val(dr("VatAmount")), 2)
                        TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) + dr("VATAmount")
                    End If
                    ' InvNo - 1 is the Amount column, which sums the amounts of every rate group
                    ' belonging to the purchase.
                    dgacc.Rows(cnst - 2).Cells(InvNo - 1).Value = FormatNumber(Val(dr("Amount")) + Val(dgacc.Rows(cnst - 2).Cells(InvNo - 1).Value.ToString.Replace(",", "")), 2)
                    TotAmount(InvNo - 1) = TotAmount(InvNo - 1) + dr("Amount")
                Else
                    ' The bill number column shows "-" in grouped mode; the drill-down click uses
                    ' that marker to refuse opening an entry.
                    If chkGroup.Checked Then
                        tempInvNum = "-"
                    Else
                        tempInvNum = dr("BillNumber").ToString
                    End If
                    dgacc.Rows.Add("View", cnst, tempInvNum, Date.Parse(dr("BillTime").ToString).ToString("dd-MMM-yyyy"), dr("Name").ToString, dr("TIN").ToString)
                    ' Blanks every value column except Amount before filling, so later merges can
                    ' call ToString on each cell and Val receives "" instead of no value.
                    For i As Integer = 6 To InvNo - 2
                        dgacc.Rows(cnst - 1).Cells(i).Value = ""
                    Next
                    If dr("VATPercent") = 0 Then
                        If dr("UnitValue") = 0 Then
                            dgacc.Rows(cnst - 1).Cells("ColumnServ").Value = FormatNumber(Val(dr("Rate")), 2)
                            TotAmount(dgacc.Columns("ColumnServ").Index) = TotAmount(dgacc.Columns("ColumnServ").Index) + dr("Rate")
                        Else
                            dgacc.Rows(cnst - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(dr("Rate")), 2)
                            TotAmount(dgacc.Columns("ColumnVatRate0").Index) = TotAmount(dgacc.Columns("ColumnVatRate0").Index) + dr("Rate")
                        End If
                    Else
                        dgacc.Rows(cnst - 1).Cells("ColumnVatRate" & dr("VATPercent")).Value = FormatNumber(Val(dr("Rate")), 2)
                        TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) + dr("Rate")
                        dgacc.Rows(cnst - 1).Cells("ColumnVatAmount" & dr("VATPercent")).Value = FormatNumber(Val(dr("VatAmount")), 2)
                        TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) + dr("VATAmount")
                    End If
                    dgacc.Rows(cnst - 1).Cells(InvNo - 1).Value = FormatNumber(Val(dr("Amount")), 2)
                    TotAmount(InvNo - 1) = TotAmount(InvNo - 1) + dr("Amount")
                    ' The hidden column keeps TNumber (the purchase number, or the date in grouped
                    ' mode), which the merge test above compares and the drill-down click reads.
                    dgacc.Rows(cnst - 1).Cells(InvNo).Value = dr("TNumber")
                    cnst += 1
                End If
            Else
                ' First result row: the grid is empty, so a new row is started the same way as in
                ' the Else branch above.
                If chkGroup.Checked Then
                    tempInvNum = "-"
                Else
                    tempInvNum = dr("BillNumber").ToString
                End If
                dgacc.Rows.Add("View", cnst, tempInvNum, Date.Parse(dr("BillTime").ToString).ToString("dd-MMM-yyyy"), dr("Name").ToString, dr("TIN").ToString)
                For i As Integer = 6 To InvNo - 2
                    dgacc.Rows(cnst - 1).Cells(i).Value = ""
                Next
                If dr("VATPercent") = 0 Then
                    If dr("UnitValue") = 0 Then
                        dgacc.Rows(cnst - 1).Cells("ColumnServ").Value = FormatNumber(Val(dr("Rate")), 2)
                        TotAmount(dgacc.Columns("ColumnServ").Index) = TotAmount(dgacc.Columns("ColumnServ").Index) + dr("Rate")
                    Else
                        dgacc.Rows(cnst - 1).Cells("ColumnVatRate0").Value = FormatNumber(Val(dr("Rate")), 2)
                        TotAmount(dgacc.Columns("ColumnVatRate0").Index) = TotAmount(dgacc.Columns("ColumnVatRate0").Index) + dr("Rate")
                    End If
                Else
                    dgacc.Rows(cnst - 1).Cells("ColumnVatRate" & dr("VATPercent")).Value = FormatNumber(Val(dr("Rate")), 2)
                    TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatRate" & dr("VATPercent")).Index) + dr("Rate")
                    dgacc.Rows(cnst - 1).Cells("ColumnVatAmount" & dr("VATPercent")).Value = FormatNumber(Val(dr("VatAmount")), 2)
                    TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) = TotAmount(dgacc.Columns("ColumnVatAmount" & dr("VATPercent")).Index) + dr("VATAmount")
                End If
                dgacc.Rows(cnst - 1).Cells(InvNo - 1).Value = FormatNumber(Val(dr("Amount")), 2)
                TotAmount(InvNo - 1) = TotAmount(InvNo - 1) + dr("Amount")
                dgacc.Rows(cnst - 1).Cells(InvNo).Value = dr("TNumber")
                cnst += 1
            End If
        End While
        ' Writes totals for every value column and Amount (6 to InvNo - 1); slots 0 to 5 are never
        ' added to and the hidden column is skipped.
        For i As Integer = 6 To InvNo - 1
            footer.Rows(0).Cells(i).Value = FormatNumber(TotAmount(i), 2)
            footer.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        Next
        footer.Columns(InvNo).Visible = False
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Copies the grid into a 14-column table, passes headers, totals and the print header to the
    ''' report, then shows it in the PrintBill viewer as a modal dialog.
    ''' </summary>
    Private Sub printer()
        Dim dt As New DataTable()
        Dim line1, line2, line3, line4, line5 As String
        Dim cn As New SqlClient.SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()
        Dim cc As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        cc = cn.CreateCommand
        cc.CommandText = "SELECT * FROM FORMATPRINT"
        dr = cc.ExecuteReader
        cc.Dispose()
        Dim Hres As String
        ' Uses the first FORMATPRINT row: HeaderReport = 1 turns on the five header lines,
        ' otherwise they are sent blank; ReportSize chooses the paper.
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
        Hres = dr("ReportSize")
        dr.Close()
        cn.Close()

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
        ' Rows with nothing in cell 0 are skipped; every row IncomeDisplayer adds has "View"
        ' there. For a grid of N columns, cells 1 to N-2 are copied, leaving out the View button
        ' and the hidden number, so 8 columns give 6 values and 16 give all 14. Value cells from 6
        ' on lose their commas so the report receives plain numbers.
        For Each datarow As DataGridViewRow In dgacc.Rows
            If Not IsNothing(datarow.Cells(0).Value) Then
                If dgacc.Columns.Count = 8 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 9 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 10 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 11 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 12 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""), datarow.Cells(10).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 13 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""), datarow.Cells(10).Value.ToString.Replace(",", ""), datarow.Cells(11).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 14 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""), datarow.Cells(10).Value.ToString.Replace(",", ""), datarow.Cells(11).Value.ToString.Replace(",", ""), datarow.Cells(12).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 15 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""), datarow.Cells(10).Value.ToString.Replace(",", ""), datarow.Cells(11).Value.ToString.Replace(",", ""), datarow.Cells(12).Value.ToString.Replace(",", ""), datarow.Cells(13).Value.ToString.Replace(",", ""))
                ElseIf dgacc.Columns.Count = 16 Then
                    dt.Rows.Add(datarow.Cells(1).Value.ToString, datarow.Cells(2).Value.ToString, datarow.Cells(3).Value.ToString, datarow.Cells(4).Value.ToString, datarow.Cells(5).Value.ToString, datarow.Cells(6).Value.ToString.Replace(",", ""), datarow.Cells(7).Value.ToString.Replace(",", ""), datarow.Cells(8).Value.ToString.Replace(",", ""), datarow.Cells(9).Value.ToString.Replace(",", ""), datarow.Cells(10).Value.ToString.Replace(",", ""), datarow.Cells(11).Value.ToString.Replace(",", ""), datarow.Cells(12).Value.ToString.Replace(",", ""), datarow.Cells(13).Value.ToString.Replace(",", ""), datarow.Cells(14).Value.ToString.Replace(",", ""))
                End If
            End If
        Next
        Dim rd As New crVATCol
        rd.SetDataSource(dt)
        rd.SetParameterValue("line1", line1)
        rd.SetParameterValue("line2", line2)
        rd.SetParameterValue("line3", line3)
        rd.SetParameterValue("line4", line4)
        rd.SetParameterValue("line5", line5)
        rd.SetParameterValue("cur", cr)
        rd.SetParameterValue("fromdate", "From Date : " + fromDate.ToString("dd MMMM yyyy"))
        rd.SetParameterValue("todate", "To Date : " + toDate.ToString("dd MMMM yyyy"))
        rd.SetParameterValue("InvoiceEntry", "Invoice No.")
        rd.SetParameterValue("BillType", lblhead.Text.Trim)
        ' Report slots VatCol1 to VatCol9 and TotCol1 to TotCol9 map to grid columns from 6 on,
        ' slot k taking column k+5's header and footer total. With 14 grid columns, slots 1 to 7
        ' are filled (the last being Amount) and the loop below blanks 8 and 9; with 16 columns,
        ' it blanks none.
        For i As Integer = 8 To dgacc.Columns.Count
            rd.SetParameterValue("VatCol" & (i - 7), dgacc.Columns(i - 2).HeaderText)
            rd.SetParameterValue("TotCol" & (i - 7), footer.Rows(0).Cells(i - 2).Value.ToString.Replace(",", ""))
        Next
        For i As Integer = dgacc.Columns.Count + 1 To 16
            rd.SetParameterValue("VatCol" & (i - 7), "")
            rd.SetParameterValue("TotCol" & (i - 7), "")
        Next
        ' Matches the stored ReportSize text; "A6" is sent as the C6 envelope size, and any other
        ' value leaves the report's own paper size.
        If Hres = "A4" Then
            rd.PrintOptions.PaperSize = PaperSize.PaperA4

        ElseIf Hres = "A5" Then
            rd.PrintOptions.PaperSize = PaperSize.PaperA5

        ElseIf Hres = "A6" Then
            rd.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6

        ElseIf Hres = "B5" Then
            rd.PrintOptions.PaperSize = PaperSize.PaperB5

        ElseIf Hres = "Default" Then
            rd.PrintOptions.PaperSize = PaperSize.DefaultPaperSize

        End If
        ' The viewer is shown modally, so the report is closed and disposed only after the user
        ' closes the preview.
        PrintBill.crvbill.ReportSource = rd
        PrintBill.crvbill.Zoom(75)
        PrintBill.ShowDialog()
        PrintBill.Dispose()
        rd.Close()
        rd.Dispose()

    End Sub
    ''' <summary>
    ''' The display always produces at least 8 columns (six fixed, Amount and the hidden number), so
    ''' the smallest layout falls into printer's first branch.
    ''' </summary>
    Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' Only grids of up to 16 columns, as many as printer fills, are sent to print.
        If dgacc.Columns.Count <= 16 Then
            printer()
        Else
            MsgBox("Report cannot be printed as it exceeds the column counts.", MsgBoxStyle.Exclamation, "Alert")
        End If

    End Sub

    ''' <summary>
    ''' Refresh and Generate both reset the search box to its placeholder and rebuild the unfiltered
    ''' list for the current date range.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub


    ''' <summary>
    ''' Enter in the start date moves to the end date, and Enter there runs Generate, so a range can
    ''' be keyed without the mouse.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps fromDate at the earlier of the two pickers, whichever one changed: a start of day 10
    ''' with an end of day 5 stores fromDate as day 5 and toDate as day 10. The grid is not rebuilt
    ''' until Generate, Refresh or a search.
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
        If e.KeyChar = ControlChars.Cr Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same ordering as dtFrom_ValueChanged, so either picker can be edited first.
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
    ''' "Search..." is a placeholder: it is cleared on focus, restored when an empty box loses
    ''' focus, and treated as no filter.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs the search, or the full list when the box is empty or still shows the
    ''' placeholder.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            If Not txtSearch.Text.Trim = "Search..." And Not txtSearch.Text.Trim = "" Then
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
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub

    ''' <summary>
    ''' Opens the purchase behind a row when its View cell is clicked. A TransPerm of 4 or more
    ''' blocks this, and the chosen purchase number is handed over through FrAcNum before
    ''' PurchaseEntry is shown.
    ''' </summary>
    Private Sub dgacc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view Purchase entry.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        Try
            If dgacc.CurrentCell.ColumnIndex = 0 And Not IsNothing(dgacc.CurrentRow.Cells(0).Value) Then

                ' "-" marks grouped rows, whose hidden column holds a date rather than a purchase
                ' number.
                If Not dgacc.CurrentRow.Cells(2).Value.ToString = "-" Then
                    FrAcNum = dgacc.CurrentRow.Cells(InvNo).Value.ToString
                    Dim frm1 As New PurchaseEntry
                    frm1.Show()
                Else
                    MsgBox("You cannot view any Purchases when 'Group Date' Option is on.", MsgBoxStyle.Exclamation, "Alert")
                End If
            End If
        Catch ex As Exception
            ' Errors are reported only for clicks on data rows; a failure with RowIndex -1 shows
            ' no message.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim xls As New CrystalDecisions.Shared.ExcelFormatOptions
    End Sub

End Class
