' Builds a stock quantity report for each item and batch over a chosen date range: the opening
' balance before the range, the quantities in and out within it, and the closing balance, plus
' grand totals in four labels. On load, currncy reads the decimal precision, the date pickers are
' set to today, and IncomeDisplayer fills the grid for all items. After that, the picker handlers
' keep fromDate and toDate in order, and Enter in the search box or the generate and refresh
' buttons run IncomeDisplayer again. printer builds a Crystal Reports document from what the grid
' and total labels hold at that moment, so it reflects the last IncomeDisplayer run. Each database
' read opens its own connection from ServerName and DBName and closes it when its reader is done.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class StockQtyInOut

    ''' <summary>
    ''' fromDate and toDate are assigned only by the two picker ValueChanged handlers, which keep
    ''' fromDate no later than toDate; both IncomeDisplayer and printer read them.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Number of decimal places passed to every FormatNumber call in the grid and the total labels.
    ''' currncy loads it once during Load; it stays 0 (whole numbers) if FORMAT returns no row.
    ''' </summary>
    Dim QtyDecimal As Integer

    ''' <summary>
    ''' Ctrl+P counts only when Control is the sole modifier, because Modifiers must equal
    ''' Keys.Control exactly, so Ctrl+Shift+P does nothing here.
    ''' </summary>
    Private Sub IncomeDaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdprint_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every close, including the Escape path above, and sets the window state back to
    ''' Normal whatever state it was in.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    ''' <summary>
    ''' The assignment here is skipped while MDIMain is hidden; acc_Load assigns MdiParent again
    ''' without that check.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters here: QtyDecimal must be loaded before the first grid fill formats numbers,
    ''' and the picker assignments set fromDate and toDate through the ValueChanged handlers (which
    ''' fire only when a value actually changes) before the query reads them.
    ''' </summary>
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        currncy()
        dtTo.Value = Today
        dtFrom.Value = Today
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Reads QtyDecimal from the first row of FORMAT; an empty table leaves the previous value,
    ''' which is 0 on first load.
    ''' </summary>
    Private Sub currncy()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand
        Dim Reader As SqlDataReader
        cmd = conn.CreateCommand
        ' Only the first row is used, and with no ORDER BY the server decides which row comes
        ' first if there are several.
        cmd.CommandText = "SELECT * FROM FORMAT"
        Reader = cmd.ExecuteReader()
        cmd.Dispose()
        If Reader.Read Then
            QtyDecimal = Reader("QtyDecimal")
        End If
        Reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Builds one UNION ALL query across every stock movement source, sums it per item and batch,
    ''' and writes one grid row per group plus the four totals. The sentinel "AllItemsList..."
    ''' selects the unfiltered query; any other text filters each source by name, code or group. A
    ''' search text of exactly "AllItemsList..." therefore also lists everything.
    ''' </summary>
    Private Sub IncomeDisplayer(ByVal ItemName As String)
        Dim conn As New SqlConnection
        ' Slno numbers the grid rows from 1. The three totals accumulate over every returned row
        ' and feed the labels at the end.
        Dim Slno As Integer = 1
        Dim OpeningTotal, StockIn, StockOut As Double
        OpeningTotal = 0.0
        StockIn = 0.0
        StockOut = 0.0
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand
        Dim Readed As SqlDataReader
        Dim BalanceQuery As String
        cmd = conn.CreateCommand
        ' The grid is cleared before the query runs, so if the query throws, the grid is left
        ' empty while the labels keep their previous totals.
        dgacc.Rows.Clear()
        If ItemName = "AllItemsList..." Then
            Dim CommandQuery, OpStockSelect, TaxInvSelect, TaxInvReturnSelect, TfrOutSelect, PurSelect, PurReturnSelect, TfrInSelect, StockLossSelect, StockAdjustDdSelect, StockAdjustAddSelect As String
            ' Outer query: sums the four quantity columns of the derived table X for each
            ' ItemCode, ItemName, ItemSpec and Batch. ISNULL turns a sum of only NULLs, such as a
            ' NULL OStock with no movements, into 0.
            CommandQuery = "SELECT X.ItemCode AS ItemCode, X.ItemName AS ItemName, X.ItemSpec AS ItemSpec, X.Batch AS Batch, ISNULL(SUM(X.OpIn),0) AS OpIn, ISNULL(SUM(X.OpOut),0) AS OpOut, ISNULL(SUM(X.Inward),0) AS Inward, ISNULL(SUM(X.Outward),0) AS Outward FROM ("
            ' Each ITEMS row adds its OStock as OpIn, even with no movements, so the unfiltered
            ' report lists every item and batch.
            OpStockSelect = "SELECT ItemCode, Name AS ItemName, ItemSpec, Batch, OStock AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS UNION ALL "
            ' Every source follows one pattern of two SELECTs: rows dated before @FromDate go to
            ' an opening column, and rows from @FromDate up to but not including @ToDate go to
            ' Inward or Outward. Tax invoice lines lower stock, so they fill OpOut and Outward.
            ' Lines join to ITEMS on the concatenated ItemCode+Batch, only headers with Present=1
            ' count, and only lines with UnitValue>0 count.
            TaxInvSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Reads RETURNPURCHASE and RETURNPURCHASEITEMS and, like the invoice query, lowers
            ' stock: OpOut before the range, Outward within it.
            TaxInvReturnSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Transfers out also lower stock, with the same two date windows on the TRANSFEROUT
            ' header's BillTime.
            TfrOutSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Purchases raise stock: OpIn before the range, Inward within it.
            PurSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Reads RETURNSALES and RETURNSALESITEMS and raises stock in the same way as
            ' purchases.
            PurReturnSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' Transfers in raise stock, with the same two date windows.
            TfrInSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 UNION ALL "
            ' STOCKLOSS has no header table and no Present filter; it is dated by LossDate and
            ' lowers stock.
            StockLossSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, T.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate<@FromDate AND T.UnitValue>0 UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, T.UnitValue AS Outward FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate>=@FromDate AND T.LossDate<@ToDate AND T.UnitValue>0 UNION ALL "
            ' Only adjustments whose AddDeduct is 'Deduct' are counted here, as stock out. LIKE
            ' with no wildcard matches only that value, so any other AddDeduct value falls into
            ' neither adjust query.
            StockAdjustDdSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, T.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate<@FromDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, T.UnitValue AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate>=@FromDate AND T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' UNION ALL "
            ' 'Add' adjustments raise stock. This piece closes the derived table X, joins it back
            ' to ITEMS on ItemCode+Batch, then groups and sorts by name, spec and batch. Example:
            ' OStock 50, purchases of 70 before the range, and an invoice of 45 before it give
            ' OpIn 120 and OpOut 45.
            StockAdjustAddSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, T.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch  WHERE T.AdjustDate<@FromDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add' UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, T.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch  WHERE T.AdjustDate>=@FromDate AND T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add')X INNER JOIN ITEMS ON ITEMS.ItemCode+ITEMS.Batch=X.ItemCode+X.Batch GROUP BY X.ItemCode, X.ItemName, X.ItemSpec,X.Batch ORDER BY X.ItemName, X.ItemSpec, X.Batch"
            ' Every piece ends in "UNION ALL " except the last, which carries the closing of X and
            ' the GROUP BY, so a reordered or added source must keep that tail at the end.
            BalanceQuery = CommandQuery + OpStockSelect + TaxInvSelect + TaxInvReturnSelect + TfrOutSelect + PurSelect + PurReturnSelect + TfrInSelect + StockLossSelect + StockAdjustDdSelect + StockAdjustAddSelect
        Else
            ' Mirrors the unfiltered branch exactly, with the search condition added inside every
            ' SELECT, so only matching items produce rows at all.
            Dim CommandQuery, OpStockSelect, TaxInvSelect, TaxInvReturnSelect, TfrOutSelect, PurSelect, PurReturnSelect, TfrInSelect, StockLossSelect, StockAdjustDdSelect, StockAdjustAddSelect As String
            CommandQuery = "SELECT X.ItemCode AS ItemCode, X.ItemName AS ItemName, X.ItemSpec AS ItemSpec, X.Batch AS Batch, ISNULL(SUM(X.OpIn),0) AS OpIn, ISNULL(SUM(X.OpOut),0) AS OpOut, ISNULL(SUM(X.Inward),0) AS Inward, ISNULL(SUM(X.Outward),0) AS Outward FROM ("
            ' Match rule: the search text may appear anywhere in Name+' '+ItemSpec or in
            ' ItemGroup, but it must be a prefix of ItemCode. Example: "10" matches code "10A" and
            ' name "Bolt 10mm", but code "A10" only through its name, spec or group. Any % or _
            ' typed by the user acts as a LIKE wildcard.
            OpStockSelect = "SELECT ItemCode, Name AS ItemName, ItemSpec, Batch, OStock AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS WHERE ((Name+' ' + ItemSpec) LIKE '%'+@ItemName+'%' OR ItemCode LIKE @ItemName+'%' OR ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            TaxInvSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN TAXINVOICEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TAXINVOICE T ON T.BillNumber=TI.BillNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            TaxInvReturnSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN RETURNPURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=TI.ReturnPurchaseNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            TfrOutSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, TI.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, TI.UnitValue AS Outward FROM ITEMS I INNER JOIN TRANSFEROUTITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFEROUT T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            PurSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN PURCHASEITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN PURCHASE T ON T.PurchaseNumber=TI.PurchaseNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            PurReturnSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN RETURNSALESITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=TI.ReturnSalesNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            TfrInSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, TI.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime<@FromDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, TI.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN TRANSFERINITEMS TI ON TI.ItemCode+TI.Batch=I.ItemCode+I.Batch INNER JOIN TRANSFERIN T ON T.TfrNumber=TI.TfrNumber WHERE T.Present=1 AND T.BillTime>=@FromDate AND T.BillTime<@ToDate AND TI.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            StockLossSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, T.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate<@FromDate AND T.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, T.UnitValue AS Outward FROM ITEMS I INNER JOIN STOCKLOSS T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.LossDate>=@FromDate AND T.LossDate<@ToDate AND T.UnitValue>0 AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            StockAdjustDdSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, T.UnitValue AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate<@FromDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, 0 AS Inward, T.UnitValue AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch WHERE T.AdjustDate>=@FromDate AND T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Deduct' AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL "
            StockAdjustAddSelect = "SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, T.UnitValue AS OpIn, 0 AS OpOut, 0 AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch  WHERE T.AdjustDate<@FromDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add' AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%') UNION ALL SELECT I.ItemCode AS ItemCode, I.Name AS ItemName, I.ItemSpec AS ItemSpec, I.Batch AS Batch, 0 AS OpIn, 0 AS OpOut, T.UnitValue AS Inward, 0 AS Outward FROM ITEMS I INNER JOIN STOCKADJUST T ON T.ItemCode+T.Batch=I.ItemCode+I.Batch  WHERE T.AdjustDate>=@FromDate AND T.AdjustDate<@ToDate AND T.UnitValue>0 AND T.AddDeduct LIKE 'Add' AND ((I.Name+' '+I.ItemSpec) LIKE '%'+@ItemName+'%' OR I.ItemCode LIKE @ItemName+'%' OR I.ItemGroup LIKE '%'+@ItemName+'%'))X INNER JOIN ITEMS ON ITEMS.ItemCode+ITEMS.Batch=X.ItemCode+X.Batch GROUP BY X.ItemCode, X.ItemName, X.ItemSpec,X.Batch ORDER BY X.ItemName, X.ItemSpec, X.Batch"
            BalanceQuery = CommandQuery + OpStockSelect + TaxInvSelect + TaxInvReturnSelect + TfrOutSelect + PurSelect + PurReturnSelect + TfrInSelect + StockLossSelect + StockAdjustDdSelect + StockAdjustAddSelect
        End If
        cmd.CommandText = BalanceQuery
        ' Parameters are added in both branches; the unfiltered query simply never references
        ' @ItemName.
        cmd.Parameters.AddWithValue("@FromDate", fromDate)
        ' The upper bound is one day past toDate and the query compares with "<", so a toDate at
        ' midnight of day D admits everything up to the start of day D+1, which is the whole of
        ' day D. Pickers set from Today carry a midnight time.
        cmd.Parameters.AddWithValue("@ToDate", toDate.AddDays(1))
        cmd.Parameters.AddWithValue("@ItemName", ItemName)
        Readed = cmd.ExecuteReader()
        cmd.Dispose()
        While Readed.Read
            With dgacc.Rows
                ' Eight cells: serial, code, name and spec, batch, opening (OpIn-OpOut), in, out,
                ' and closing (opening+in-out). Example: OpIn 120, OpOut 45, Inward 30, Outward 20
                ' with QtyDecimal 2 gives 75.00, 30.00, 20.00 and 85.00.
                .Add(Slno, Readed("ItemCode").ToString, Readed("ItemName").ToString & " " & Readed("ItemSpec").ToString, Readed("Batch").ToString, FormatNumber(Val(Readed("OpIn")) - Val(Readed("OpOut")), QtyDecimal), FormatNumber(Val(Readed("Inward")), QtyDecimal), FormatNumber(Val(Readed("Outward")), QtyDecimal), FormatNumber(Val(Readed("OpIn")) - Val(Readed("OpOut")) + Val(Readed("Inward")) - Val(Readed("Outward")), QtyDecimal))
            End With
            Slno += 1
            ' Totals add the raw values rather than the formatted strings, so rounding to
            ' QtyDecimal happens once, when the labels are set.
            OpeningTotal = OpeningTotal + Readed("OpIn") - Readed("OpOut")
            StockIn += Readed("Inward")
            StockOut += Readed("Outward")
        End While
        Readed.Close()
        conn.Close()
        lblOpening.Text = FormatNumber(OpeningTotal, QtyDecimal)
        lblIn.Text = FormatNumber(StockIn, QtyDecimal)
        lblOut.Text = FormatNumber(StockOut, QtyDecimal)
        ' Uses the same formula as each row's closing cell, so it equals the sum of the rows'
        ' closings before rounding.
        lblClosing.Text = FormatNumber(OpeningTotal + StockIn - StockOut, QtyDecimal)
    End Sub
    ''' <summary>
    ''' Reads the print settings, copies the grid into an eight-column DataTable, and passes the
    ''' headings, dates and label totals as report parameters. It then shows the report in PrintBill
    ''' modally and disposes that form afterwards.
    ''' </summary>
    Private Sub printer()
        Dim dt1 As New DataTable
        Dim cnn As New SqlConnection
        cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cnn.Open()
        Dim cmd As SqlCommand
        Dim Dr As SqlDataReader
        cmd = cnn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dr = cmd.ExecuteReader()
        cmd.Dispose()
        ' FORMATPRINT must hold at least one row: the result of Read is not checked, so the field
        ' reads below depend on a row being present.
        Dr.Read()
        Dim heading1, heading2, heading3, heading4, heading5, ReportSize As String
        ' A HeaderReport value of 1 prints the five heading lines H1 to H5; any other value sends
        ' blank lines.
        If Dr("HeaderReport") = 1 Then
            heading1 = Dr("H1").ToString
            heading2 = Dr("H2").ToString
            heading3 = Dr("H3").ToString
            heading4 = Dr("H4").ToString
            heading5 = Dr("H5").ToString
        Else
            heading1 = ""
            heading2 = ""
            heading3 = ""
            heading4 = ""
            heading5 = ""
        End If
        ' ReportSize is read before the reader is closed because it comes from the same row.
        ReportSize = Dr("ReportSize")
        Dr.Close()
        cnn.Close()
        ' One string column per grid column, in the grid's order, named Field0 to Field7.
        With dt1
            .Columns.Add("Field0")
            .Columns.Add("Field1")
            .Columns.Add("Field2")
            .Columns.Add("Field3")
            .Columns.Add("Field4")
            .Columns.Add("Field5")
            .Columns.Add("Field6")
            .Columns.Add("Field7")
        End With
        ' Copies rows in display order. Each ToString call relies on every cell holding a value,
        ' which IncomeDisplayer's Add supplies for all eight cells.
        For Each row As DataGridViewRow In dgacc.Rows
            With dt1.Rows
                .Add(row.Cells(0).Value.ToString, row.Cells(1).Value.ToString, row.Cells(2).Value.ToString, row.Cells(3).Value.ToString, row.Cells(4).Value.ToString, row.Cells(5).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString)
            End With
        Next
        Dim cryRpt As ReportDocument
        cryRpt = New crStockQtyInOut
        cryRpt.SetDataSource(dt1)
        cryRpt.SetParameterValue("line1", heading1)
        cryRpt.SetParameterValue("line2", heading2)
        cryRpt.SetParameterValue("line3", heading3)
        cryRpt.SetParameterValue("line4", heading4)
        cryRpt.SetParameterValue("line5", heading5)
        ' The dates come from fromDate and toDate at print time, while the rows and totals come
        ' from the grid and labels as IncomeDisplayer last left them.
        cryRpt.SetParameterValue("fromdate", "From Date : " & fromDate.ToString("dd MMMM yyyy"))
        cryRpt.SetParameterValue("todate", "To Date : " & toDate.ToString("dd MMMM yyyy"))
        cryRpt.SetParameterValue("BillType", "STOCK QUANTITY IN & OUT")
        ' The totals are sent as the already formatted label text, so the report shows the same
        ' rounding as the screen.
        cryRpt.SetParameterValue("OpStock", lblOpening.Text.Trim)
        cryRpt.SetParameterValue("StockIn", lblIn.Text.Trim)
        cryRpt.SetParameterValue("StockOut", lblOut.Text.Trim)
        cryRpt.SetParameterValue("ClStock", lblClosing.Text.Trim)
        ' "A6" maps to PaperEnvelopeC6. Any value not listed leaves the report's own paper size
        ' unchanged.
        If ReportSize = "A4" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf ReportSize = "A5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf ReportSize = "A6" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf ReportSize = "B5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf ReportSize = "Default" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' ShowDialog blocks until the preview closes, and only then is PrintBill disposed.
        PrintBill.crvbill.ReportSource = cryRpt
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub
    Private Sub cmdprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        printer()
    End Sub
    ''' <summary>
    ''' Resets the search box to its placeholder and reloads all items with the current fromDate and
    ''' toDate.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Enter moves focus on to the To picker instead of generating the report.
    ''' </summary>
    Private Sub dtFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Both picker handlers rebuild the pair from both pickers, so fromDate is always the earlier
    ''' value. Example: From on day 10 and To on day 5 give fromDate day 5 and toDate day 10.
    ''' Neither handler refreshes the grid.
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
    ''' Enter here runs cmdGen_Click, which clears any search and lists all items for the new dates.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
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
    ''' Clears the "Search..." placeholder on entry so the user types into an empty box.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter runs the search; empty text or the placeholder lists all items instead. Square
    ''' brackets are refused with a beep because LIKE patterns treat them as character-set syntax,
    ''' and an apostrophe is replaced by a backtick before it reaches the box.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If Not txtSearch.Text.Trim = "Search..." And Not txtSearch.Text.Trim = "" Then
                IncomeDisplayer(txtSearch.Text.Trim)
            Else
                IncomeDisplayer("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = Chr(91) Or e.KeyChar = Chr(93) Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = Chr(39) Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    ''' <summary>
    ''' Restores the placeholder whenever the box is left empty, which the Enter handler then treats
    ''' as "all items".
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub
    ''' <summary>
    ''' Does the same as the refresh button: clears the search and reloads all items for the current
    ''' dates.
    ''' </summary>
    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        txtSearch.Text = "Search..."
        IncomeDisplayer("AllItemsList...")
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
