' Backs the load, key handling and close of a sales order form. On load it attaches to the MDI
' parent. It then reads the FORMATPREFIX, FORMAT and FORMATPRINT settings, builds the totals
' footer under dgbill and fills the customer, area, item/fee and reference lists. When the form
' closes, it clears the open flag of the order. The order of these calls matters: currncy builds
' the footer and sets chkShowZeroStock and cmbBillMode, and Beginer and the focus choice read
' those afterwards. The fields optInputVat, QtyDecimal and VATBifur keep settings that currncy
' copies from FORMAT.
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in currncy from FORMAT.InputVATMethod: 0 for "Exclusive", 1 for "Inclusive", 2 for any
    ''' other value.
    ''' </summary>
    Dim optInputVat As Integer
    ''' <summary>
    ''' Decimal places for quantities, read from FORMAT. It stays 0 when FORMAT has no row, so
    ''' quantities then format with no decimals.
    ''' </summary>
    Dim QtyDecimal As Integer
    Dim VATBifur As Boolean

    ''' <summary>
    ''' Sets OpenFlag to 0 on the SALESORDER rows whose SONumber matches SONum through LIKE. Any %
    ''' or _ in SONum therefore acts as a wildcard, and a null SONum is sent as an empty string.
    ''' </summary>
    Private Sub CloseFlag()
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        ' Open sits outside the Try, so a failed open throws before there is anything for the
        ' Finally to close.
        cnt.Open()
        Try
        Dim cmd1 As SqlClient.SqlCommand = cnt.CreateCommand
        cmd1.CommandText = "UPDATE SALESORDER SET OpenFlag=0 WHERE SONumber LIKE @SONum"
        cmd1.Parameters.AddWithValue("@SONum", If(SONum, ""))
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()

        Finally
        ' Runs even when the update throws, so the connection is never left open after a
        ' successful Open.
        cnt.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form, which goes through FormClosing and CloseFlag. Ctrl+Space jumps to
    ''' the item search. Ctrl+F steps through the bill modes.
    ''' </summary>
    Private Sub OrderSales_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' The wrap point is fixed at index 4 whatever the item count. From index 2 the next
            ' mode is 3, and from 4 it goes back to 0.
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex = cmbBillMode.SelectedIndex + 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, so each way of closing the form clears the order's open flag.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        ' Mono raises Load again inside the line above (the handle is recreated); that Load has done the rest.
        If footer IsNot Nothing Then Exit Sub
        MinimizeBox = Minimizer

        ' The latest allowed value is the last second of today, so any time today can be picked
        ' but no later day.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        ' Must run before Beginer, because it sets chkShowZeroStock from FORMAT and Beginer reads
        ' that box to filter items. It also sets cmbBillMode, which the focus choice below reads.
        currncy()
        Beginer()
        displaydoc()
        ' The first focused control follows the bill mode loaded from FORMAT: the search list for
        ' "Fast", the description for "Fast2", otherwise the customer name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
        If FrAcNum <> "" Then FrAcNumDisplayer()
    End Sub

    ''' <summary>
    ''' Refills cmbdc with every Name in REFERENCE. The list is cleared first, so a second call does
    ''' not duplicate entries.
    ''' </summary>
    Private Sub displaydoc()
        Dim cnt As New SqlClient.SqlConnection
        cnt.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        cnt.Open()
        Dim cmd As SqlClient.SqlCommand = cnt.CreateCommand
        Dim dr As SqlClient.SqlDataReader
        cmd.CommandText = "SELECT * FROM REFERENCE"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        cmbdc.Items.Clear()
        Do While dr.Read
            cmbdc.Items.Add(dr!Name)
        Loop
        dr.Close()
        cnt.Close()
    End Sub

    ''' <summary>
    ''' Fills the customer, area and search lists over one connection. Each reader is closed before
    ''' the next ExecuteReader on the same command, because a connection serves one open reader at a
    ''' time.
    ''' </summary>
    Private Sub Beginer()
        Dim cnt As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim strExtra As String = ""
        cnt.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        cnt.Open()
        cmd = cnt.CreateCommand
        cmd.CommandText = "SELECT Name FROM CLIENTS"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        cmbname.Items.Clear()
        Do While dr.Read
            cmbname.Items.Add(dr!Name.ToString)
        Loop
        dr.Close()

        cmd.CommandText = "SELECT DISTINCT(Area) FROM CLIENTS"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        cmbArea.Items.Clear()
        Do While dr.Read
            cmbArea.Items.Add(dr!Area.ToString)
        Loop
        dr.Close()

        ' The zero-stock filter is added only when the box is unchecked. That box was already set
        ' from FORMAT by currncy.
        If Not chkShowZeroStock.Checked Then strExtra = " AND Stock<>0"
        cmbSearch.Items.Clear()
        ' Lists each item name once, sorted. It skips names present in INVDLT and rows where
        ' Present is not 1.
        cmd.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & strExtra & " ORDER BY Name"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        Do While dr.Read
            cmbSearch.Items.Add(dr!Name)
        Loop
        dr.Close()

        ' Fee names are appended after the items without clearing the list, so the search list
        ' holds the items block followed by the fees block, each sorted by name.
        cmd.CommandText = "SELECT * FROM FEES ORDER BY Name"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        Do While dr.Read
            cmbSearch.Items.Add(dr!Name)
        Loop
        dr.Close()

        cnt.Close()
    End Sub

    Private Sub InitializeFooter()
        ' The footer is a one-row grid tied to dgbill. Its cell indexes line up with dgbill's
        ' columns: 6 is quantity, 8 rate, 11 discount, 12 taxable value, 14 tax, 16 cess, 17
        ' amount and 19 P.Amount.
        footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
        With footer
            ' AutoCalc is off, so footer totals change only where code writes them, as currncy
            ' does below.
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
            .Rows(0).Cells(6).Value = ""
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = ""
            .Rows(0).Cells(10).Value = ""
            .Rows(0).Cells(11).Value = "0.00"
            .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(12).Value = "0.00"
            .Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(13).Value = ""
            .Rows(0).Cells(14).Value = "0.00"
            .Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(15).Value = ""
            .Rows(0).Cells(16).Value = "0.00"
            .Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' Starts from lblTotal, so a total handed in with an estimate shows at once.
            .Rows(0).Cells(17).Value = lblTotal.Text.Trim
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(18).Value = ""
            .Columns(18).Visible = False
            .Rows(0).Cells(19).Value = "0.00"
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(20).Value = ""
            .Height = 25
        End With
    End Sub

    Private Sub currncy()
        Dim cnt As New SqlClient.SqlConnection
        ' Defaults to "Yes", so the P.Amount columns stay visible when FORMAT has no row, unless
        ' TransPerm hides them.
        Dim strAc As String = "Yes"
        cnt.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        cnt.Open()
        Try
        Dim cmd As SqlClient.SqlCommand = cnt.CreateCommand
        Dim dr As SqlClient.SqlDataReader
        cmd.CommandText = "SELECT * FROM FORMATPREFIX"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPREFIX row is used for the order prefix.
        If dr.Read Then
            strPrefix = dr!SOPreFix
        End If
        dr.Close()
        cmd.CommandText = "SELECT * FROM FORMAT"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' The footer must exist before the caption, quantity and cess-column lines below touch
        ' its cells, and also when FORMAT has no row.
        InitializeFooter()
        ' Every setting below comes from the first FORMAT row only. With no row, headers keep
        ' their designer text and QtyDecimal stays 0.
        If dr.Read Then
            cur = dr!Currency
            SRD = dr!SRateDecimal
            cmbPOS.Text = dr!SalesPOS
            colItemRate.HeaderText = "Rate(" & cur & ")"
            colItemMRP.HeaderText = "MRP(" & cur & ")"
            colItemDiscount.HeaderText = "Disc.(" & cur & ")"
            colItemGross.HeaderText = "Gross(" & cur & ")"
            colItemTaxAmount.HeaderText = "GST(" & cur & ")"
            colItemCessAmount.HeaderText = "Cess(" & cur & ")"
            ColItemAmount.HeaderText = "Amount(" & cur & ")"
            colItemPAmount.HeaderText = "P.Amount(" & cur & ")"

            colBillRate.HeaderText = "Rate(" & cur & ")"
            colBillMRP.HeaderText = "MRP(" & cur & ")"
            colBillDiscount.HeaderText = "Disc.(" & cur & ")"
            colBillGross.HeaderText = "Gross(" & cur & ")"
            colBillTaxAmount.HeaderText = "GST(" & cur & ")"
            colBillCessAmount.HeaderText = "Cess(" & cur & ")"
            colBillAmount.HeaderText = "Amount(" & cur & ")"
            colBillPAmount.HeaderText = "P.Amount(" & cur & ")"
            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"
            QtyDecimal = dr!QtyDecimal
            ' Commas are stripped before formatting, so "1,250" with QtyDecimal 2 becomes 1250
            ' shown to two places.
            footer.Rows(0).Cells(6).Value = FormatNumber(lblQty.Text.Trim.Replace(",", ""), QtyDecimal)
            ' The totals an estimate hands over, which the save and the print read from the
            ' footer; the taxable value is the rate total less the discount. The cess total is
            ' summed from the rows handed over, as adding a row sums it.
            footer.Rows(0).Cells(8).Value = FormatNumber(lblTotRate.Text.Trim.Replace(",", ""), SRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(lblDiscTotal.Text.Trim.Replace(",", ""), SRD)
            ' The taxable value is the rate total less the discount. For example, "1,200.00" less
            ' "50.00" gives 1150, formatted to SRD places.
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(lblTotRate.Text.Replace(",", "")) - Val(lblDiscTotal.Text.Replace(",", "")), SRD)
            footer.Rows(0).Cells(14).Value = FormatNumber(lblVat.Text.Trim.Replace(",", ""), SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(lblPAmount.Text.Trim.Replace(",", ""), SRD)
            For Each rw As DataGridViewRow In dgbill.Rows
                ' Starts from the "0.00" the footer was built with and adds cell 16 of each row
                ' whose first cell holds a value. Rows with 12.50 and 7.50 give 20.00, and the
                ' empty new row is skipped.
                If Not IsNothing(rw.Cells(0).Value) Then footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
            Next
            cmbVATMethod.Text = dr!OutputVATMethod
            If dr!InputVATMethod = "Exclusive" Then
                optInputVat = 0
            ElseIf dr!InputVATMethod = "Inclusive" Then
                optInputVat = 1
            Else
                optInputVat = 2
            End If
            chkCust.Checked = dr!AutoSaveCustomer
            DefCust = dr!DefaultCustomer.ToString
            strAc = dr!DisplayPRateColumn
            cmbPriceMode.Text = dr!PricingMode
            DefPriceMode = cmbPriceMode.Text

            ' With cess turned off, the cess columns are hidden in the item grid, the bill grid
            ' and footer columns 15 and 16 together, so the three grids stay aligned.
            If dr!CessOption = False Then
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns(15).Visible = False
                footer.Columns(16).Visible = False
                colItemCess.Visible = False
                colItemCessAmount.Visible = False
            End If

            cmbHeader.Text = dr!SOHead.ToString
            ' The default customer is filled in only when no estimate was loaded. The flag is then
            ' reset, so the next form opened starts from the default again.
            If EstLoaded = False Then
                cmbname.Text = DefCust
            End If
            EstLoaded = False
            chkShowZeroStock.Checked = dr!ShowZeroStock
            cmbBillMode.Text = dr!BillMode
            chkRoundOff.Checked = dr!AutoRoundOff
            VATBifur = dr!VATBifur
            BoolQtyOnRate = dr!QtyOnRate

            ' Quantity-on-rate mode forces the inclusive method, locks the choice and lets the
            ' item amount be typed.
            If BoolQtyOnRate Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If

            TypeAndSearch = dr!TypeAndSearch
        End If
        dr.Close()

        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        dr = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPRINT row supplies the default item description.
        If dr.Read Then
            ItemDesc = dr!ItemDescription.ToString
            txtDesc.Text = ItemDesc
        End If
        dr.Close()

        Finally
        cnt.Close()
        End Try

        ' Runs after the connection is closed. P.Amount is hidden when TransPerm is nonzero or
        ' FORMAT's DisplayPRateColumn is "No".
        If TransPerm <> 0 Or strAc = "No" Then
            colBillPAmount.Visible = False
            footer.Columns(19).Visible = False
            cmdProfit.Visible = False
            colItemPAmount.Visible = False
        End If

        ' These placeholders let empty item cells show a blank or zero instead of nothing.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        ' Depends on QtyDecimal, so it must stay after the FORMAT read.
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = "0.00"
        colItemMRP.DefaultCellStyle.NullValue = "0.00"
        colItemDiscount.DefaultCellStyle.NullValue = "0.00"
        colItemGross.DefaultCellStyle.NullValue = "0.00"
        colItemTax.DefaultCellStyle.NullValue = "0.00"
        colItemTaxAmount.DefaultCellStyle.NullValue = "0.00"
        colItemCess.DefaultCellStyle.NullValue = "0.00"
        colItemCessAmount.DefaultCellStyle.NullValue = "0.00"
        ColItemAmount.DefaultCellStyle.NullValue = "0.00"
        colItemPAmount.DefaultCellStyle.NullValue = "0.00"
    End Sub
End Class
