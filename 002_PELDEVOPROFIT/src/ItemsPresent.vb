' Shows, for one stock item, every document and stock movement that mentions it, one grid per
' kind: tax invoices, estimates, purchases, purchase returns, sales returns, purchase and sales
' orders, transfers in and out, stock losses and stock adjustments. Load takes the item from
' shared PublicModule values and then picks a loader. LoadItemsSub filters rows by item code when
' a code was passed; LoadItems otherwise matches the Category column against the item name. Both
' loaders run one query per grid over a single connection and close each reader before the next
' query. Clicking a View cell puts that row's full document number in the shared FrAcNum and opens
' the matching entry form, after a TransPerm check.
Imports System.Data.SqlClient

Public Class ItemsPresent
    Dim j As Integer
    Dim itemCode, itemName, itemSpec As String
    ''' <summary>
    ''' Sets the window back to Normal as the form closes. about_FormClosing handles the same event
    ''' with the same statement, so both run on every close.
    ''' </summary>
    Private Sub restore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub restore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form the same way the close button does, so FormClosing is raised here
        ' too.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' MdiParent is attached here only when MDIMain is already visible. restore_Load assigns it
    ''' again without that check, so the form is an MDI child either way.
    ''' </summary>
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub restore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Re-assigned even if the constructor already did it. MinimizeBox follows the shared
        ' Minimizer flag.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the item was taken (and cleared) by the first.
        If lblItem.Text <> "" Then Exit Sub
        ' A non-empty ItemCodeSub selects the search by code, labelled with code, name and spec;
        ' otherwise only the name is used.
        If ItemCodeSub <> "" Then
            itemCode = PublicModule.ItemCodeSub
            itemName = PublicModule.ItemNameSub
            itemSpec = PublicModule.ItemSpecSub
            ' The shared values are blanked once copied. Until a caller sets ItemCodeSub again, a
            ' later Load of a new ItemsPresent takes the name branch.
            ItemNameSub = ""
            ItemCodeSub = ""
            ItemSpecSub = ""
            ' For example, code A17, name Bolt and spec M8 give "A17 - Bolt - M8". This non-empty
            ' text is what the guard above tests.
            lblItem.Text = itemCode + " - " + itemName + " - " + itemSpec
            ' Called only after the fields are set, because its query parameter is read from
            ' itemCode.
            LoadItemsSub()
        Else
            ' Without a code, only ItemNameSub is read and it is left as it is. The label shows
            ' just the name, and LoadItems matches it against each table's Category column.
            itemName = PublicModule.ItemNameSub
            lblItem.Text = itemName
            LoadItems()
        End If
    End Sub

