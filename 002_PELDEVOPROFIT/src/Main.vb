' Lists inventory items with their stock, rates and tax percentages in a grid that fills the MDI
' parent, narrowed by a search box. On load, currncy reads the FORMAT table so QtyDecimal and the
' zero-stock checkbox are set before loader builds and runs the item query and refills the grid.
' Searching and refreshing call loader again. Clicking a row's View cell opens MainSub for that
' item, passing the name through the shared ItemNameSub.
Imports System.Data.SqlClient

Public Class Main
    Dim j As Integer
    ''' <summary>
    ''' Decimal places for the displayed quantity, read from FORMAT by currncy; loader uses it, so
    ''' currncy has to run first.
    ''' </summary>
    Dim QtyDecimal As Integer
    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.Dock = DockStyle.Fill
        ' Must come before loader, which reads QtyDecimal and the checkbox state that currncy
        ' sets.
        currncy()
        ' "AllItemsList..." is the marker for no name filter; loader compares against this exact
        ' text.
        loader("AllItemsList...")
    End Sub


    Private Sub loader(ByVal ItemName As String)
        Dim Bcon As New SqlConnection
        ' Local row counter for the first grid column, starting at 1 on every reload.
        Dim j As Integer = 1
        Dim Bcmd As SqlCommand
        Dim Bdr As SqlDataReader
        Dim having As String
        ' With zero stock hidden, groups whose summed OStock plus Stock equals zero are dropped;
        ' for example, OStock 5 and Stock -5 give 0, so the item is left out.
        If chkShowZeroStock.Checked = True Then having = "" Else having = " HAVING (ISNULL(SUM(I.OStock),0)+ISNULL(SUM(I.Stock),0))<>0 "
        Bcon.ConnectionString = "Server=(" & ServerName & ");" & _
                                "Data Source=" & ServerName & "\SQLEXPRESS;" & _
                                "Database=" & DBName & ";" & _
                                "User Id=<db-user>;" & _
                                "Password='<db-password>'"
        Bcon.Open()
        Try
        Bcmd = Bcon.CreateCommand
        If ItemName = "AllItemsList..." Then
            Bcmd.CommandText = "SELECT I.Name AS Name, ISNULL(SUM(I.Stock),0) AS Stock, ISNULL(SUM(I.OStock),0) AS OStock, D.Unit AS Unit, D.HSN AS HSN, D.PurchasePrice AS PRate, D.SalesPrice AS SRate, D.MRP AS MRP, " &
                               "D.VAT AS VAT, D.Cess AS Cess, D.DiscountPercent AS DiscountPercent " &
                               "FROM ITEMS I " &
                               "INNER JOIN INVDEF D ON D.Name=I.Name " &
                               "WHERE I.Name NOT IN (SELECT Name FROM INVDLT) AND I.Present=1 " &
                               "GROUP BY I.Name, D.Unit, D.HSN, D.PurchasePrice, D.SalesPrice, D.MRP, D.VAT, D.Cess, D.DiscountPercent" & having & " ORDER BY I.Name ASC"
        Else
            Bcmd.CommandText = "SELECT I.Name AS Name, ISNULL(SUM(I.Stock),0) AS Stock, ISNULL(SUM(I.OStock),0) AS OStock, D.Unit AS Unit, D.HSN AS HSN, D.PurchasePrice AS PRate, D.SalesPrice AS SRate, D.MRP AS MRP, " &
                               "D.VAT AS VAT, D.Cess AS Cess, D.DiscountPercent AS DiscountPercent " &
                               "FROM ITEMS I " &
                               "INNER JOIN INVDEF D ON D.Name=I.Name " &
                               "WHERE I.Name NOT IN (SELECT Name FROM INVDLT) AND I.Present=1 AND I.Name LIKE @ItemName " &
                               "GROUP BY I.Name, D.Unit, D.HSN, D.PurchasePrice, D.SalesPrice, D.MRP, D.VAT, D.Cess, D.DiscountPercent" & having & " ORDER BY I.Name ASC"
            ' The search text goes in as a parameter wrapped in % wildcards, so LIKE matches it
            ' anywhere in the name; for example, "pen" matches "Ballpen".
            Bcmd.Parameters.AddWithValue("@ItemName", "%" & ItemName & "%")
        End If
        Bdr = Bcmd.ExecuteReader
        ' The grid is cleared only after the query has run, so a query that throws leaves the old
        ' rows in place. Finally still closes the connection.
        dgitem.Rows.Clear()
        While Bdr.Read()
            ' Column order matters: the shown quantity is Stock plus OStock at QtyDecimal places,
            ' rates and percentages use 2 places, and "View" lands in column 11, which the click
            ' handler checks.
            dgitem.Rows.Add(j, Bdr.Item("Name").ToString, FormatNumber(Bdr.Item("Stock") + Bdr.Item("OStock"), QtyDecimal), Bdr.Item("Unit"), Bdr.Item("HSN"), FormatNumber(Bdr.Item("PRate"), 2), FormatNumber(Bdr.Item("SRate"), 2), FormatNumber(Bdr.Item("MRP"), 2), _
                            FormatNumber(Bdr.Item("VAT"), 2), FormatNumber(Bdr.Item("Cess"), 2), FormatNumber(Bdr.Item("DiscountPercent"), 2), "View")
            j += 1
        End While
        Bdr.Close()
        Finally
            Bcon.Close()
        End Try
    End Sub
    Private Sub currncy()
        Dim Bcon As New SqlConnection
        Dim Bcmd As SqlCommand
        Dim Bdr As SqlDataReader
        Bcon.ConnectionString = "Server=(" & ServerName & ");" & _
                                "Data Source=" & ServerName & "\SQLEXPRESS;" & _
                                "Database=" & DBName & ";" & _
                                "User Id=<db-user>;" & _
                                "Password='<db-password>'"
        Bcon.Open()
        Bcmd = Bcon.CreateCommand
        Bcmd.CommandText = "SELECT * FROM FORMAT"
        Bdr = Bcmd.ExecuteReader
        ' Only the first row of FORMAT is read.
        Bdr.Read()
        QtyDecimal = Bdr.Item("QtyDecimal")
        chkShowZeroStock.Checked = Bdr.Item("ShowZeroStock")
        Bdr.Close()
        Bcon.Close()
    End Sub
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' Clears the "Search..." placeholder on focus, and LostFocus restores it when the box is
        ' left empty.
        If txtSearch.Text.Trim = "Search..." Then txtSearch.Text = ""
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' The placeholder and blank text both mean show all items.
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
            ' Apostrophes are turned into backticks as they are typed.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then txtSearch.Text = "Search..."
    End Sub
    Private Sub cmdRefreshMinimum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        txtSearch.Text = "Search..."
        loader("AllItemsList...")
    End Sub

    Private Sub dgitem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgitem.CellContentClick
        Try
            Dim MainSubForm As MainSub
            ' Column 11 is the "View" cell added by loader.
            If dgitem.CurrentCell.ColumnIndex = 11 Then
                Try
                    ' Any MainSub already open is closed first, so only one detail window is shown
                    ' at a time.
                    For Each f As MainSub In Application.OpenForms.OfType(Of MainSub)().ToList()
                        f.Close()
                    Next
                Catch ex As Exception

                End Try
                ' ItemNameSub must be set before MainSub is created so the new form can read the
                ' item name.
                ItemNameSub = dgitem.CurrentRow.Cells(1).Value.ToString
                MainSubForm = New MainSub
                MainSubForm.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub
    
    Private Sub lblSignOut_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSignOut.MouseHover
        lblSignOut.Font = New Font(New FontFamily("Calibri"), 12, FontStyle.Underline)
    End Sub

    Private Sub lblSignOut_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSignOut.MouseLeave
        lblSignOut.Font = New Font(New FontFamily("Calibri"), 12, FontStyle.Regular)
    End Sub

    Private Sub lblSignOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSignOut.Click
        If MsgBox("Are you sure want to switch user?", MsgBoxStyle.YesNo, "switch User") = MsgBoxResult.Yes Then
            front.Show()
            ' SignOut is set before MDIMain closes, after front has been shown.
            SignOut = 1
            Me.Close()
            MDIMain.Close()
        End If
    End Sub

    Private Sub cmdMinimum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMinimum.Click
        Try
            ' Closing first makes the following Show start MainStock afresh. Any error from
            ' closing is ignored.
            MainStock.Close()
        Catch ex As Exception
        End Try

        MainStock.Show()
    End Sub

End Class
