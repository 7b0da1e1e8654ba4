' Drives the purchase-entry form's keyboard shortcuts, its startup and its shutdown, and builds
' the totals footer under the bill grid. On load it attaches the form to the MDI parent and
' returns early if footer is already set. Otherwise it sets the date limits, fills the lookup
' combos from SQL Server through Beginer, and focuses the control that suits the bill mode.
' InitializeFooter is the code that assigns footer. On closing, CloseFlag clears OpenFlag for the
' current purchase number, but only when updt is 1.
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
'-----------
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub PurchaseEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim e1 As Integer
        Dim dg As DataGridView

        ' Escape first dismisses the bulk-spec panel if it is showing, so one press never closes
        ' the whole form while that panel is open.
        If e.KeyCode = Keys.Escape Then
            If grpBulkSpec.Visible = True Then
                cmdCloseBulkSpec_Click(sender, e)
            Else
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.Space And e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.M And e.Modifiers = Keys.Control Then
            chkAutoAmount.Checked = Not chkAutoAmount.Checked
        ElseIf e.KeyCode = Keys.F And e.Modifiers = Keys.Control Then
            ' Ctrl+F steps through bill modes 0 to 4 and wraps back to 0 after the fifth.
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex += 1
            End If
        ElseIf e.KeyCode = Keys.K And e.Modifiers = Keys.Control Then
            ' Ctrl+K, only while the item grid has focus, deletes every row except the current
            ' one.
            dg = dgItem
            If dg.Focused Then
                If dg.RowCount > 0 Then
                    e1 = dg.CurrentCell.RowIndex
                    ' Example with 5 rows and the current row at index 2: two removals at index 0
                    ' bring the kept row to index 0.
                    For k = 1 To e1
                        dg.Rows.RemoveAt(0)
                    Next
                    e1 = dg.RowCount
                    ' Continuing the example, RowCount is now 3, so two removals at index 1 leave
                    ' only the kept row.
                    For k = 1 To e1 - 1
                        dg.Rows.RemoveAt(1)
                    Next
                End If
            End If
            dg = Nothing
        End If
    End Sub
    '---------------------
    Private Sub CloseFlag()
        ' The flag is reset only when updt is 1; in every other case closing changes nothing in
        ' the database.
        If updt = 1 Then
            Dim c As New SqlConnection

            c.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"

            ' The connection is opened before Try, so if Open fails there is nothing for Finally
            ' to close.
            c.Open()
            Try

            Dim str As String

            Dim cmd As SqlCommand

            cmd = c.CreateCommand

            str = "UPDATE PURCHASE SET OpenFlag=0 WHERE PurchaseNumber LIKE @PurchaseNumber"
            cmd.CommandText = str
            ' Appending an empty string turns a Nothing purchasenum into an empty string. LIKE
            ' with no wildcards then matches the purchase number exactly.
            cmd.Parameters.AddWithValue("@PurchaseNumber", purchasenum & "")
            cmd.ExecuteNonQuery()

            cmd.Dispose()

            Finally
                c.Close()
            End Try
        End If
    End Sub
    '------------------------
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The open flag is cleared before the window state is reset, and this happens on every
        ' close, whether from Escape or from the window itself.
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub
    '---------------------------
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub

        ' MaxDate is set before Value, so assigning today can never fall outside the allowed
        ' range.
        dtDate.MaxDate = Today()
        dtDate.Value = Today()
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False

        menuBarCode.Enabled = AllowBarcode

        currncy()
        Beginer()

        ' Initial focus follows the bill mode: the search combo for Fast, the description box for
        ' Fast2, and the supplier name for any other mode.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If

        If FrAcNum <> "" Then
            FrAcNumDisplayer()
        End If
    End Sub
    '------------------------
    Private Sub Beginer()
        Dim connect As New SqlConnection
        Dim sc As SqlCommand
        Dim sdr As SqlDataReader = Nothing
        Dim str As String = ""

        connect.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        connect.Open()
        ' A single command object runs every query in turn. Each reader is closed before the next
        ' ExecuteReader, because the connection cannot carry two open readers at once.
        Try

        sc = connect.CreateCommand
        sc.CommandText = "SELECT * FROM EDITTOPIC"
        sdr = sc.ExecuteReader
        sc.Dispose()

        cmbTopic.Items.Clear()

        While sdr.Read
            cmbTopic.Items.Add(sdr("Topic").ToString)
        End While

        sdr.Close()


        sc.CommandText = "SELECT * FROM DISTRIBUTOR"
        sdr = sc.ExecuteReader
        sc.Dispose()

        cmbname.Items.Clear()

        While sdr.Read
            cmbname.Items.Add(sdr("Name").ToString)
        End While

        sdr.Close()

        sc.CommandText = "SELECT DISTINCT(Area) FROM DISTRIBUTOR"
        sdr = sc.ExecuteReader
        sc.Dispose()

        cmbArea.Items.Clear()

        While sdr.Read
            cmbArea.Items.Add(sdr("Area").ToString)
        End While

        sdr.Close()

        cmbSearch.Items.Clear()

        ' Item names are listed only if they are marked Present and are not in INVDLT. Fee names
        ' are then appended after them in the same search list.
        sc.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1 ORDER BY Name"
        sdr = sc.ExecuteReader
        sc.Dispose()

        While sdr.Read
            cmbSearch.Items.Add(sdr("Name"))
        End While

        sdr.Close()

        sc.CommandText = "SELECT * FROM FEES ORDER BY Name"
        sdr = sc.ExecuteReader
        sc.Dispose()

        While sdr.Read
            cmbSearch.Items.Add(sdr("Name"))
        End While

        sdr.Close()

        sc.CommandText = "SELECT DISTINCT(ItemGroup) FROM ITEMS ORDER BY ItemGroup"
        sdr = sc.ExecuteReader
        sc.Dispose()
        While sdr.Read
            cmbItemGroup.Items.Add(sdr("ItemGroup"))
        End While
        sdr.Close()
        ' Clearing Text leaves no group preselected, even though the list has now been filled.
        cmbItemGroup.Text = ""
        Finally
            ' On an exception partway through, this closes the reader that was left open. Only
            ' then is the connection closed.
            If sdr IsNot Nothing Then sdr.Close()
            connect.Close()
        End Try

    End Sub
    '------------------------------- 
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            ' With AutoCalc off, the footer shows the values copied from the total labels below
            ' instead of summing the grid columns.
            .AutoCalc = False

            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)

            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(5).Value = ""
            ' Commas are stripped because Val stops reading at the first comma: Val("1,180") gives
            ' 1.
            .Rows(0).Cells(6).Value = lblQty.Text.Trim.Replace(",", "")
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = lblTotRate.Text.Trim
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = "" 'colBillSPrice
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = ""
            .Rows(0).Cells(12).Value = lblDiscTotal.Text.Trim
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Cell 13 holds the amount before tax, which is the total minus VAT minus cess. For
            ' example, a total of 1,180, VAT of 150 and cess of 30 gives 1000, formatted to PRD
            ' decimal places.
            .Rows(0).Cells(13).Value = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(lblVat.Text.Trim.Replace(",", "")) - Val(lblCess.Text.Trim.Replace(",", "")), PRD)
            .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(14).Value = ""
            .Rows(0).Cells(15).Value = lblVat.Text.Trim
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(16).Value = ""
            .Rows(0).Cells(17).Value = lblCess.Text.Trim

            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Rows(0).Cells(18).Value = lblTotal.Text.Trim
            .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(19).Value = ""
            ' Column 19 is hidden in the footer, so it shows nothing even though its cell is set.
            .Columns(19).Visible = False
            .Rows(0).Cells(20).Value = lblResale.Text.Trim
            .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(21).Value = ""
            .Rows(0).Cells(22).Value = ""
            .Height = 25
        End With
    End Sub
End Class