#Region "LoadItems"
    ''' <summary>
    ''' Fills all eleven grids with rows whose Category matches itemName. Each block follows the
    ''' same steps: set CommandText, run the reader, clear the grid, add one grid row per record,
    ''' then close the reader. If any block throws, the grids before it stay filled and the later
    ''' ones keep their old rows, and Finally still closes the reader and the connection.
    ''' </summary>
    Private Sub LoadItems()
        Dim con As New SqlClient.SqlConnection
        ' Built from the shared ServerName and DBName, so both must be set before this form loads.
        ' Open runs before the Try, so if it throws, the Finally below is not reached.
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=AppDbUser;Password='<password>'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        ' One parameter serves every query below, and If() turns a Nothing name into an empty
        ' string. LIKE gets the value with no wildcards added, so it must match the whole category
        ' text, and any % or _ inside the name acts as a wildcard. An empty value matches only
        ' empty categories.
        cmd.Parameters.AddWithValue("@Item", If(itemName, ""))
        ' Declared outside the Try so that Finally can close whichever reader is still open when a
        ' query or a row fails.
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
        ' Joins item lines to their invoice header. An invoice with several lines that match the
        ' item therefore gives one grid row per line, newest BillTime first.
        cmd.CommandText = "SELECT I.BillNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' The grid is cleared only after the query has succeeded, so a failing query leaves the
        ' grid's previous rows in place.
        dgInvoice.Rows.Clear()
        Do While dr.Read
            ' The five values are: the View button text, the shown number, the formatted time, the
            ' party name, and the full BillNumber in cell 4, which the click handlers read. The
            ' shown number is Prefix plus the last 8 characters. For example, prefix INV with
            ' BillNumber 123456789012 gives INV56789012, and a number shorter than 8 characters is
            ' kept whole.
            dgInvoice.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            ' Rows whose Present flag is False have all five cells painted IndianRed; other rows
            ' keep the default style.
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgInvoice.Rows(dgInvoice.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        ' This reader must be closed before the next ExecuteReader on the same connection.
        ' SqlClient allows only one open reader per connection unless multiple active result sets
        ' are enabled, and this connection string does not enable them.
        dr.Close()

        ' Estimates use the same layout and the same 12-hour time format as invoices, keyed by
        ' EstNumber.
        cmd.CommandText = "SELECT I.EstNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM ESTIMATEITEMS I INNER JOIN ESTIMATE T ON T.EstNumber=I.EstNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgEst.Rows.Clear()
        Do While dr.Read
            ' hh with tt gives 12-hour time, so 14:05:09 is shown as 02:05:09 PM. DateTime.Parse
            ' reads the stored text using the current culture.
            dgEst.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgEst.Rows(dgEst.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Purchases select no Prefix, so the shown number is only the last 8 characters of
        ' PurchaseNumber. The row still gets five values, so cell 4 holds the full number as in
        ' the other grids.
        cmd.CommandText = "SELECT I.PurchaseNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPurchase.Rows.Clear()
        Do While dr.Read
            dgPurchase.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPurchase.Rows(dgPurchase.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Purchase returns, like purchases, have no prefix and keep the time of day.
        cmd.CommandText = "SELECT I.ReturnPurchaseNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPR.Rows.Clear()
        Do While dr.Read
            dgPR.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPR.Rows(dgPR.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' From sales returns onward the format drops the time, showing only day, month name and
        ' year.
        cmd.CommandText = "SELECT I.ReturnSalesNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgSR.Rows.Clear()
        Do While dr.Read
            dgSR.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgSR.Rows(dgSR.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Purchase orders have a prefix and show the date only.
        cmd.CommandText = "SELECT I.PONumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM PURCHASEORDERITEMS I INNER JOIN PURCHASEORDER T ON T.PONumber=I.PONumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPO.Rows.Clear()
        Do While dr.Read
            dgPO.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPO.Rows(dgPO.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Sales orders use the same layout as purchase orders, keyed by SONumber.
        cmd.CommandText = "SELECT I.SONumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM SALESORDERITEMS I INNER JOIN SALESORDER T ON T.SONumber=I.SONumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgSO.Rows.Clear()
        Do While dr.Read
            dgSO.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgSO.Rows(dgSO.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Transfers in have no prefix and show the date only. Transfers in and out both link items
        ' to headers by TfrNumber, but each uses its own pair of tables.
        cmd.CommandText = "SELECT I.TfrNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM TRANSFERINITEMS I INNER JOIN TRANSFERIN T ON T.TfrNumber=I.TfrNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgTransferIn.Rows.Clear()
        Do While dr.Read
            dgTransferIn.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgTransferIn.Rows(dgTransferIn.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.TfrNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.Category AS ItemName FROM TRANSFEROUTITEMS I INNER JOIN TRANSFEROUT T ON T.TfrNumber=I.TfrNumber WHERE I.Category LIKE @Item ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgTransferOut.Rows.Clear()
        Do While dr.Read
            dgTransferOut.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgTransferOut.Rows(dgTransferOut.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Stock losses come straight from STOCKLOSS with no header join. The grid gets three
        ' values (date, quantity and unit) and has no View or number column, and no click handler
        ' exists for it.
        cmd.CommandText = "SELECT LossDate, Quantity, Unit FROM STOCKLOSS WHERE Category LIKE @Item ORDER BY LossDate DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgLoss.Rows.Clear()
        Do While dr.Read
            dgLoss.Rows.Add(DateTime.Parse(CStr(dr("LossDate"))).ToString("dd MMMM yyyy"), dr("Quantity"), dr("Unit"))
        Loop
        dr.Close()

        ' Adjustments follow the same pattern as losses. This last reader is closed here and again
        ' in Finally, and Close on a reader that is already closed does nothing.
        cmd.CommandText = "SELECT AdjustDate, Quantity, Unit FROM STOCKADJUST WHERE Category LIKE @Item ORDER BY AdjustDate DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgAdjust.Rows.Clear()
        Do While dr.Read
            dgAdjust.Rows.Add(DateTime.Parse(CStr(dr("AdjustDate"))).ToString("dd MMMM yyyy"), dr("Quantity"), dr("Unit"))
        Loop
        dr.Close()
        Finally
            ' On the failure path, a query or a row conversion that throws leaves its reader open,
            ' and it is closed here. con.Close then releases the connection for every run that
            ' reached the Try.
            If dr IsNot Nothing Then dr.Close()
            con.Close()
        End Try
    End Sub
#End Region

#Region "LoadItemsSub"
    ''' <summary>
    ''' Fills the same eleven grids with the same row layout as LoadItems, except that every query
    ''' matches an ItemCode column against itemCode instead of Category against the name.
    ''' </summary>
    Private Sub LoadItemsSub()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=AppDbUser;Password='<password>'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        ' @Code follows the same LIKE rules as @Item. No wildcards are added, so the whole code
        ' must match, and Nothing becomes an empty string.
        cmd.Parameters.AddWithValue("@Code", If(itemCode, ""))
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
        ' One grid row is added per matching item line, so an invoice that lists the same code
        ' twice appears twice.
        cmd.CommandText = "SELECT I.BillNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemCode FROM TAXINVOICEITEMS I INNER JOIN TAXINVOICE T ON T.BillNumber=I.BillNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgInvoice.Rows.Clear()
        Do While dr.Read
            dgInvoice.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgInvoice.Rows(dgInvoice.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.EstNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemCode FROM ESTIMATEITEMS I INNER JOIN ESTIMATE T ON T.EstNumber=I.EstNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgEst.Rows.Clear()
        Do While dr.Read
            dgEst.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgEst.Rows(dgEst.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.PurchaseNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemCode FROM PURCHASEITEMS I INNER JOIN PURCHASE T ON T.PurchaseNumber=I.PurchaseNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPurchase.Rows.Clear()
        Do While dr.Read
            dgPurchase.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPurchase.Rows(dgPurchase.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' From here on the ItemCode column is aliased ItemName. The loops never read that column,
        ' so the alias has no effect on the grids.
        cmd.CommandText = "SELECT I.ReturnPurchaseNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM RETURNPURCHASEITEMS I INNER JOIN RETURNPURCHASE T ON T.ReturnPurchaseNumber=I.ReturnPurchaseNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPR.Rows.Clear()
        Do While dr.Read
            dgPR.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy hh:mm:ss tt"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPR.Rows(dgPR.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Date-only format from sales returns through transfers out, the same as in LoadItems.
        cmd.CommandText = "SELECT I.ReturnSalesNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM RETURNSALESITEMS I INNER JOIN RETURNSALES T ON T.ReturnSalesNumber=I.ReturnSalesNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgSR.Rows.Clear()
        Do While dr.Read
            dgSR.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgSR.Rows(dgSR.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.PONumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM PURCHASEORDERITEMS I INNER JOIN PURCHASEORDER T ON T.PONumber=I.PONumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgPO.Rows.Clear()
        Do While dr.Read
            dgPO.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgPO.Rows(dgPO.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.SONumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM SALESORDERITEMS I INNER JOIN SALESORDER T ON T.SONumber=I.SONumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgSO.Rows.Clear()
        Do While dr.Read
            dgSO.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgSO.Rows(dgSO.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.TfrNumber AS BillNumber, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM TRANSFERINITEMS I INNER JOIN TRANSFERIN T ON T.TfrNumber=I.TfrNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgTransferIn.Rows.Clear()
        Do While dr.Read
            dgTransferIn.Rows.Add("View", Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgTransferIn.Rows(dgTransferIn.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        cmd.CommandText = "SELECT I.TfrNumber AS BillNumber, T.Prefix AS Prefix, T.Name AS Name, T.Present AS Present, T.BillTime AS BillTime, I.ItemCode AS ItemName FROM TRANSFEROUTITEMS I INNER JOIN TRANSFEROUT T ON T.TfrNumber=I.TfrNumber WHERE I.ItemCode LIKE @Code ORDER BY T.BillTime DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgTransferOut.Rows.Clear()
        Do While dr.Read
            dgTransferOut.Rows.Add("View", dr("Prefix") & Microsoft.VisualBasic.Right(CStr(dr("BillNumber")), 8), DateTime.Parse(CStr(dr("BillTime"))).ToString("dd MMMM yyyy"), dr("Name"), dr("BillNumber"))
            If dr("Present") = False Then
                For j As Integer = 0 To 4
                    dgTransferOut.Rows(dgTransferOut.Rows.Count - 1).Cells(j).Style.BackColor = Color.IndianRed
                Next
            End If
        Loop
        dr.Close()

        ' Losses and adjustments filter on their own ItemCode column, with no join.
        cmd.CommandText = "SELECT LossDate, Quantity, Unit FROM STOCKLOSS WHERE ItemCode LIKE @Code ORDER BY LossDate DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgLoss.Rows.Clear()
        Do While dr.Read
            dgLoss.Rows.Add(DateTime.Parse(CStr(dr("LossDate"))).ToString("dd MMMM yyyy"), dr("Quantity"), dr("Unit"))
        Loop
        dr.Close()

        cmd.CommandText = "SELECT AdjustDate, Quantity, Unit FROM STOCKADJUST WHERE ItemCode LIKE @Code ORDER BY AdjustDate DESC"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        dgAdjust.Rows.Clear()
        Do While dr.Read
            dgAdjust.Rows.Add(DateTime.Parse(CStr(dr("AdjustDate"))).ToString("dd MMMM yyyy"), dr("Quantity"), dr("Unit"))
        Loop
        dr.Close()
        Finally
            ' Closes any reader left open by a failure, then the connection, as in LoadItems.
            If dr IsNot Nothing Then dr.Close()
            con.Close()
        End Try
    End Sub
#End Region

#Region "Cell Content Click"
    ''' <summary>
    ''' Opens the invoice behind a row. TransPerm values 1, 3, 5 and 7 (the odd ones) are refused
    ''' before anything else is checked, while 0, 2, 4 and 6 pass. Credit notes, sales orders and
    ''' transfers out use this same test.
    ''' </summary>
    Private Sub dgInvoice_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInvoice.CellContentClick
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view invoice.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                ' Only column 0, the View cell, opens a form; clicks elsewhere do nothing. FrAcNum
                ' takes the full number from cell 4 before the form is created, since it is the
                ' only value handed to that form. Any exception, such as an empty cell 4, is
                ' swallowed and the click has no effect.
                If dgInvoice.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgInvoice.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New InvoiceTax
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgEst_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEst.CellContentClick
        ' Estimates have their own rule: 2, 3, 6 and 7 are refused, the values with the 2 bit set.
        ' So 1 and 5 may open estimates but not invoices.
        If TransPerm = 2 Or TransPerm = 3 Or TransPerm = 6 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view Estimate/Quotation.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgEst.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgEst.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New Estimate
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgPurchase_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPurchase.CellContentClick
        ' Purchase-side documents (purchases, debit notes, purchase orders and transfers in) are
        ' refused for any TransPerm of 4 or more. For example, 3 is refused invoices and estimates
        ' but allowed here.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view Purchase.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgPurchase.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgPurchase.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New PurchaseEntry
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgPR_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPR.CellContentClick
        ' Purchase returns share the purchase rule: 4 and above are refused.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view Debit Note.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgPR.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgPR.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New ReturnPurchase
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgSR_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSR.CellContentClick
        ' Credit notes use the invoice rule, so odd values are refused.
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view Credit Note.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgSR.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgSR.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New ReturnSales
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgPO_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPO.CellContentClick
        ' Purchase orders use the purchase rule.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view Purchase Order.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgPO.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgPO.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New OrderPurchase
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgSO_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSO.CellContentClick
        ' Sales orders use the invoice rule.
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view Sales Order.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgSO.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgSO.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New OrderSales
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgTransferIn_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTransferIn.CellContentClick
        ' Transfers in use the purchase rule; the message does not name the document type.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view this entry.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgTransferIn.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgTransferIn.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New TransferIn
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgTransferOut_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTransferOut.CellContentClick
        ' Transfers out use the invoice rule, so a value of 4 may view transfers out but not
        ' transfers in.
        If TransPerm = 1 Or TransPerm = 3 Or TransPerm = 5 Or TransPerm = 7 Then
            MsgBox("You don't have the privilege to view this entry.", MsgBoxStyle.Exclamation, "Alert")
        Else
            Try
                If dgTransferOut.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgTransferOut.CurrentRow.Cells(4).Value.ToString
                    Dim ie As New TransferOut
                    ie.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region

End Class
