' Runs a stock transfer-in entry form with three grids: a search box and the item grid (dgItem)
' pick items, the bill grid (dgbill) holds entered lines, and a footer under the bill shows
' running totals. Pressing Enter in the search box queries ITEMS with a parameter and fills dgItem
' with candidate rows, and UnitAdder then fills each row's unit combo from UNITS. Double-clicking
' a bill row reverses that path: the row moves back into dgItem for editing, its quantity,
' discount and total come off the footer, and it leaves the bill. Load must call InitializeFooter,
' currncy and Beginer in that order, because the later steps use the footer and the settings read
' before them. On closing, CloseFlag clears the transfer's OpenFlag when updt is 1.
Imports System.Data.SqlClient
Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the clicked bill row back into dgItem as its single row, adjusting the footer and
    ''' dgDeduct, then deletes the row from the bill.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                ' The index is taken first because the row is only removed at the very end, after
                ' every value has been copied from it.
                Dim rwIdx As Integer = .CurrentCell.RowIndex

                Dim desc() As String

                Dim Descr, iCode, Batch As String
                Descr = ""
                iCode = ""
                Batch = ""
                With .CurrentRow
                    ' When the item code is blank, Descr, iCode and Batch stay empty, so the
                    ' copied row has no description and the stock lookup runs with empty
                    ' parameters.
                    If Not .Cells(1).Value.ToString.Trim = "" Then
                        ' Column 3 holds the description on its first line and extra description
                        ' lines after it.
                        desc = Split(.Cells(3).Value.ToString, vbNewLine)
                        txtDesc.Text = ""
                        For i = 1 To desc.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim + vbNewLine + desc(i) + vbNewLine
                        Next
                        iCode = .Cells(1).Value.ToString
                        Batch = .Cells(4).Value.ToString
                        Descr = desc(0)
                    End If


                    ' Clearing makes the copied row index 0, which the combo cast and the
                    ' UnitAdder call below both rely on.
                    dgItem.Rows.Clear()
                    ' Column 13 goes back as a per-unit figure by dividing by the quantity in
                    ' column 6. For example, 250 over 5 gives 50. Commas are stripped first
                    ' because Val stops at the first comma, so "1,250" would read as 1.
                    ' The item grid has 16 columns: .NET drops a 17th value, Mono refuses the row, so the bill's group (cell 16) is not passed.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, Descr, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", .Cells(8).Value.ToString, .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString, Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), .Cells(14).Value.ToString, .Cells(15).Value.ToString)

                    Dim dgC As New DataGridViewComboBoxCell
                    dgC = DirectCast(dgItem.Rows(0).Cells(7), DataGridViewComboBoxCell)
                    ' The bill's unit is added as an item before it is set as the value, because a
                    ' combo cell's value has to be one of its items. UnitAdder then appends the
                    ' item's other units.
                    dgC.Items.Add(.Cells(7).Value.ToString)
                    dgC.Value = .Cells(7).Value.ToString
                    UnitAdder(.Cells(1).Value.ToString, 0)

                    ' The Using block closes the connection even if the query throws.
                    Using dCon As New SqlClient.SqlConnection
                    dCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<db-password>'"
                    dCon.Open()

                    Dim com1 As SqlClient.SqlCommand = dCon.CreateCommand
                    ' Both filters use LIKE, so a % or _ inside a code or batch acts as a
                    ' wildcard. Only the first matching row is read below.
                    com1.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    com1.Parameters.AddWithValue("@ItemCode", iCode)
                    com1.Parameters.AddWithValue("@Batch", Batch)

                    Dim dReader As SqlClient.SqlDataReader
                    dReader = com1.ExecuteReader

                    com1.Dispose()

                    lblStock.Text = ""
                    If dReader.Read = True Then
                        ' Shows Stock plus OStock to QtyDecimal places. For example, Stock 8 and
                        ' OStock 2 with QtyDecimal 2 give "10.00".
                        lblStock.Text = "Group : " + dReader("ItemGroup").ToString + " | Stock : " + FormatNumber(Val(dReader("Stock")) + Val(dReader("OStock")), QtyDecimal) + " " + dReader("Unit").ToString

                        ' A checked chkItemGroup keeps the group the user picked. Otherwise the
                        ' group follows the item.
                        If chkItemGroup.Checked = False Then
                            cmbItemGroup.Text = dReader("ItemGroup").ToString
                        End If
                    End If
                    dReader.Close()
                    dCon.Close()
                    End Using

                    'qty
                    footer(6, 0).Value = FormatNumber(Val(footer(6, 0).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                    'dis
                    footer(14, 0).Value = FormatNumber(Val(footer(14, 0).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                    'total
                    footer(15, 0).Value = FormatNumber(Val(footer(15, 0).Value.Replace(",", "")) - Val(.Cells(15).Value.ToString.Replace(",", "")), 2)

                    ' Only rows with a value in column 13 are recorded in dgDeduct, as code, batch
                    ' and the comma-free amount, so "1,250" is stored as "1250".
                    If Not .Cells(13).Value.ToString.Trim = "" Then
                        dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(13).Value.ToString.Trim.Replace(",", ""))
                    End If
                End With

                ' If anything above throws, this removal is skipped and the row stays in the bill.
                .Rows.RemoveAt(rwIdx)
            End With

        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the "Search..." placeholder on entry. LostFocus puts it back when the box is left
    ''' empty.
    ''' </summary>
    Private Sub cmbSearch_GotFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.GotFocus
        If cmbSearch.Text.Trim = "Search..." Then
            cmbSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter does one of three things. In Fast modes it looks up a barcode. With TypeAndSearch on,
    ''' it only moves to the quantity cell. Otherwise it runs the name search. Other keys are
    ''' filtered according to the mode.
    ''' </summary>
    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If Not cmbSearch.Text.Trim = "Search..." And Not cmbSearch.Text.Trim = "" Then
                    loaderBarcode(cmbSearch.Text.Trim)
                End If
            ElseIf TypeAndSearch = True Then
                dgItem.Focus()
                ' The guard keeps an empty item grid from throwing when the cell is set.
                If dgItem.Rows.Count > 0 Then dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
            Else
                If Not cmbSearch.Text.Trim = "Search..." And Not cmbSearch.Text.Trim = "" Then
                    loader(cmbSearch.Text.Trim, False)
                End If
            End If
            ' Marks Enter as consumed so the combo does not act on it as well.
            e.Handled = True
        ElseIf cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
            ' In Fast modes only A-Z, 0-9, a-z and Backspace get through. For example, "-" (45) is
            ' blocked with a beep, while "7" (55) passes.
            If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                If Not e.KeyChar = ControlChars.Back Then
                    e.Handled = True
                    Beep()
                End If
            End If
        Else
            ' Square brackets are pattern syntax inside SQL Server LIKE, and the search text is
            ' matched with LIKE in loader.
            If e.KeyChar = "["c Or e.KeyChar = "]"c Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'"c Then
                ' An apostrophe is swapped for a backtick as it is typed.
                e.KeyChar = "`"c
            End If
        End If
    End Sub

    Private Sub cmbSearch_LostFocus(sender As Object, e As System.EventArgs) Handles cmbSearch.LostFocus
        If cmbSearch.Text.Trim = "" Then
            cmbSearch.Text = "Search..."
        End If
    End Sub
    ''' <summary>
    ''' Fills dgItem with present, non-deleted items whose name plus spec contains the text, or
    ''' whose code or barcode matches it, with names that start with the text listed first. For
    ''' example, "oil" ranks "Oil Palm" above "Coconut Oil". Typed True leaves the focus where it
    ''' is.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)

        Using mainCon As New SqlClient.SqlConnection
        mainCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<db-password>'"
        mainCon.Open()

        Dim command As SqlClient.SqlCommand = mainCon.CreateCommand
        Dim reader As SqlClient.SqlDataReader
        ' Runs before the grid is cleared, because it inspects the single row dgItem holds now.
        SNoLoader()

        dgItem.Rows.Clear()

        Dim ZeroStock As String
        ' The zero-stock clause is fixed text. The only user value in the query is the parameter.
        If chkShowZeroStock.Checked = True Then
            ZeroStock = ""
        Else
            ZeroStock = " AND (Stock+OStock)<>0 "
        End If

        command.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" + ZeroStock + " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        command.Parameters.AddWithValue("@ItemName", ItemName)
        reader = command.ExecuteReader
        command.Dispose()

        While reader.Read
            Dim pPrice, SPrice As Double
            pPrice = CDbl(reader.Item("PurchasePrice"))
            SPrice = CDbl(reader.Item("SalesPrice"))

            ' Exclusive prices are grossed up by VAT for the display columns. For example, 100 at
            ' 18 VAT becomes 118. Columns 8 and 9 keep the stored prices.
            If InputTaxMethod = "Exclusive" Then
                pPrice = (pPrice * (100 + reader("VAT"))) / 100
            End If
            If OutputTaxMethod = "Exclusive" Then
                SPrice = (SPrice * (100 + reader("VAT"))) / 100
            End If
            ' Each candidate starts at quantity 1, with 1 in the hidden column 13.
            dgItem.Rows.Add("Add", reader.Item("ItemCode").ToString, reader.Item("Name").ToString, reader.Item("ItemSpec").ToString, reader.Item("Batch").ToString, reader.Item("HSN").ToString, FormatNumber(1, QtyDecimal), "", FormatNumber(reader.Item("PurchasePrice"), 2), FormatNumber(reader.Item("SalesPrice"), 2), FormatNumber(reader.Item("MRP"), 2), FormatNumber(reader.Item("VAT"), 2), FormatNumber(reader.Item("Cess"), 2), 1, FormatNumber(pPrice, 2), FormatNumber(SPrice, 2))

            Dim dgC As New DataGridViewComboBoxCell
            dgC = DirectCast(dgItem.Rows(dgItem.Rows.Count - 1).Cells(7), DataGridViewComboBoxCell)
            dgC.Items.Add(reader.Item("Unit"))
            dgC.Value = reader.Item("Unit")
        End While
        reader.Close()

        ' Units are added once every row exists. Each call opens its own connection.
        For i As Integer = 0 To dgItem.Rows.Count - 1
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next
        mainCon.Close()
        End Using

        ' When nothing matches, a light-green placeholder row is added with the text in dashes
        ' (for example "xyz" becomes "-xyz-"), zero prices and unit "-". This keeps a row 0 for
        ' the focus step below.
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" + ItemName + "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", 0, "0.00", "0.00")

            Dim dgC As New DataGridViewComboBoxCell
            dgC = DirectCast(dgItem.Rows(dgItem.Rows.Count - 1).Cells(7), DataGridViewComboBoxCell)
            dgC.Items.Add("-")
            dgC.Value = "-"

            With dgItem.Rows(dgItem.RowCount - 1)
                For Ct As Integer = 0 To 15
                    .Cells(Ct).Style.BackColor = Color.LightGreen
                Next
            End With
        End If


        If Not Typed Then
            dgItem.Focus()
            dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
        End If
    End Sub

    ''' <summary>
    ''' Appends each unit stored for the item code to the unit combo of row id, in ascending order,
    ''' without clearing items already there. Row id must exist and its column 7 must be a combo
    ''' cell, or the cast throws.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim dCon As New SqlClient.SqlConnection
        Dim dgC As New DataGridViewComboBoxCell
        dgC = DirectCast(dgItem.Rows(id).Cells(7), DataGridViewComboBoxCell)

        dCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<db-password>'"
        dCon.Open()

        Dim com As SqlClient.SqlCommand = dCon.CreateCommand

        Dim Read As SqlClient.SqlDataReader

        com.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        com.Parameters.AddWithValue("@ItemCode", iCode)
        Read = com.ExecuteReader
        com.Dispose()

        While Read.Read = True
            dgC.Items.Add(Read.Item("Unit"))
        End While
        Read.Close()

        dCon.Close()
    End Sub


    ''' <summary>
    ''' Acts only when dgItem holds exactly one row whose column 0 is not "Add", as after a
    ''' double-click copies a bill row back. It then renumbers the bill rows by position and leaves
    ''' rwCnt at the last number set.
    ''' </summary>
    Private Sub SNoLoader()
        If dgItem.Rows.Count = 1 Then
            If Not dgItem.Rows(0).Cells(0).Value.ToString = "Add" Then
                For i = 0 To dgbill.Rows.Count - 1
                    ' Rows with no value in column 0 keep it empty, but still use up a position.
                    ' For example, an empty row at index 1 makes the next row 3.
                    If IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    Else
                        dgbill.Rows(i).Cells(0).Value = i + 1
                        rwCnt = i + 1
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Esc closes the form and Ctrl+Space jumps to the search box. Ctrl+F steps the bill mode
    ''' through indexes 0 to 4, wrapping from 4 back to 0.
    ''' </summary>
    Private Sub TransferIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex = cmbBillMode.SelectedIndex + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' When updt is 1, marks the transfer rows matching TfrNum (compared with LIKE) as no longer
    ''' open.
    ''' </summary>
    Private Sub CloseFlag()
        If updt = 1 Then
            Dim cn As New SqlConnection
            With cn
                .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
                .Open()
            End With
            Dim cmd As SqlCommand
            cmd = cn.CreateCommand
            cmd.CommandText = "UPDATE TRANSFERIN SET OpenFlag=0 WHERE TfrNumber LIKE @TfrNum"
            cmd.Parameters.AddWithValue("@TfrNum", TfrNum)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Every way of closing, Esc included, passes through here, so the open flag is cleared each
    ''' time the form closes.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' Setting MdiParent can raise Load a second time (Mono); the entry is set up once.
        If footer IsNot Nothing Then Exit Sub

        ' MaxDate is the last second of today, so Now always fits and future dates cannot be
        ' picked.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        ' The footer must exist before currncy writes its cells. currncy must run before Beginer,
        ' because it sets the zero-stock box that Beginer filters on and the bill mode tested
        ' below.
        InitializeFooter()
        currncy()
        Beginer()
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

    ''' <summary>
    ''' Refills the search list with distinct item names, then adds every fee name after them. The
    ''' zero-stock filter here checks only Stock, while loader checks Stock plus OStock.
    ''' </summary>
    Private Sub Beginer()
        Dim cn As New SqlConnection
        Dim cmdItems As SqlCommand
        Dim dr As SqlDataReader
        Dim stk As String = ""
        With cn
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            .Open()
        End With
        cmdItems = cn.CreateCommand
        If Not chkShowZeroStock.Checked Then
            stk = " AND Stock<>0"
        End If
        cmbSearch.Items.Clear()
        cmdItems.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & stk & " ORDER BY Name"
        dr = cmdItems.ExecuteReader
        cmdItems.Dispose()
        While dr.Read = True
            cmbSearch.Items.Add(dr.Item("Name"))
        End While
        dr.Close()
        cmdItems.CommandText = "SELECT * FROM FEES ORDER BY Name"
        dr = cmdItems.ExecuteReader
        cmdItems.Dispose()
        While dr.Read = True
            cmbSearch.Items.Add(dr.Item("Name"))
        End While
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Builds the one-row footer for dgbill with AutoCalc off, so every total in it is updated by
    ''' this code. Column 13 is hidden, and the quantity cell starts from lblQty without commas.
    ''' </summary>
    Private Sub InitializeFooter()
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            .AutoCalc = False
            .Font = lblDgFont.Font
            .ForeColor = Color.FromArgb(255, 255, 192)
            .DefaultCellStyle.BackColor = Color.FromArgb(64, 64, 64)
            .Rows(0).Cells(0).Value = ""
            .Rows(0).Cells(1).Value = ""
            .Rows(0).Cells(2).Value = ""
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Rows(0).Cells(3).Value = ""
            .Rows(0).Cells(4).Value = ""
            .Rows(0).Cells(5).Value = ""
            .Rows(0).Cells(6).Value = lblQty.Text.Trim.Replace(",", "")
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(10).Value = ""
            .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(11).Value = ""
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = ""
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = ""
            .Columns(13).Visible = False
            .Rows(0).Cells(14).Value = ""
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(15).Value = ""
            .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
    End Sub

    ''' <summary>
    ''' Applies the first rows of FORMAT and FORMATPRINT: the currency in headers and the footer
    ''' label, QtyDecimal, cess visibility, zero stock, bill mode and search options, and the item
    ''' description text.
    ''' </summary>
    Private Sub currncy()
        Dim conn As New SqlClient.SqlConnection
        Dim col As String = "Yes"
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName &
            ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmnd As SqlClient.SqlCommand = conn.CreateCommand
        Dim dtrd As SqlClient.SqlDataReader


        cmnd.CommandText = "SELECT * FROM FORMAT"
        dtrd = cmnd.ExecuteReader()
        cmnd.Dispose()
        If dtrd.Read Then
            cur = dtrd!Currency
            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemSRate.HeaderText = "S.Rate(" & cur & ")"
            colItemMRP.HeaderText = "MRP(" & cur & ")"
            colItemStockValue.HeaderText = "Stock Value(" & cur & ")"
            colItemResaleValue.HeaderText = "Resale Value(" & cur & ")"

            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillSRate.HeaderText = "S.Rate(" & cur & ")"
            colBillMRP.HeaderText = "MRP(" & cur & ")"

            ColBillStockValue.HeaderText = "Stock Value(" & cur & ")"
            ColBillResaleValue.HeaderText = "Resale Value(" & cur & ")"

            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            QtyDecimal = dtrd!QtyDecimal
            ' Reformats the footer quantity with the decimals just read. For example, "5" becomes
            ' "5.000" when QtyDecimal is 3.
            footer.Rows(0).Cells(6).Value = FormatNumber(footer.Rows(0).Cells(6).Value, QtyDecimal)
            col = dtrd!DisplayPRateColumn
            ' With cess turned off, the cess column is hidden in both grids and in the footer.
            If dtrd!CessOption = False Then
                colBillCess.Visible = False
                footer.Columns(12).Visible = False
                colItemCess.Visible = False
            End If
            chkShowZeroStock.Checked = dtrd!ShowZeroStock
            cmbBillMode.Text = dtrd!BillMode
            AutoNewInvoice = dtrd!AutoNewInvoice
            TypeAndSearch = dtrd!TypeAndSearch
        End If
        dtrd.Close()
        cmnd.CommandText = "SELECT * FROM FORMATPRINT"
        dtrd = cmnd.ExecuteReader()
        cmnd.Dispose()
        If dtrd.Read Then
            ItemDesc = dtrd!ItemDescription.ToString
            txtDesc.Text = ItemDesc
        End If
        dtrd.Close()
        conn.Close()
        ' Blank cells in the item grid show these placeholders. The quantity placeholder follows
        ' QtyDecimal, so it has to be set after the setting is read.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemSRate.DefaultCellStyle.NullValue = "0.00"
        colItemMRP.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemCess.DefaultCellStyle.NullValue = "0.00"
        colItemStockValue.DefaultCellStyle.NullValue = "0.00"
        colItemResaleValue.DefaultCellStyle.NullValue = "0.00"

    End Sub

End Class
