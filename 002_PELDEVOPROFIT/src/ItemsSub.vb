' Windows Forms MDI child for creating and editing item master rows in the ITEMS table of a SQL
' Server Express database. On load it fills the name, spec, group and unit dropdowns from values
' already stored in ITEMS, and when ItemNameSub holds a name it opens that item for editing with
' the name locked. updater writes the form back to the row matched by name, code and original
' batch, then copies a newly entered batch onto that item's batchless transaction lines. Hider
' deletes an item that no transaction table mentions, and otherwise only flags it as not present.
' Each database method builds the same connection string from ServerName and DBName and opens and
' closes its own connection.
Partial Public Class ItemsSub
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblhead As System.Windows.Forms.Label
    Friend WithEvents txtSalesPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents txtPurchasePrice As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscPercent As System.Windows.Forms.TextBox
    Friend WithEvents cmbSpec As System.Windows.Forms.ComboBox
    Friend WithEvents grpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents txtMRP As System.Windows.Forms.TextBox
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents txtHSN As System.Windows.Forms.TextBox
    Friend WithEvents txtCess As System.Windows.Forms.TextBox
    Friend WithEvents cmbName As System.Windows.Forms.ComboBox
    Friend WithEvents txtMOQ As System.Windows.Forms.TextBox
    Friend WithEvents txtOpStock As System.Windows.Forms.TextBox
    Friend WithEvents cmbUnit As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents txtOpRate As System.Windows.Forms.TextBox
    Friend WithEvents txtBatch As System.Windows.Forms.TextBox
    Friend WithEvents txtBarCode As System.Windows.Forms.TextBox
    Friend WithEvents txtWSPrice As System.Windows.Forms.TextBox
    Friend WithEvents cmbGoodsType As System.Windows.Forms.ComboBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' Set to 1 just before the Ctrl+Enter shortcut calls cmdadd_Click.
    ''' </summary>
    Dim EnAlt As Integer
    Dim QtyDecimal As Integer, rowindex As Integer
    Dim rdm As New Random()
    Dim allowChrs As Char() = "0123456789".ToCharArray()
    ''' <summary>
    ''' Escape closes the form. Ctrl+Enter runs the add handler, but only when Control is the sole
    ''' modifier, because Modifiers is compared for equality, so Ctrl+Shift+Enter does nothing.
    ''' </summary>
    Private Sub Items_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then : Me.Close()
        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            EnAlt = 1 : cmdadd_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Sets the window back to Normal on every close, whether the close comes from Escape or from
    ''' the window itself.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' The dropdowns are filled before the item name is placed in cmbName, so the edited item's
    ''' name is set after the list has been rebuilt.
    ''' </summary>
    Private Sub fees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain : Me.MinimizeBox = Minimizer : currncy()
        CmbParticularLoad()
        ' ItemNameSub is a one-shot hand-off. It is cleared right after use, so the next time the
        ' form opens without a name it opens as a blank new item, and cmbName is disabled so the
        ' name of an item being edited can't change.
        If ItemNameSub <> "" Then : Me.Text = ItemNameSub : lblhead.Text = ItemNameSub : cmbName.Text = ItemNameSub : ItemNameSub = ""
            loader("AllItemsList...") : cmbName.Enabled = False : End If
        ' Goods type defaults to "Product", a finished good, on every load, including after an
        ' existing item has been loaded.
        cmbGoodsType.Text = "Product" : grpGroup.Enabled = True
    End Sub
    ''' <summary>
    ''' Runs four DISTINCT queries in turn over one connection. Each reader is closed before the
    ''' next ExecuteReader because a SqlConnection normally allows only one open reader at a time. A
    ''' NULL value in a column comes back as DBNull, whose ToString is an empty string, so it shows
    ''' as a blank entry in the list.
    ''' </summary>
    Private Sub CmbParticularLoad()
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim com As SqlClient.SqlCommand
        Dim MyDataReader As SqlClient.SqlDataReader
        cn.ConnectionString = "Server=(" & ServerName _
                            & ");Data Source=" & ServerName _
                            & "\SQLEXPRESS;Database=" & DBName _
                            & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open() : com = cn.CreateCommand
        com.CommandText = "SELECT DISTINCT(Name) FROM ITEMS"
        MyDataReader = com.ExecuteReader() : com.Dispose() : cmbName.Items.Clear()
        While MyDataReader.Read() : cmbName.Items.Add(MyDataReader("Name").ToString()) : End While : MyDataReader.Close()
        com.CommandText = "SELECT DISTINCT(ItemSpec) FROM ITEMS"
        MyDataReader = com.ExecuteReader() : com.Dispose() : cmbSpec.Items.Clear()
        While MyDataReader.Read() : cmbSpec.Items.Add(MyDataReader("ItemSpec").ToString()) : End While : MyDataReader.Close()
        com.CommandText = "SELECT DISTINCT(ItemGroup) FROM ITEMS"
        MyDataReader = com.ExecuteReader() : com.Dispose() : cmbGroup.Items.Clear()
        While MyDataReader.Read() : cmbGroup.Items.Add(MyDataReader("ItemGroup").ToString()) : End While : MyDataReader.Close()
        com.CommandText = "SELECT DISTINCT(Unit) FROM ITEMS"
        MyDataReader = com.ExecuteReader() : com.Dispose() : cmbUnit.Items.Clear()
        While MyDataReader.Read() : cmbUnit.Items.Add(MyDataReader("Unit").ToString()) : End While : MyDataReader.Close()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Returns 1 when the item was deleted or flagged, and 0 when the user answers No. The
    ''' existence check matches with LIKE, so % or _ inside a code act as wildcards there, while the
    ''' DELETE and UPDATE match the code exactly with =.
    ''' </summary>
    Public Function Hider(att As String) As Integer
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim com As SqlClient.SqlCommand
        Hider = 0
        cn.ConnectionString = "Server=(" & ServerName _
                            & ");Data Source=" & ServerName _
                            & "\SQLEXPRESS;Database=" & DBName _
                            & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open() : com = cn.CreateCommand
        com.Parameters.AddWithValue("@att", att)
        ' Only whether at least one row comes back matters, not how many. The outer DISTINCT over
        ' the UNION ALL just collapses repeats across the eleven transaction tables.
        com.CommandText = "SELECT DISTINCT(ItemCode) FROM " _
                        & "(SELECT DISTINCT(ItemCode) FROM TAXINVOICEITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM ESTIMATEITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM PURCHASEITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM RETURNPURCHASEITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM RETURNSALESITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM SALESORDERITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM PURCHASEORDERITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM TRANSFERINITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM TRANSFEROUTITEMS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM STOCKLOSS WHERE ItemCode LIKE @att " _
                        & "UNION ALL SELECT DISTINCT(ItemCode) FROM STOCKADJUST WHERE ItemCode LIKE @att)X"
        Dim MyDataReader As SqlClient.SqlDataReader = com.ExecuteReader() : com.Dispose()
        ' No match in any transaction table means nothing refers to the code, so the row can be
        ' deleted outright. For example, a code found in PURCHASEITEMS goes to the Else branch and
        ' is only hidden by setting Present to 0.
        If MyDataReader.Read = False Then
            ' The reader has to be closed before ExecuteNonQuery runs on the same connection.
            MyDataReader.Close()
            If MsgBox("Are you sure want to remove this Item permanently?", MsgBoxStyle.YesNo, "Remove Item") = MsgBoxResult.Yes Then
                com.CommandText = "DELETE FROM ITEMS WHERE ItemCode = @att"
                com.ExecuteNonQuery() : com.Dispose()
                Hider = 1
            End If
        Else
            MyDataReader.Close()
            If MsgBox("This Item Code is present in some transactions. Are you sure want to move this Item to removed list?", MsgBoxStyle.YesNo, "Remove Item") = MsgBoxResult.Yes Then
                com.CommandText = "UPDATE ITEMS SET Present=0 WHERE ItemCode = @att"
                com.ExecuteNonQuery() : com.Dispose()
                Hider = 1
            End If
        End If
        cn.Close()
    End Function
    ''' <summary>
    ''' Saves the edit to ITEMS, and then, only when the batch box is enabled, stamps the current
    ''' batch on transaction rows of this item code whose Batch is empty.
    ''' </summary>
    Private Sub updater()
        Dim cn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim com As SqlClient.SqlCommand
        cn.ConnectionString = "Server=(" & ServerName _
                            & ");Data Source=" & ServerName _
                            & "\SQLEXPRESS;Database=" & DBName _
                            & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cn.Open() : com = cn.CreateCommand
        ' Text fields go in as parameters, trimmed. VAT and Cess also have their thousands
        ' separators removed but are otherwise passed as typed.
        com.Parameters.AddWithValue("@ItemGroup", cmbGroup.Text.Trim)
        com.Parameters.AddWithValue("@Batch", txtBatch.Text.Trim)
        com.Parameters.AddWithValue("@HSN", txtHSN.Text.Trim)
        com.Parameters.AddWithValue("@Unit", cmbUnit.Text.Trim)
        com.Parameters.AddWithValue("@VAT", txtVAT.Text.Trim.Replace(",", ""))
        com.Parameters.AddWithValue("@Cess", txtCess.Text.Trim.Replace(",", ""))
        com.Parameters.AddWithValue("@BarCode", txtBarCode.Text.Trim)
        com.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        com.Parameters.AddWithValue("@Name", cmbName.Text.Trim)
        com.Parameters.AddWithValue("@ItemCode", txtItemCode.Text.Trim)
        com.Parameters.AddWithValue("@OldBatch", txtBatch.Tag)
        ' The WHERE finds the row by the batch it had when Edit loaded it, so a batch typed into
        ' an empty one is saved with the rest of the edit.
        com.CommandText = "UPDATE ITEMS SET ItemGroup=@ItemGroup" _
                        & ", Batch=@Batch" _
                        & ", HSN=@HSN" _
                        & ", Unit=@Unit" _
                        & ", OStock=" & Val(txtOpStock.Text.Trim.Replace(",", "")) _
                        & ", ORate=" & Val(txtOpRate.Text.Trim.Replace(",", "")) _
                        & ", MOQ=" & Val(txtMOQ.Text.Trim.Replace(",", "")) _
                        & ", PurchasePrice=" & Val(txtPurchasePrice.Text.Trim.Replace(",", "")) _
                        & ", SalesPrice=" & Val(txtSalesPrice.Text.Trim.Replace(",", "")) _
                        & ", MRP=" & Val(txtMRP.Text.Trim.Replace(",", "")) _
                        & ", WSPrice=" & Val(txtWSPrice.Text.Trim.Replace(",", "")) _
                        & ", DiscountPercent=" & Val(txtDiscPercent.Text.Trim.Replace(",", "")) _
                        & ", VAT=@VAT" _
                        & ", Cess=@Cess" _
                        & ", BarCode=@BarCode" _
                        & ", GoodsType=" & cmbGoodsType.SelectedIndex _
                        & ", Note=@Note" _
                        & " WHERE Name LIKE @Name" _
                        & " AND ItemCode LIKE @ItemCode" _
                        & " AND Batch LIKE @OldBatch"
        com.ExecuteNonQuery() : com.Dispose()
        ' LIKE '' matches only empty strings, not NULL, so only lines saved with an empty batch
        ' are filled in. Lines that already carry a batch keep it. For example, with code A1 and
        ' new batch B7, a PURCHASEITEMS line for A1 with Batch '' becomes B7, while one with Batch
        ' B3 stays B3.
        If txtBatch.Enabled Then
            ' The same eleven transaction tables as the existence check in Hider, updated one
            ' statement at a time with no transaction around them, so a failure partway leaves the
            ' earlier tables already changed.
            com.CommandText = "UPDATE TAXINVOICEITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE ESTIMATEITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE PURCHASEITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE RETURNPURCHASEITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE RETURNSALESITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE PURCHASEORDERITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE SALESORDERITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE TRANSFERINITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE TRANSFEROUTITEMS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE STOCKLOSS SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
            com.CommandText = "UPDATE STOCKADJUST SET Batch=@Batch" _
                            & " WHERE ItemCode LIKE @ItemCode" _
                            & " AND Batch LIKE ''"
            com.ExecuteNonQuery() : com.Dispose()
        End If
        ' Any exception thrown earlier in this method, or in Hider or CmbParticularLoad, skips the
        ' Close, because none of them uses Try or Using.
        cn.Close()
    End Sub
End Class
