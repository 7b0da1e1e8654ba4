' Lists the items whose Present flag is 0 in a grid, and lets the user set the flag back to 1 one
' row at a time. The Load handler and an Enter press in the search box both call loader. Loader
' opens its own connection and runs either the unfiltered query or a parameterised substring match
' on name, spec or code, then refills dgOld with running numbers. Clicking the first column asks
' for confirmation, calls Visibler with the row's code to run the UPDATE, then drops the row from
' the grid. The search box shows "Search..." as a placeholder, which the focus handlers clear and
' restore.
Imports System.Data.SqlClient
Public Class ItemsSubRemoved
    ''' <summary>
    ''' Index of the row the click handler works on, taken from the current cell before any row is
    ''' removed.
    ''' </summary>
    Dim j As Integer

    Private Sub loader(ByVal ItemName As String)
        Dim oSqlConnection As New SqlConnection
        Dim oSqlCommand As SqlCommand
        Dim oSqlDataReader As SqlDataReader = Nothing
        Dim i As Integer = 1
        oSqlConnection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        oSqlConnection.Open()
        oSqlCommand = oSqlConnection.CreateCommand
        ' "AllItemsList..." acts as a no-filter marker, so searching for that exact text also
        ' lists everything.
        If ItemName = "AllItemsList..." Then
            oSqlCommand.CommandText = "SELECT * FROM ITEMS WHERE Present=0 ORDER BY Name ASC"
        Else
            oSqlCommand.CommandText = "SELECT * FROM ITEMS WHERE Present=0 AND (Name LIKE '%' + @ItemName + '%' OR ItemSpec LIKE '%' + @ItemName + '%' OR ItemCode LIKE '%' + @ItemName + '%') ORDER BY Name ASC"
            oSqlCommand.Parameters.AddWithValue("@ItemName", ItemName)
        End If
        Try
            oSqlDataReader = oSqlCommand.ExecuteReader
            dgOld.Rows.Clear()
            While oSqlDataReader.Read
                ' The click handler treats column 0 as the restore button and reads the code from
                ' column 2, and i numbers rows from 1 in name order; for example, three matches
                ' give 1, 2 and 3.
                dgOld.Rows.Add("Restore", i, oSqlDataReader.Item("ItemCode").ToString, oSqlDataReader.Item("Name").ToString, oSqlDataReader.Item("ItemSpec").ToString)
                i = i + 1
            End While
        Finally
            If oSqlDataReader IsNot Nothing Then oSqlDataReader.Close()
            oSqlConnection.Close()
        End Try
    End Sub
    Private Sub txtSearch_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
            Exit Sub
        End If
    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Empty or placeholder text falls back to the full list instead of searching for
            ' "Search...".
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllItemsList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = Chr(91) Or e.KeyChar = Chr(93) Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = Chr(39) Then
            e.KeyChar = Chr(96)
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
            Exit Sub
        End If
    End Sub
    Private Sub dgOld_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOld.CellContentClick
        With dgOld
            Try
                j = dgOld.CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If (MsgBox("Are you sure want to restore this Item?", MsgBoxStyle.YesNo, "Restore Item")) = MsgBoxResult.Yes Then
                        ' The database update runs before the row is removed, so a failure leaves
                        ' the row visible and the catch shows the message.
                        Visibler(.Rows(j).Cells(2).Value.ToString, .Rows(j).Cells(3).Value.ToString)
                        .Rows.RemoveAt(j)
                    End If
                End If
            Catch ex As Exception
                ' Errors on header clicks (row index -1) are suppressed.
                If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Critical, "Restore Item")
            End Try
        End With
    End Sub
    Private Sub Visibler(ByVal attItemCode As String, ByVal attName As String)
        Dim oSqlConnection As New SqlConnection
        Dim oSqlCommand As SqlCommand
        oSqlConnection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        oSqlConnection.Open()
        oSqlCommand = oSqlConnection.CreateCommand
        ' Setting Present to 1 means loader's Present=0 queries no longer return the item.
        oSqlCommand.CommandText = "UPDATE ITEMS SET Present=1" & " WHERE ItemCode = @ItemCode"
        oSqlCommand.Parameters.AddWithValue("@ItemCode", attItemCode)
        Try
            oSqlCommand.ExecuteNonQuery()
        Finally
            oSqlCommand.Dispose()
            oSqlConnection.Close()
        End Try
    End Sub
    Private Sub ItemsRemoved_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub ItemsRemoved_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        Call loader("AllItemsList...")
    End Sub
    Private Sub lblhead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblhead.Click

    End Sub
End Class
