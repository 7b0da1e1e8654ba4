' Sets up the return-sales form: keyboard shortcuts, clearing the record's open flag on close, and
' load-time setup of dates, lookups and focus. On load, bill_Load attaches the form to MDIMain and
' sets the date pickers. It then calls currncy and Beginer, which fills the topic, client, area
' and search combo boxes from SQL Server tables, and focuses the control for the bill mode. On
' closing, CloseFlag runs before the window state is reset, so the return sale is marked
' OpenFlag=0 only when updt is 1.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices


Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    Private Sub ReturnSales_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space And e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.M And e.Modifiers = Keys.Control Then
            chkAutoAmount.Checked = Not chkAutoAmount.Checked
        ElseIf e.KeyCode = Keys.F And e.Modifiers = Keys.Control Then
            ' Ctrl+F steps the bill mode forward and wraps after index 4, e.g. 2 becomes 3 and 4
            ' becomes 0.
            If Not cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = cmbBillMode.SelectedIndex + 1
            Else
                cmbBillMode.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub CloseFlag()
        ' When updt is not 1, no database call is made.
        If updt = 1 Then
            Using con As New SqlConnection
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'" & ""
            con.Open()
            Dim Com As SqlCommand
            Com = con.CreateCommand
            ' With the bound SRNum, LIKE matches the exact number unless the value holds % or _
            ' characters.
            Com.CommandText = "UPDATE RETURNSALES SET OpenFlag=0 WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
            Com.Parameters.AddWithValue("@ReturnSalesNumber", SRNum)
            Com.ExecuteNonQuery()
            Com.Dispose()
            con.Close()
            End Using
        End If
    End Sub
    Private Sub about_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        ' Mono raises Load again inside the line above (the handle is recreated); that Load has done the rest.
        If footer IsNot Nothing Then Exit Sub
        MinimizeBox = Minimizer
        dtDate.MaxDate = Today
        dtDate.Value = Today
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        dtTo.Value = Today
        ' Joins 1, the month name and the year with hyphens and converts the result to a date, so
        ' the range starts on the first of the current month.
        dtFrom.Value = "1-" & (MonthName(Today.Month)) & "-" & (Year(Today))

        If Not AllowCard Then
            grpMembership.Enabled = False
        End If
        currncy()
        Beginer()
        ' Focus follows the bill mode text: Fast goes to search, Fast2 to description, and any
        ' other mode to the client name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If

        ' The account details are shown only when FrAcNum is not empty.
        If Not FrAcNum = "" Then
            FrAcNumDisplayer()
        End If
    End Sub
    ''' <summary>
    ''' Reuses one connection and command for all queries, closing each reader before the next
    ''' ExecuteReader because the connection serves one open reader at a time.
    ''' </summary>
    Private Sub Beginer()
        Using con As New SqlConnection
        Dim com As SqlCommand
        Dim read As SqlDataReader
        Dim filter As String = ""
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'" & ""
        con.Open()
        com = con.CreateCommand
        com.CommandText = "SELECT * FROM EDITTOPIC"
        read = com.ExecuteReader
        com.Dispose()
        cmbTopic.Items.Clear()
        Do While read.Read
            cmbTopic.Items.Add(read("Topic").ToString)
        Loop
        read.Close()

        com.CommandText = "SELECT Name FROM CLIENTS"
        read = com.ExecuteReader
        com.Dispose()
        cmbname.Items.Clear()
        Do While read.Read
            cmbname.Items.Add(read("Name").ToString)
        Loop
        read.Close()

        com.CommandText = "SELECT DISTINCT(Area) FROM CLIENTS"
        read = com.ExecuteReader
        com.Dispose()
        cmbArea.Items.Clear()
        Do While read.Read
            cmbArea.Items.Add(read("Area").ToString)
        Loop
        read.Close()

        ' Unless zero-stock items are wanted, this condition is appended to the item query.
        If chkShowZeroStock.Checked = False Then
            filter = " AND Stock<>0"
        End If
        cmbSearch.Items.Clear()
        ' Keeps only items with Present=1 whose names are not listed in INVDLT, sorted by name.
        com.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & filter & " ORDER BY Name"
        read = com.ExecuteReader
        com.Dispose()
        Do While read.Read
            cmbSearch.Items.Add(read("Name"))
        Loop
        read.Close()

        ' Fee names are added after the items without clearing, so the search list holds items
        ' first, then fees.
        com.CommandText = "SELECT * FROM FEES ORDER BY Name"
        read = com.ExecuteReader
        com.Dispose()
        Do While read.Read
            cmbSearch.Items.Add(read("Name"))
        Loop
        read.Close()
        con.Close()
        End Using
    End Sub

End Class
