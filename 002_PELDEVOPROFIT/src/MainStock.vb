' Shows a grid of items whose Stock plus OStock is below MOQ, with an optional search filter. On
' load, currncy reads QtyDecimal first, because loaderMinimum uses it to format quantities. The
' search box uses "Search..." as a placeholder: Enter reloads the list, filtered or full, and
' Refresh resets the box. Each query opens its own connection, and Finally closes the reader and
' the connection.
Imports System.Data.SqlClient
Public Class MainStock

    Dim j As Integer

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Order matters: until currncy runs, QtyDecimal is 0, so quantities would show no decimals.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        currncy()
        loaderMinimum("AllItemsList...")
    End Sub

    ''' <summary>
    ''' "AllItemsList..." is a sentinel for no filter. Other text matches Name + ' ' + ItemSpec or
    ''' ItemGroup as a substring, or ItemCode as a pattern with no added wildcards, so "Hex Bolt"
    ''' can match Name "Hex" with ItemSpec "Bolt M8".
    ''' </summary>
    Private Sub loaderMinimum(ByVal ItemName As String)
        Dim con As New SqlClient.SqlConnection
        ' Numbers grid rows from 1; this local hides the class field j.
        Dim j As Integer = 1
        con.ConnectionString = "Server=(" & ServerName & _
            ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & _
            ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim st As SqlClient.SqlCommand
        Dim RScode As SqlClient.SqlDataReader = Nothing

        Try
        con.Open()
        st = con.CreateCommand
        If ItemName = "AllItemsList..." Then
            st.CommandText = "SELECT ItemCode, Name, ItemSpec, Stock, OStock FROM ITEMS WHERE (Stock+OStock)<MOQ AND Present=1 ORDER BY MOQ DESC"
        Else
            st.CommandText = "SELECT ItemCode, Name, ItemSpec, Stock, OStock FROM ITEMS WHERE (Stock+OStock)<MOQ AND Present=1 AND ((Name+ ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemGroup LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName) ORDER BY MOQ DESC"
            st.Parameters.AddWithValue("@ItemName", ItemName)
        End If
        RScode = st.ExecuteReader
        ' Clears only after the query runs, so a failed query leaves the old rows in place.
        dgMinimumStock.Rows.Clear()

        Do While RScode.Read
            ' Shows the same sum the WHERE compares to MOQ: Stock 3 plus OStock 2.5 with
            ' QtyDecimal 2 gives "5.50".
            dgMinimumStock.Rows.Add(j, RScode.Item("ItemCode").ToString, RScode.Item("Name").ToString, RScode.Item("ItemSpec").ToString, FormatNumber(RScode.Item("Stock") + RScode.Item("OStock"), QtyDecimal))
            j += 1
        Loop
        Finally
            If RScode IsNot Nothing Then RScode.Close()
            con.Close()
        End Try
    End Sub

    Dim QtyDecimal As Integer
    Private Sub currncy()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & _
            ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & _
            ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim st As SqlClient.SqlCommand
        Dim RScode As SqlClient.SqlDataReader = Nothing
        Try
        con.Open()
        st = con.CreateCommand

        st.CommandText = "SELECT * FROM FORMAT"
        RScode = st.ExecuteReader
        ' Only the first FORMAT row is used.
        RScode.Read()
        QtyDecimal = RScode.Item("QtyDecimal")
        Finally
            If RScode IsNot Nothing Then RScode.Close()
            con.Close()
        End Try
    End Sub

    Private Sub txtSearchMinimum_GotFocus(sender As Object, e As EventArgs) Handles txtSearchMinimum.GotFocus
        If txtSearchMinimum.Text.Trim = "Search..." Then txtSearchMinimum.Text = ""
    End Sub

    Private Sub txtSearchMinimum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearchMinimum.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Blank or placeholder text reloads the full list.
            If txtSearchMinimum.Text.Trim <> "Search..." And txtSearchMinimum.Text.Trim <> "" Then loaderMinimum(txtSearchMinimum.Text.Trim) Else loaderMinimum("AllItemsList...")
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' A typed apostrophe is replaced by a backtick.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearchMinimum_LostFocus(sender As Object, e As EventArgs) Handles txtSearchMinimum.LostFocus
        If txtSearchMinimum.Text.Trim = "" Then txtSearchMinimum.Text = "Search..."
    End Sub

    Private Sub cmdRefreshMinimum_Click(sender As Object, e As EventArgs) Handles cmdRefreshMinimum.Click
        txtSearchMinimum.Text = "Search..."
        loaderMinimum("AllItemsList...")
    End Sub
End Class
