Imports System.Data.SqlClient
Public Class MainSub

    ''' <summary>
    ''' Number of decimal places for quantities, read from the FORMAT table by currncy. loaderSub
    ''' formats the stock totals with it, so currncy must run first.
    ''' </summary>
    Dim QtyDecimal As Integer

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub MainSub_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        ' Main sets ItemNameSub to the item whose Specifications button was clicked.
        lblhead.Text = "ITEM SPECIFICATIONS - " & ItemNameSub
        ' currncy has to come before loaderSub, because loaderSub formats quantities with
        ' QtyDecimal. In the other order, FormatNumber would see 0 and round every total to a
        ' whole number.
        currncy()
        loaderSub()
    End Sub

    Private Sub loaderSub()
        Dim j As Integer = 1
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & _
            ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & _
            ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim st As SqlClient.SqlCommand
        Dim RScode As SqlClient.SqlDataReader

        con.Open()
        st = con.CreateCommand
        ' No % is added to @Name, so LIKE matches only names equal to ItemNameSub, apart from any
        ' wildcard characters it contains. Only rows with Present=1 are listed, one row per
        ' ItemSpec of that name.
        st.CommandText = "SELECT ItemCode, Name, ItemSpec, Stock, OStock FROM ITEMS WHERE Name LIKE @Name AND Present=1 ORDER BY ItemSpec ASC"
        st.Parameters.AddWithValue("@Name", ItemNameSub)
        RScode = st.ExecuteReader
        dgSub.Rows.Clear()
        Do While RScode.Read
            ' The shown stock is Stock plus OStock. For example, Stock 10 and OStock 2.5 with
            ' QtyDecimal 2 give 12.50. j is the 1-based serial number.
            dgSub.Rows.Add(j, RScode.Item("ItemCode").ToString, RScode.Item("Name").ToString, RScode.Item("ItemSpec").ToString, FormatNumber(RScode.Item("Stock") + RScode.Item("OStock"), QtyDecimal))
            j += 1
        Loop
        RScode.Close()
        con.Close()
    End Sub

    Private Sub currncy()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & _
            ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & _
            ";User Id=UserPeldevoProfit;Password='<password>'"
        Dim st As SqlClient.SqlCommand
        Dim RScode As SqlClient.SqlDataReader
        con.Open()
        st = con.CreateCommand
        st.CommandText = "SELECT * FROM FORMAT"
        RScode = st.ExecuteReader
        ' Only the first row of FORMAT is used. If the table is empty, the Item read below raises
        ' an error.
        RScode.Read()
        QtyDecimal = RScode.Item("QtyDecimal")
        RScode.Close()
        con.Close()
    End Sub
End Class
