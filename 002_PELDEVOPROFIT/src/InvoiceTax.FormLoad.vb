' Prepares the tax invoice form when it opens and releases the bill it holds when it closes. On
' load, currncy reads the FORMAT tables into shared settings, builds the totals footer under
' dgbill and fills it. Beginer then fills the pick lists from the database, and SmsTrans adds the
' SMS defaults when SMS is allowed. currncy must run before Beginer, because Beginer reads the
' zero-stock box that currncy sets, and focus is chosen only after the bill mode is known. Each
' helper that queries opens its own connection and closes it before returning.
Imports System.Data.SqlClient
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shortcut keys for the form. Escape closes it, which raises FormClosing and so runs
    ''' CloseFlag. Ctrl+Space jumps to item search, Ctrl+M flips auto amount and Ctrl+F steps
    ''' through the bill modes. Modifiers must equal Control exactly, so Ctrl+Shift combinations
    ''' fall through and do nothing.
    ''' </summary>
    Private Sub InvoiceTax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '-----------ESCAPE-----------
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then '-----------CTRL+SPACE-----------
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.M AndAlso e.Modifiers = Keys.Control Then
            'CTRL+M
            If chkAutoAmount.Checked = False Then
                chkAutoAmount.Checked = True
            Else
                chkAutoAmount.Checked = False
            End If
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' Index 4 is treated as the last mode, so repeated Ctrl+F gives 0, 1, 2, 3, 4, then
            ' back to 0.
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex += 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes only when updt is 1; any other value leaves TAXINVOICE untouched. Because FormClosing
    ''' calls it, the flag is cleared however the form is closed.
    ''' </summary>
    Private Sub CloseFlag()
        'CLOSE OPEN FLAG OF BILL NUMBER
        If updt = 1 Then
            Dim SQLcon As New SqlConnection
            SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            SQLcon.Open()
            Dim com As SqlCommand = SQLcon.CreateCommand
            ' The = comparison matches billnum exactly, so only this bill's flag is cleared.
            com.CommandText = "UPDATE TAXINVOICE SET OpenFlag=0 WHERE BillNumber = @BillNumber"
            com.Parameters.AddWithValue("@BillNumber", billnum)
            com.ExecuteNonQuery()
            com.Dispose()
            SQLcon.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs on every close, including Escape, so the bill's open flag is cleared before the form
    ''' goes; the window state is then set back to Normal.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        ' Mono raises Load again inside the line above (the handle is recreated); that Load has done the rest.
        If footer IsNot Nothing Then Exit Sub
        MinimizeBox = Minimizer
        ' MaxDate is the last second of today (tomorrow at midnight less one second). It is set
        ' before Value, so Now always falls inside the range. Future dates cannot be picked, while
        ' dates back to 2000 can.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        dtDate.MinDate = #1/1/2000#
        dtDate.Enabled = changeDate
        dtDate.Checked = False
        ' Without card permission the membership group stays disabled for this bill.
        If AllowCard = False Then
            grpMembership.Enabled = False
        End If

        ' Order matters here. currncy sets chkShowZeroStock, which Beginer reads to build the item
        ' filter, and it sets cmbBillMode, which the focus choice below reads.
        currncy() ' ***SUB*** CURRENCY AND FORMAT SETTINGS
        Beginer() ' ***SUB*** INITIAL FILLING UP OF TOPIC, REFERENCE, CLIENTS, AREA, ITEMS
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        If AllowSMS = True Then
            SmsTrans() ' ***SUB*** SMS TRANS ON OR OFF
            ChkSendSMS.Enabled = True
            chkSendOwner.Enabled = True
            If SMSPerm = 0 Then
                ChkSendSMS.Enabled = False
                chkSendOwner.Enabled = False
            End If
        End If
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        'SMS SETTINGS******************************************************************************************************SMS SETTINGS
        '-----FOCUS-----
        '-----FOCUS-----
        '-----FOCUS-----
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
        '-----FOCUS-----
        '-----FOCUS-----
        '-----FOCUS-----
        If FrAcNum <> "" Then
            FrAcNumDisplayer()
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first FORMATSMS row. TransSMS and SendOwner become check states (0 unchecked,
    ''' 1 checked, 2 indeterminate), and the company name, owner number and signature go into shared
    ''' fields. With no row, the boxes and fields keep their current values.
    ''' </summary>
    Private Sub SmsTrans()
        Dim SQLcon3 As New SqlConnection
        Dim com As SqlCommand
        Dim dr As SqlDataReader
        SQLcon3.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        SQLcon3.Open()
        com = SQLcon3.CreateCommand
        com.CommandText = "SELECT * FROM FORMATSMS"
        dr = com.ExecuteReader
        com.Dispose()
        If dr.Read Then
            ChkSendSMS.Enabled = True
            chkSendOwner.Enabled = True
            ChkSendSMS.CheckState = CInt(dr("TransSMS"))
            chkSendOwner.CheckState = CInt(dr("SendOwner"))
            CompName = CStr(dr("CompName"))
            OwnerNumber = CStr(dr("OwnerNumber"))
            SMSSign = CStr(dr("Signature"))
        End If
        dr.Close()
        SQLcon3.Close()
    End Sub
    ''' <summary>
    ''' Refills the lists a bill is built from, reusing one connection and command for each query in
    ''' turn. Each reader is closed before the next ExecuteReader, because a connection can have
    ''' only one open reader unless multiple active result sets are enabled.
    ''' </summary>
    Private Sub Beginer()
        Dim SQLcon As New SqlConnection
        Dim com As SqlCommand
        Dim dr As SqlDataReader
        Dim stockfilter As String = "" 'LATER FILTER ITEMS BELOW WITH STOCK<>0
        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        SQLcon.Open()
        com = SQLcon.CreateCommand
        com.CommandText = "SELECT * FROM EDITTOPIC"
        dr = com.ExecuteReader
        com.Dispose()
        cmbTopic.Items.Clear()
        While dr.Read
            cmbTopic.Items.Add(dr("Topic").ToString)
        End While
        dr.Close()
        '#############################FILLING REFERENCE**
        '#############################FILLING REFERENCE**
        '#############################FILLING REFERENCE**
        com.CommandText = "SELECT * FROM REFERENCE"
        dr = com.ExecuteReader
        com.Dispose()
        cmbdc.Items.Clear()
        While dr.Read()
            cmbdc.Items.Add(dr("Name"))
        End While
        dr.Close()
        '#############################FILLING CLIENTS***
        '#############################FILLING CLIENTS***
        '#############################FILLING CLIENTS***

        com.CommandText = "SELECT Name FROM CLIENTS"
        dr = com.ExecuteReader
        com.Dispose()
        ' Each client name goes into both the bill-to list and the ship-to list.
        cmbname.Items.Clear()
        While dr.Read
            cmbname.Items.Add(dr("Name").ToString)
            cmbShipName.Items.Add(dr("Name").ToString)
        End While
        dr.Close()
        '#############################FILLING AREA******
        '#############################FILLING AREA******
        '#############################FILLING AREA******
        com.CommandText = "SELECT DISTINCT(Area) FROM CLIENTS"
        dr = com.ExecuteReader
        com.Dispose()
        cmbArea.Items.Clear()
        While dr.Read
            cmbArea.Items.Add(dr("Area").ToString)
            cmbShipArea.Items.Add(dr("Area").ToString)
        End While
        dr.Close()
        '#############################FILLING ITEMS*****
        '#############################FILLING ITEMS*****
        '#############################FILLING ITEMS*****
        If chkShowZeroStock.Checked = False Then
            stockfilter = " AND Stock<>0"
        End If
        cmbSearch.Items.Clear()
        ' Names listed in INVDLT, and items whose Present is not 1, are left out. DISTINCT keeps
        ' one entry per name even if several item rows share it.
        com.CommandText = "SELECT DISTINCT(Name) FROM ITEMS WHERE Name NOT IN(SELECT Name FROM INVDLT) AND Present=1" & stockfilter & " ORDER BY Name"
        dr = com.ExecuteReader
        com.Dispose()
        While dr.Read
            cmbSearch.Items.Add(dr("Name"))
        End While
        dr.Close()

        'FOR FEES=================================================================================================================================================================FOR FEES
        'FOR FEES=================================================================================================================================================================FOR FEES
        com.CommandText = "SELECT * FROM FEES ORDER BY Name"
        dr = com.ExecuteReader
        com.Dispose()
        While dr.Read
            cmbSearch.Items.Add(dr("Name"))
        End While
        dr.Close()
        'FOR FEES=================================================================================================================================================================FOR FEES
        'FOR FEES=================================================================================================================================================================FOR FEES

        SQLcon.Close()
    End Sub
    ''' <summary>
    ''' Builds the one-row totals strip bound to dgbill. AutoCalc is off, so the footer shows only
    ''' what the code writes, at the same cell indexes currncy fills later. Money cells start at
    ''' "0.00" and are right-aligned, cell 17 copies lblTotal, and column 18 is hidden.
    ''' </summary>
    Private Sub InitializeFooter()
        Me.footer = New DGVfooter_Basic.DGVfooter.DGVfooter_Basic(dgbill)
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
            .Rows(0).Cells(6).Value = ""
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(7).Value = ""
            ' These zero starting values give currncy's running sums a base. Cells 9 and 16 are
            ' added to by reading their current text, so they must start at zero.
            .Rows(0).Cells(8).Value = "0.00"
            .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(9).Value = "0.00"
            .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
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
            .Rows(0).Cells(17).Value = lblTotal.Text.Trim
            .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(18).Value = ""
            .Columns(18).Visible = False
            .Rows(0).Cells(19).Value = "0.00"
            .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Rows(0).Cells(20).Value = "" 'P.S
            .Height = 25
        End With
    End Sub
    ''' <summary>
    ''' Loads the invoice prefix, the FORMAT settings and the print note into shared fields and
    ''' controls. It also creates the footer and fills it with the totals already on the form's
    ''' labels, then sets column headers, visibility and empty-cell text.
    ''' </summary>
    Private Sub currncy()
        Dim tnb As String = "Yes"
        Dim SQLcon As New SqlConnection
        Dim com As SqlCommand
        Dim dr As SqlDataReader
        SQLcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        SQLcon.Open()
        com = SQLcon.CreateCommand
        com.CommandText = "SELECT * FROM FORMATPREFIX"
        dr = com.ExecuteReader
        com.Dispose()
        If dr.Read Then
            strPrefix = CStr(dr("InvPreFix"))
        End If
        dr.Close()
        com.CommandText = "SELECT * FROM FORMAT"
        dr = com.ExecuteReader
        com.Dispose()
        ' Reset before the read, so if FORMAT has no row the input VAT option stays at 0.
        optInputVat = 0
        If dr.Read Then
            cur = CStr(dr("Currency"))
            SRD = CInt(dr("SRateDecimal"))
            ' The footer is created only here, and only when FORMAT has a row. Load's early exit
            ' and the check before hiding footer column 19 both depend on that.
            InitializeFooter()
            cmbPOS.Text = CStr(dr("SalesPOS"))
            ' Every money header carries the currency text; for example, a cur of "$" gives
            ' "Rate($)".
            colItemRate.HeaderText = "Rate" & "(" & cur & ")"
            colItemMRP.HeaderText = "MRP" & "(" & cur & ")"
            colItemDiscount.HeaderText = "Disc." & "(" & cur & ")"
            colItemGross.HeaderText = "Gross" & "(" & cur & ")"
            colItemTaxAmount.HeaderText = "GST" & "(" & cur & ")"
            colItemCessAmount.HeaderText = "Cess" & "(" & cur & ")"
            ColItemAmount.HeaderText = "Amount" & "(" & cur & ")"
            colItemPAmount.HeaderText = "P.Amount" & "(" & cur & ")"
            colBillRate.HeaderText = "Rate" & "(" & cur & ")"
            colBillMRP.HeaderText = "MRP" & "(" & cur & ")"
            colBillDiscount.HeaderText = "Disc." & "(" & cur & ")"
            colBillGross.HeaderText = "Gross" & "(" & cur & ")"
            colBillTaxAmount.HeaderText = "GST" & "(" & cur & ")"
            colBillCessAmount.HeaderText = "Cess" & "(" & cur & ")"
            colBillAmount.HeaderText = "Amount" & "(" & cur & ")"
            colBillPAmount.HeaderText = "P.Amount" & "(" & cur & ")"

            footer.Rows(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            lblReturns.Text = "Returns" & "(" & cur & ") :"
            chkRoundOff.Text = "Round Off" & "(" & cur & ") :"
            lblGrdBar.Text = "Grand Total" & "(" & cur & ") :"
            cmbVATMethod.Text = CStr(dr("OutputVATMethod"))

            ' Exclusive maps to 0 and Inclusive to 1; any other stored value maps to 2.
            If dr("InputVATMethod") = "Exclusive" Then
                optInputVat = 0
            ElseIf dr("InputVATMethod") = "Inclusive" Then
                optInputVat = 1
            Else
                optInputVat = 2
            End If

            lblhead.Text = CStr(dr("BillType"))
            Me.Text = CStr(dr("BillType"))
            DefCust = dr("DefaultCustomer").ToString
            TypeAndSearch = CBool(dr("TypeAndSearch"))
            boolAutoAmount = CBool(dr("AutoAmount"))
            chkAutoAmount.Checked = boolAutoAmount
            TypeAndSearch = CBool(dr("TypeAndSearch"))
            chkCust.Checked = CBool(dr("AutoSaveCustomer"))
            If dr("PaymentMode") = "Cash" Then
                AutoAmountCash = True
                ' A bill made from an estimate or an order got its total before this was read, so
                ' the amount paid went to the bank: it moves to cash as on a new bill.
                txtAmountPaid.Text = txtBankPaid.Text : txtBankPaid.Text = "0.00"
            Else
                AutoAmountCash = False
            End If
            QtyDecimal = CInt(dr("QtyDecimal"))
            ' Quantity is formatted with QtyDecimal places, while the money cells below use SRD
            ' places.
            footer.Rows(0).Cells(6).Value = FormatNumber(lblQty.Text.Trim.Replace(",", ""), QtyDecimal)
            ' The totals an estimate or an order hands over, which the save and the print read
            ' from the footer; the taxable value is the rate total less the discount. The MRP and
            ' cess totals are summed from the rows handed over, as adding a row sums them.
            footer.Rows(0).Cells(8).Value = FormatNumber(lblTotRate.Text.Trim.Replace(",", ""), SRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(lblDiscTotal.Text.Trim.Replace(",", ""), SRD)
            ' Commas are stripped because Val stops at the first character it cannot read:
            ' Val("1,250.00") gives 1. With a rate total of "1,250.00" and a discount of "50.00",
            ' the cell gets 1250 − 50 = 1200, formatted to SRD places.
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(lblTotRate.Text.Replace(",", "")) - Val(lblDiscTotal.Text.Replace(",", "")), SRD)
            footer.Rows(0).Cells(14).Value = FormatNumber(lblVat.Text.Trim.Replace(",", ""), SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(lblPAmount.Text.Trim.Replace(",", ""), SRD)
            ' Rows whose first cell is empty, such as a blank entry row, are skipped. Each other
            ' row adds its cell 6 times its cell 9 to footer cell 9, so a row of 2 at 45.50 adds
            ' 91.00, and adds its cess amount to cell 16. The sums start from the "0.00"
            ' InitializeFooter just wrote.
            For Each rw As DataGridViewRow In dgbill.Rows
                If Not IsNothing(rw.Cells(0).Value) Then
                    footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + (Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")) * Val(rw.Cells(9).Value.ToString.Trim.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(rw.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
                End If
            Next
            ' tnb keeps its default "Yes" when FORMAT has no row, so the P.Amount column then
            ' hides only through TransPerm.
            tnb = CStr(dr("DisplayPRateColumn"))
            cmbPriceMode.Text = CStr(dr("PricingMode"))
            DefPriceMode = cmbPriceMode.Text
            ' With cess turned off, cess columns are hidden in both grids and in footer cells 15
            ' and 16.
            If dr("CessOption") = False Then
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns(15).Visible = False
                footer.Columns(16).Visible = False
                colItemCess.Visible = False
                colItemCessAmount.Visible = False
            End If
            ' The default customer fills in only for a fresh bill with no name typed. EstLoaded is
            ' cleared right after, so the flag affects this one load only.
            If EstLoaded = False And cmbname.Text.Trim = "" Then
                cmbname.Text = DefCust
            End If
            EstLoaded = False
            chkShowZeroStock.Checked = CBool(dr("ShowZeroStock"))
            cmbBillMode.Text = CStr(dr("BillMode"))
            AutoNewInvoice = CBool(dr("AutoNewInvoice"))
            chkRoundOff.Checked = CBool(dr("AutoRoundOff"))
            StockAlert = CBool(dr("StockAlert"))
            VATBifur = CBool(dr("VATBifur"))
            BoolQtyOnRate = CBool(dr("QtyOnRate"))
            ' Quantity-on-rate forces the Inclusive method, locks that choice, and lets the amount
            ' column be edited directly.
            If BoolQtyOnRate Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If
            BoolSavedAmount = CBool(dr("PrintSavedAmount"))
        End If
        dr.Close()

        ' The print note and item description fill both the shared fields and the text boxes;
        ' ToString turns a database null into an empty string.
        com.CommandText = "SELECT * FROM FORMATPRINT"
        dr = com.ExecuteReader
        com.Dispose()
        If dr.Read Then
            FootNote = dr("Note").ToString
            txtNote.Text = FootNote
            ItemDesc = dr("ItemDescription").ToString
            txtDesc.Text = ItemDesc
        End If
        dr.Close()
        SQLcon.Close()
        ' P.Amount and profit controls are hidden whenever TransPerm is non-zero or the setting is
        ' "No". The footer check covers the case where FORMAT had no row and no footer was built.
        If Not TransPerm = 0 Or tnb = "No" Then
            colBillPAmount.Visible = False
            If footer IsNot Nothing Then
                footer.Columns(19).Visible = False
            End If
            cmdProfit.Visible = False
            colItemPAmount.Visible = False
        End If

        ' These values show in cells that hold nothing. Quantity follows QtyDecimal, so a
        ' QtyDecimal of 3 shows "0.000", while the money columns show "0.00" whatever SRD is.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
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
