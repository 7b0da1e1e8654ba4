''' <summary>
''' Lists inventory items in a grid with their combined stock, unit, HSN, rates, tax and discount,
''' read from SQL Server by joining ITEMS to INVDEF and leaving out any name listed in INVDLT. On
''' load, currncy reads the quantity decimals and the zero-stock setting from the FORMAT table
''' before loader fills the grid, so both are in place for the first query. The search box and the
''' refresh button call loader again, either with a name fragment or with the "AllItemsList..."
''' marker that means no name filter. A click in the grid's first column adds that row's name to
''' INVDLT. The last two columns open ItemDef or ItemsSub, and the shared ItemNameSub value tells
''' those forms which item to show.
''' </summary>
Public Class Items
    Dim j As Integer
    ''' <summary>
    ''' QtyDecimal is the number of decimal places for the stock column; currncy fills it from
    ''' FORMAT before loader first runs.
    ''' </summary>
    Dim EnAlt, QtyDecimal, PRD As Integer
    Private Sub Items_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub fees_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Sets the MDI parent again here to cover the case where MDIMain was not yet visible when
        ' New ran.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' currncy must come first, because loader reads QtyDecimal and the zero-stock checkbox
        ' that currncy sets.
        currncy()
        loader("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Refills the grid from the database. The marker "AllItemsList..." lists every item. Any other
    ''' text is matched anywhere in the name, so "bolt" matches "Hex Bolt 10mm". Row 0 is always the
    ''' "New Item" row, and data rows start at index 1.
    ''' </summary>
    Private Sub loader(ItemName As String)
        Dim con As New SqlClient.SqlConnection
        ' This local j counts rows, starting at 1 for the New Item row. Three items leave it at 4,
        ' and an empty result leaves it at 1.
        Dim j As Integer = 1
        Dim ZSF As String
        If chkShowZeroStock.Checked = True Then
            ZSF = ""
        Else
            ' When zero-stock items are hidden, a name whose summed opening and current stock is
            ' exactly 0 is dropped. ISNULL makes an all-null group count as 0, so such a group is
            ' dropped too.
            ZSF = " HAVING (ISNULL(SUM(I.OStock),0)+ISNULL(SUM(I.Stock),0))<>0 "
        End If
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        con.Open()
        ' The Finally block closes the connection even when the query or the grid fill throws.
        Try
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand()
        If ItemName = "AllItemsList..." Then
            cmd.CommandText = "SELECT I.Name AS Name, ISNULL(SUM(I.Stock),0) AS Stock, ISNULL(SUM(I.OStock),0) AS OStock, D.Unit AS Unit, D.HSN AS HSN, D.PurchasePrice AS PRate, D.SalesPrice AS SRate, D.MRP AS MRP, D.VAT AS VAT, D.Cess AS Cess, D.DiscountPercent AS DiscountPercent FROM ITEMS I INNER JOIN INVDEF D ON D.Name=I.Name WHERE I.Name NOT IN (SELECT Name FROM INVDLT) AND I.Present=1 GROUP BY I.Name, D.Unit, D.HSN, D.PurchasePrice, D.SalesPrice, D.MRP, D.VAT, D.Cess, D.DiscountPercent" & ZSF & " ORDER BY I.Name ASC"
        Else
            cmd.CommandText = "SELECT I.Name AS Name, ISNULL(SUM(I.Stock),0) AS Stock, ISNULL(SUM(I.OStock),0) AS OStock, D.Unit AS Unit, D.HSN AS HSN, D.PurchasePrice AS PRate, D.SalesPrice AS SRate, D.MRP AS MRP, D.VAT AS VAT, D.Cess AS Cess, D.DiscountPercent AS DiscountPercent FROM ITEMS I INNER JOIN INVDEF D ON D.Name=I.Name WHERE I.Name NOT IN (SELECT Name FROM INVDLT) AND I.Present=1 AND I.Name LIKE @Name GROUP BY I.Name, D.Unit, D.HSN, D.PurchasePrice, D.SalesPrice, D.MRP, D.VAT, D.Cess, D.DiscountPercent" & ZSF & " ORDER BY I.Name ASC"
            ' The fragment goes in as a parameter, wrapped in % on both sides.
            cmd.Parameters.AddWithValue("@Name", "%" & ItemName & "%")
        End If
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
        dgitem.Rows.Clear()

        ' The row has thirteen cells, to match the data rows. Its last cell, "Add New", is the
        ' link that the column-12 branch of dgitem_CellContentClick handles.
        dgitem.Rows.Add("", "New Item", "", "", "", "", "", "", "", "", "", "", "Add New")
        ' Every cell of row 0 gets its own colours so the New Item row stands apart from the data
        ' rows.
        dgitem.Rows(0).Cells(0).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(1).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(2).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(3).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(4).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(5).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(6).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(7).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(8).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(9).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(10).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(11).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(12).Style.BackColor = Color.DarkOliveGreen
        dgitem.Rows(0).Cells(0).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(1).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(2).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(3).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(4).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(5).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(6).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(7).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(8).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(9).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(10).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(11).Style.ForeColor = Color.FromArgb(255, 255, 192)
        dgitem.Rows(0).Cells(12).Style.ForeColor = Color.FromArgb(255, 255, 192)
        Do While reader.Read
            ' Stock shows Stock plus OStock for the name, formatted with QtyDecimal places.
            ' Prices, VAT, Cess and discount always use two places, and columns 11 and 12 carry
            ' the "View" link text.
            dgitem.Rows.Add("Remove", reader("Name").ToString, FormatNumber(reader("Stock") + reader("OStock"), QtyDecimal), reader("Unit"), reader("HSN"), FormatNumber(reader("PRate"), 2), FormatNumber(reader("SRate"), 2), FormatNumber(reader("MRP"), 2), FormatNumber(reader("VAT"), 2), FormatNumber(reader("Cess"), 2), FormatNumber(reader("DiscountPercent"), 2), "View", "View")
            j = j + 1
        Loop
        ' When any item came back, the current cell moves to the first data row instead of the New
        ' Item row.
        If j > 1 Then dgitem.CurrentCell = dgitem.Rows(1).Cells(0)
        reader.Close()
        Finally
        con.Close()
        End Try
    End Sub
    Private Sub currncy()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand()
        cmd.CommandText = "SELECT * FROM FORMAT"
        Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader
        reader.Read()
        QtyDecimal = reader.Item("QtyDecimal")
        ' The stored setting overwrites the checkbox each time the form loads, so a choice the
        ' user made earlier is not kept between openings.
        chkShowZeroStock.Checked = reader.Item("ShowZeroStock")
        reader.Close()
        con.Close()
    End Sub
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        ' "Search..." is placeholder text. It is cleared here on focus and put back on LostFocus
        ' when the box is left blank.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter runs the search, and a blank box or the placeholder lists all items. Setting
        ' Handled stops the Enter key from reaching the text box.
        If e.KeyChar = ChrW(13) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick as it is typed, so the search looks for `
            ' instead.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' Resets the placeholder so that the box and the grid both show the unfiltered state.
        txtSearch.Text = "Search..."
        loader("AllItemsList...")
    End Sub
    ''' <summary>
    ''' Removal only records the name in INVDLT, and loader's queries leave out every name listed
    ''' there. Rows in ITEMS and INVDEF are not touched.
    ''' </summary>
    Private Sub deleter(iName As String)
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand()
        cmd.CommandText = "INSERT INTO INVDLT VALUES(@Name)"
        cmd.Parameters.AddWithValue("@Name", iName)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub
    Private Sub dgitem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgitem.CellContentClick
        Try
            With dgitem
                ' Row 0 is the New Item row, and it gets its own selection colour.
                If .CurrentCell.RowIndex = 0 Then
                    .DefaultCellStyle.SelectionBackColor = Color.DarkSeaGreen
                Else
                    .DefaultCellStyle.SelectionBackColor = Color.FromArgb(145, 85, 45)
                End If
                If dgitem.CurrentCell.ColumnIndex = 0 Then
                    ' Row 0 holds no item, so Remove does nothing there.
                    If dgitem.CurrentCell.RowIndex <> 0 Then
                        If MsgBox("Are you sure want to move this Item to removed list?", MsgBoxStyle.YesNo, "Remove") = MsgBoxResult.Yes Then
                            deleter(dgitem.CurrentRow.Cells(1).Value.ToString)
                            ' The grid row is removed in place and the grid is not reloaded, so
                            ' the other rows and the search filter stay as they are.
                            dgitem.Rows.RemoveAt(dgitem.CurrentCell.RowIndex)
                        End If
                    End If
                ElseIf dgitem.CurrentCell.ColumnIndex = 11 Then
                    If dgitem.CurrentCell.RowIndex <> 0 Then
                        ' ItemNameSub is the shared value that tells ItemDef which item to show,
                        ' so it is set before the form is created.
                        ItemNameSub = dgitem.CurrentRow.Cells(1).Value.ToString
                        Dim cv As New ItemDef
                        cv.Show()
                    End If
                ElseIf dgitem.CurrentCell.ColumnIndex = 12 Then
                    ' Any open ItemsSub is closed first, ignoring errors, so that the Show below
                    ' opens it for the newly chosen item.
                    Try
                        ItemsSub.Close()
                    Catch ex As Exception
                    End Try
                    If .CurrentCell.RowIndex = 0 Then
                        ' An empty name with the name combo enabled puts ItemsSub into new-item
                        ' entry. For existing rows the combo is left as designed.
                        ItemNameSub = ""
                        ItemsSub.cmbName.Enabled = True
                    Else
                        ItemNameSub = dgitem.CurrentRow.Cells(1).Value.ToString
                    End If
                    ItemsSub.Show()
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdRemovedList_Click(sender As Object, e As EventArgs) Handles cmdRemovedList.Click
        Try
            ' The removed list uses the same close-then-show pattern, so it reopens and reflects
            ' the latest removals.
            ItemsRemoved.Close()
        Catch ex As Exception
        End Try
        ItemsRemoved.Show()
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub
End Class
