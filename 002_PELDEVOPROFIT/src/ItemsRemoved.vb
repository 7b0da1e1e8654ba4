' Lists the names stored in the INVDLT table in the dgOld grid, each beside a Restore cell, and
' filters them from a search box that shows "Search..." when empty. Form load and Enter in the
' search box both call loader, which refills the grid. Clicking a Restore cell asks for
' confirmation, then Visibler deletes that name from INVDLT and only the one grid row is removed,
' with no reload.
Imports System.Data.SqlClient

Public Class ItemsRemoved

    ''' <summary>
    ''' Row index of the clicked cell, set and read only in dgOld_CellContentClick.
    ''' </summary>
    Dim j As Integer
    Private Sub loader(ByVal ItemName As String)

        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"

        Dim Acess As SqlDataReader = Nothing
        Try
        Conn.Open()
        Dim command As SqlCommand
        command = Conn.CreateCommand
        ' The sentinel "AllItemsList..." returns every row; any other text matches names
        ' containing it, so "bolt" finds "Hex bolt" and "Bolts".
        If ItemName = "AllItemsList..." Then
            command.CommandText = "SELECT * FROM INVDLT ORDER BY Name ASC"
        Else
            command.CommandText = "SELECT * FROM INVDLT WHERE (Name LIKE '%' + @Name + '%') ORDER BY Name ASC"
            command.Parameters.AddWithValue("@Name", ItemName)
        End If
        Acess = command.ExecuteReader
        ' The grid is cleared only after the query runs, so a failed open or query keeps the old
        ' rows on screen.
        dgOld.Rows.Clear()
        While Acess.Read
            ' Column 0 holds the Restore label; column 1 holds the name that the click handler
            ' passes to Visibler.
            dgOld.Rows.Add("Restore", Acess.Item("Name").ToString)
        End While
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Acess stays Nothing if Open or ExecuteReader threw, hence the check.
            If Acess IsNot Nothing Then Acess.Close()
            Conn.Close()
        End Try

    End Sub

    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If

    End Sub
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Enter searches; an empty or placeholder box lists everything instead.
        If e.KeyChar = ChrW(13) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)

            Else
                loader("AllItemsList...")
            End If
            e.Handled = True
            Exit Sub
        End If

        ' [ and ] are special inside a LIKE pattern, so they are refused with a beep.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        End If
        ' A typed apostrophe becomes a backtick, so names are searched with ` in its place.
        If e.KeyChar = "'" Then
            e.KeyChar = "`"c
        End If


    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."

        End If


    End Sub
    Private Sub dgOld_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOld.CellContentClick

        With dgOld
            Try
                j = .CurrentCell.RowIndex


                ' Only the Restore column acts; clicks on a name do nothing.
                If .CurrentCell.ColumnIndex = 0 Then

                    If MsgBox("Are you sure want to restore this Item?", MsgBoxStyle.YesNo, "Restore Item") = MsgBoxResult.Yes Then

                        ' The database delete runs first; if it throws, the empty Catch hides the
                        ' error and the grid row stays.
                        Visibler(.Rows.Item(j).Cells(1).Value.ToString)
                        .Rows.RemoveAt(j)
                    End If

                End If
            Catch ex As Exception

            End Try
        End With
    End Sub
    Private Sub Visibler(ByVal attName As String)
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        Conn.Open()
        Dim comm As SqlCommand = Conn.CreateCommand
        ' Name is compared exactly, so every row with that name is deleted, including duplicates of
        ' one name.
        comm.CommandText = "DELETE FROM INVDLT WHERE Name = @Name"
        comm.Parameters.AddWithValue("@Name", attName)
        comm.ExecuteNonQuery()
        comm.Dispose()
        Conn.Close()

    End Sub
    Private Sub ItemsRemoved_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal


    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub ItemsRemoved_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load always sets the parent, while the constructor does so only when MDIMain is visible.
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        loader("AllItemsList...")


    End Sub
    Private Sub lblhead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblhead.Click

    End Sub


End Class
