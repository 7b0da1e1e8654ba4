' Lists soft-deleted documents of one chosen kind and brings them back on request. The combo box
' picks a table, Loader fills the grid with that table's rows whose Present flag is 0, and a click
' on the first column flips Present to 1 through MoveFromBin. For invoices, purchases, debit
' notes, credit notes and transfers, the document's line quantities are also applied to ITEMS
' stock, either just before or just after the flag changes. The grid's fifth column holds the full
' document number, and every database step reads it: MoveFromBin through the shared row index j,
' the stock methods through the current row. Each step opens and closes its own connection.
Imports System.Data.SqlClient

Public Class restore
    ''' <summary>
    ''' Row index of the grid row being restored. dgadmit_CellContentClick sets it just before
    ''' MoveFromBin reads cell 4 of that row, and it keeps its last value between clicks.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Puts the window back to normal size as the form closes.
    ''' </summary>
    Private Sub restore_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        WindowState = FormWindowState.Normal
    End Sub
    Private Sub restore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and the FormClosing handlers then reset the window state.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' A second handler on the same FormClosing event. It runs as well and sets the same state, so
    ''' together they leave the form at normal size.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        WindowState = FormWindowState.Normal
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' MdiParent is set here whatever MDIMain.Visible was in the constructor. Setting cmbBillType
    ''' to Tax Invoice makes that the default kind, and the grid is filled by
    ''' cmbBillType_SelectedIndexChanged, which keys on this text.
    ''' </summary>
    Private Sub restore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MinimizeBox = Minimizer
        cmbBillType.Text = "Tax Invoice"
    End Sub
    
    ''' <summary>
    ''' Refills dgadmit with the rows of TableName whose Present is 0, newest BillTime first. Each
    ''' grid row gets the button text Restore, a shown number, BillTime, Name and, in column 4, the
    ''' full document number. MoveFromBin and the stock methods later use that column as the key.
    ''' The branches differ only in which number column they read and in whether a Prefix column
    ''' goes before the number.
    ''' </summary>
    Private Sub Loader(TableName As String)
        Dim con As New SqlConnection
        ' Built from the shared ServerName and DBName. The same string is repeated in every method
        ' that touches the database, so a change to it must be made in each of them.
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        If TableName = "PURCHASE" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            ' Rows are cleared only after ExecuteReader returns, so if the query throws, the grid
            ' still shows the previous kind's rows.
            dgadmit.Rows.Clear()
            Do While rdr.Read
                ' The shown number is the last 8 characters of PurchaseNumber, and a number of 8
                ' or fewer characters is shown whole. For example, 0000012345 shows as 00012345,
                ' while column 4 keeps 0000012345.
                Me.dgadmit.Rows.Add("Restore", Microsoft.VisualBasic.Right(rdr("PurchaseNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("PurchaseNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "RETURNSALES" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                ' Kinds with a Prefix column show it before the trimmed number. For example,
                ' Prefix CN and number 0000012345 give CN00012345, while column 4 still holds only
                ' the bare number.
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("ReturnSalesNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("ReturnSalesNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "RETURNPURCHASE" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", Microsoft.VisualBasic.Right(rdr("ReturnPurchaseNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("ReturnPurchaseNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "TAXINVOICE" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("BillNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("BillNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "SALESORDER" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("SONumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("SONumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "PURCHASEORDER" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("PONumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("PONumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "TRANSFERIN" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                ' Transfer In rows, like Purchase, Debit Note and Expense rows, have no Prefix
                ' added to the shown number.
                Me.dgadmit.Rows.Add("Restore", Microsoft.VisualBasic.Right(rdr("TfrNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("TfrNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "TRANSFEROUT" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("TfrNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("TfrNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "SERVICE" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("ServiceNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("ServiceNumber").ToString)
            Loop
            rdr.Close()
        ElseIf TableName = "EXPENSE" Then
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", Microsoft.VisualBasic.Right(rdr("ExpNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("ExpNumber").ToString)
            Loop
            rdr.Close()
        Else
            ' Any table name not matched above lands here, so that table must have Prefix and
            ' EstNumber columns. cmbBillType_SelectedIndexChanged passes ESTIMATE for every label
            ' it does not recognise.
            sqlcmd.CommandText = "SELECT * FROM " & TableName & " WHERE Present=0 ORDER BY BillTime DESC"
            Dim rdr As SqlDataReader = sqlcmd.ExecuteReader
            dgadmit.Rows.Clear()
            Do While rdr.Read
                Me.dgadmit.Rows.Add("Restore", rdr("Prefix").ToString + Microsoft.VisualBasic.Right(rdr("EstNumber").ToString, 8), rdr("BillTime").ToString, rdr("Name").ToString, rdr("EstNumber").ToString)
            Loop
            rdr.Close()
        End If
        con.Close()
    End Sub

    ''' <summary>
    ''' Marks the document in row j as present again by setting Present to 1 in TableName, matching
    ''' on that table's number column. The key is the full number from cell 4, not the shortened
    ''' number shown in column 1. It must be called while j still points at the clicked row and
    ''' before that row is removed from the grid.
    ''' </summary>
    Private Sub MoveFromBin(ByVal TableName As String)
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        If TableName = "PURCHASE" Then
            ' LIKE with a key free of % and _ matches the same text as =, but a % or _ inside a
            ' stored number would match more widely. Every row with that number is updated,
            ' whatever its current Present.
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE PurchaseNumber LIKE @Number"
        ElseIf TableName = "RETURNSALES" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE ReturnSalesNumber LIKE @Number"
        ElseIf TableName = "RETURNPURCHASE" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE ReturnPurchaseNumber LIKE @Number"
        ElseIf TableName = "TAXINVOICE" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE BillNumber LIKE @Number"
        ElseIf TableName = "SALESORDER" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE SONumber LIKE @Number"
        ElseIf TableName = "PURCHASEORDER" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE PONumber LIKE @Number"
        ElseIf TableName = "TRANSFERIN" Then
            ' TRANSFERIN and TRANSFEROUT share the TfrNumber column name but are separate tables,
            ' so the table name in the statement keeps them apart.
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE TfrNumber LIKE @Number"
        ElseIf TableName = "TRANSFEROUT" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE TfrNumber LIKE @Number"
        ElseIf TableName = "SERVICE" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE ServiceNumber LIKE @Number"
        ElseIf TableName = "EXPENSE" Then
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE ExpNumber LIKE @Number"
        Else
            sqlcmd.CommandText = "UPDATE " & TableName & " SET Present=1 WHERE EstNumber LIKE @Number"
        End If
        ' Row j is read here, not CurrentRow. Both point at the same row when this is called from
        ' the click handler, because j is taken from CurrentCell just before.
        sqlcmd.Parameters.AddWithValue("@Number", dgadmit.Rows.Item(j).Cells(4).Value.ToString)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub

    ''' <summary>
    ''' Maps each label to its table and renames columns 1 and 3 to suit that kind. Loader runs
    ''' before the headers change, so if it throws, the headers keep their previous text.
    ''' </summary>
    Private Sub cmbBillType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBillType.SelectedIndexChanged
        If cmbBillType.Text = "Tax Invoice" Then
            Loader("TAXINVOICE")
            dgadmit.Columns(1).HeaderText = "Invoice No."
            dgadmit.Columns(3).HeaderText = "Customer"
        ElseIf cmbBillType.Text = "Purchase Entry" Then
            Loader("PURCHASE")
            dgadmit.Columns(1).HeaderText = "Purchase No."
            dgadmit.Columns(3).HeaderText = "Distributor"
        ElseIf cmbBillType.Text = "Debit Note" Then
            Loader("RETURNPURCHASE")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Distributor"
        ElseIf cmbBillType.Text = "Credit Note" Then
            Loader("RETURNSALES")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Customer"
        ElseIf cmbBillType.Text = "Sales Order" Then
            Loader("SALESORDER")
            dgadmit.Columns(1).HeaderText = "SO No."
            dgadmit.Columns(3).HeaderText = "Customer"
        ElseIf cmbBillType.Text = "Purchase Order" Then
            Loader("PURCHASEORDER")
            dgadmit.Columns(1).HeaderText = "PO No."
            dgadmit.Columns(3).HeaderText = "Distributor"
        ElseIf cmbBillType.Text = "Transfer In" Then
            Loader("TRANSFERIN")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Name"
        ElseIf cmbBillType.Text = "Transfer Out" Then
            Loader("TRANSFEROUT")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Name"
        ElseIf cmbBillType.Text = "Service Intake" Then
            Loader("SERVICE")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Name"
        ElseIf cmbBillType.Text = "Expense" Then
            Loader("EXPENSE")
            dgadmit.Columns(1).HeaderText = "Entry No."
            dgadmit.Columns(3).HeaderText = "Name"
        Else
            ' Any label not matched above, including an empty one, loads ESTIMATE.
            Loader("ESTIMATE")
            dgadmit.Columns(1).HeaderText = "Est No."
            dgadmit.Columns(3).HeaderText = "Customer"
        End If
    End Sub

    Private Sub dgadmit_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgadmit.CellContentClick
        ' Any exception on a row click ends the handler with a message. The RemoveAt below is then skipped, so
        ' the row stays listed. Steps already run before the failure keep their effect, because
        ' each one opens its own connection and commits on its own.
        Try
            With Me.dgadmit
                ' j is set before any check, so a click outside column 0 also moves it.
                j = .CurrentCell.RowIndex
                ' Only column 0, the Restore button, starts a restore. Clicks in other columns
                ' change nothing else.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to restore this record?", MsgBoxStyle.YesNo, "Restore Record") = MsgBoxResult.Yes Then
                        ' For sales, purchase, debit note and credit note documents, stock is
                        ' changed first and the document leaves the bin second.
                        If cmbBillType.Text = "Tax Invoice" Then
                            Call StockInvoiceRestorer()
                            Call MoveFromBin("TAXINVOICE")
                        ElseIf cmbBillType.Text = "Purchase Entry" Then
                            Call StockPurchaseRestorer()
                            Call MoveFromBin("PURCHASE")
                        ElseIf cmbBillType.Text = "Debit Note" Then
                            Call StockPRRestorer()
                            Call MoveFromBin("RETURNPURCHASE")
                        ElseIf cmbBillType.Text = "Credit Note" Then
                            Call StockSRRestorer()
                            Call MoveFromBin("RETURNSALES")
                        ElseIf cmbBillType.Text = "Sales Order" Then
                            ' Orders only flip Present, and their lines are not applied to stock.
                            Call MoveFromBin("SALESORDER")
                        ElseIf cmbBillType.Text = "Purchase Order" Then
                            Call MoveFromBin("PURCHASEORDER")
                        ElseIf cmbBillType.Text = "Transfer In" Then
                            ' Transfers run in the other order: the document leaves the bin first,
                            ' then stock is changed.
                            Call MoveFromBin("TRANSFERIN")
                            Call StockTfrInRestorer()
                        ElseIf cmbBillType.Text = "Transfer Out" Then
                            Call MoveFromBin("TRANSFEROUT")
                            Call StockTfrOutRestorer()
                        ElseIf cmbBillType.Text = "Service Intake" Then
                            ' Service, expense and estimate documents also only flip Present.
                            Call MoveFromBin("SERVICE")
                        ElseIf cmbBillType.Text = "Expense" Then
                            Call MoveFromBin("EXPENSE")
                        Else
                            Call MoveFromBin("ESTIMATE")
                        End If
                        ' The row leaves the grid only after every step has returned. j is still
                        ' the index captured at the start of the handler.
                        .Rows.RemoveAt(j)
                    End If
                End If
            End With
        Catch ex As Exception
            ' When e.RowIndex is -1, as for a header cell, the exception is dropped without a
            ' message.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Critical, "Restore Record")
        End Try
    End Sub
    ''' <summary>
    ''' Subtracts the quantities of the current row's invoice from ITEMS stock. The key comes from
    ''' CurrentRow cell 4, so this must run while the restored row is still current and before it is
    ''' removed.
    ''' </summary>
    Private Sub StockInvoiceRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' The derived table sums UnitValue per ItemCode and Batch per document and works out the
        ' new stock from the current one. Only the rows for this document are written back. For
        ' example, with Stock 50 and two lines of this invoice for that item and batch with
        ' UnitValue 3 and 2, InvoiceQty is 5 and Stock becomes 45. Items are matched on ItemCode
        ' and Batch column by column. Items with no line on the document are left untouched. The
        ' statement does not check Present, so each run applies the quantities again.
        sqlcmd.CommandText = "UPDATE ITEMS " & _
                             "SET Stock=NewSum " & _
                             "FROM ITEMS " & _
                             "JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TAXINVOICEITEMS.BillNumber, ITEMS.Stock, SUM(TAXINVOICEITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(TAXINVOICEITEMS.UnitValue) NewSum FROM ITEMS JOIN TAXINVOICEITEMS ON TAXINVOICEITEMS.ItemCode=ITEMS.ItemCode AND TAXINVOICEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TAXINVOICEITEMS.BillNumber) T " & _
                             "ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch " & _
                             "WHERE T.BillNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Adds the current row's purchase quantities back to ITEMS stock. The statement has the same
    ''' shape as the invoice one, with + in place of -.
    ''' </summary>
    Private Sub StockPurchaseRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' For example, Stock 20 with two lines of this purchase for that item and batch, of
        ' UnitValue 4 and 6, gives InvoiceQty 10 and Stock 30. Purchase lines whose ItemCode and
        ' Batch have no ITEMS row are dropped by the inner join.
        sqlcmd.CommandText = "UPDATE ITEMS " & _
                             "SET Stock=NewSum " & _
                             "FROM ITEMS " & _
                             "JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, PURCHASEITEMS.PurchaseNumber, ITEMS.Stock, SUM(PURCHASEITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(PURCHASEITEMS.UnitValue) NewSum FROM ITEMS JOIN PURCHASEITEMS ON PURCHASEITEMS.ItemCode=ITEMS.ItemCode AND PURCHASEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, PURCHASEITEMS.PurchaseNumber) T " & _
                             "ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch " & _
                             "WHERE T.PurchaseNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Subtracts the current row's debit note quantities from ITEMS stock, matched on ItemCode and
    ''' Batch.
    ''' </summary>
    Private Sub StockPRRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' For example, Stock 12 and one debit note line of UnitValue 5 leave Stock 7. No lower
        ' bound is applied, so Stock 3 with UnitValue 5 gives -2.
        sqlcmd.CommandText = "UPDATE ITEMS " & _
                             "SET Stock=NewSum " & _
                             "FROM ITEMS " & _
                             "JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, RETURNPURCHASEITEMS.ReturnPurchaseNumber, ITEMS.Stock, SUM(RETURNPURCHASEITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(RETURNPURCHASEITEMS.UnitValue) NewSum FROM ITEMS JOIN RETURNPURCHASEITEMS ON RETURNPURCHASEITEMS.ItemCode=ITEMS.ItemCode AND RETURNPURCHASEITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, RETURNPURCHASEITEMS.ReturnPurchaseNumber) T " & _
                             "ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch " & _
                             "WHERE T.ReturnPurchaseNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Adds the current row's credit note quantities back to ITEMS stock.
    ''' </summary>
    Private Sub StockSRRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' For example, Stock 0 plus credit note lines of 2 and 1 for the same item and batch gives
        ' InvoiceQty 3 and Stock 3.
        sqlcmd.CommandText = "UPDATE ITEMS " & _
                             "SET Stock=NewSum " & _
                             "FROM ITEMS " & _
                             "JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, RETURNSALESITEMS.ReturnSalesNumber, ITEMS.Stock, SUM(RETURNSALESITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(RETURNSALESITEMS.UnitValue) NewSum FROM ITEMS JOIN RETURNSALESITEMS ON RETURNSALESITEMS.ItemCode=ITEMS.ItemCode AND RETURNSALESITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, RETURNSALESITEMS.ReturnSalesNumber) T " & _
                             "ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch " & _
                             "WHERE T.ReturnSalesNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Adds the current row's transfer-in quantities to ITEMS stock. In the click handler it runs
    ''' after MoveFromBin has already set Present.
    ''' </summary>
    Private Sub StockTfrInRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' The document filter sits in the outer WHERE, so the derived table sums the lines of
        ' every transfer-in document before the rows for this number are chosen.
        sqlcmd.CommandText = "UPDATE ITEMS SET Stock=NewSum FROM ITEMS JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TRANSFERINITEMS.TfrNumber, ITEMS.Stock, SUM(TRANSFERINITEMS.UnitValue) InvoiceQty, ITEMS.Stock+ SUM(TRANSFERINITEMS.UnitValue) NewSum FROM ITEMS JOIN TRANSFERINITEMS ON TRANSFERINITEMS.ItemCode=ITEMS.ItemCode AND TRANSFERINITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TRANSFERINITEMS.TfrNumber) T ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch WHERE T.TfrNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Subtracts the current row's transfer-out quantities from ITEMS stock. In the click handler
    ''' it runs after MoveFromBin has already set Present.
    ''' </summary>
    Private Sub StockTfrOutRestorer()
        Dim con As New SqlConnection
        Dim Invoice As String
        Invoice = dgadmit.CurrentRow.Cells(4).Value.ToString
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim sqlcmd As SqlCommand = con.CreateCommand
        ' For example, Stock 40 and lines of 10 and 5 on this transfer give InvoiceQty 15 and
        ' Stock 25. Only TRANSFEROUTITEMS is joined, so a transfer-in with the same TfrNumber does
        ' not add to the sum.
        sqlcmd.CommandText = "UPDATE ITEMS " & _
                            "SET Stock=NewSum " & _
                            "FROM ITEMS " & _
                            "JOIN(SELECT ITEMS.ItemCode, ITEMS.Batch, TRANSFEROUTITEMS.TfrNumber, ITEMS.Stock, SUM(TRANSFEROUTITEMS.UnitValue) InvoiceQty, ITEMS.Stock- SUM(TRANSFEROUTITEMS.UnitValue) NewSum FROM ITEMS JOIN TRANSFEROUTITEMS ON TRANSFEROUTITEMS.ItemCode=ITEMS.ItemCode AND TRANSFEROUTITEMS.Batch=ITEMS.Batch GROUP BY ITEMS.ItemCode, ITEMS.Batch, ITEMS.Stock, TRANSFEROUTITEMS.TfrNumber) T " & _
                            "ON T.ItemCode=ITEMS.ItemCode AND T.Batch=ITEMS.Batch " & _
                            "WHERE T.TfrNumber LIKE @Invoice"
        sqlcmd.Parameters.AddWithValue("@Invoice", Invoice)
        sqlcmd.ExecuteNonQuery()
        sqlcmd.Dispose()
        con.Close()
    End Sub
End Class
