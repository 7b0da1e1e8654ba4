' Loads a saved tax invoice into this form, and sets the typing rules and customer lookup for its
' header fields. FrAcNumDisplayer reads the invoice header by bill number and refuses it if
' another session has it flagged open. Otherwise it flags the invoice open and fills the header,
' shipping, linked sales return and item rows, then sums the item columns into the footer grid.
' Typing a customer name runs patnamegen, which fills contact, tax ID, address and area from
' earlier clients or invoices. The KeyPress handlers move focus on Enter and filter the characters
' each box accepts.
Imports System.Data.SqlClient

Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a chain of reads on one connection, cn, closing each reader before the next query
    ''' starts. If no invoice row matches the bill number, the form is left as it was.
    ''' </summary>
    Private Sub FrAcNumDisplayer()

        Dim Gtot As Double
        Dim Qty As Double
        Dim GBT As Double
        Dim Disc As Double
        Dim amt As Double
        Dim tax As Double
        Dim cess As Double
        Dim Gproduct As Double
        Dim cn As New SqlConnection
        Dim cn3 As New SqlConnection
        Dim ap As Double
        Dim bp As Double

        ' Every query below filters on billnum with LIKE, and a Nothing value is sent as an empty
        ' string.
        billnum = FrAcNum

        cn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()

        Dim cmd As SqlCommand = cn.CreateCommand

        cmd.CommandText = "SELECT * FROM TAXINVOICE WHERE BillNumber LIKE @BillNumber"
        cmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
        Dim da As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first matching header row is used.
        If da.Read = True Then
            ' A set OpenFlag means the invoice is in use elsewhere, so the form closes without
            ' loading anything.
            If da("OpenFlag") = True Then
                MsgBox("The Invoice is already open in another Intance or System.", MsgBoxStyle.Information, "Open invoice")
                billnum = ""
                Me.Close()
                da.Close()
                cn.Close()
                Exit Sub
            Else


                ' The update goes through a second connection because cn still has the header
                ' reader open, and a SqlConnection without multiple active result sets allows only
                ' one open reader.
                cn3.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
                cn3.Open()
                Dim cmd6 As SqlCommand = cn3.CreateCommand
                cmd6.CommandText = "UPDATE TAXINVOICE SET OpenFlag=1 WHERE BillNumber LIKE @BillNumber"
                cmd6.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
                cmd6.ExecuteNonQuery()
                cmd6.Dispose()
                cn3.Close()
                dgAdd.Rows.Clear()
                dgDeduct.Rows.Clear()

                updt = 1
                menuDelete.Enabled = True
                strPrefix = da("Prefix").ToString
                ' The label joins the stored prefix with the last eight characters of the bill
                ' number, so a prefix of INV and a number ending 00000125 show as INV00000125.
                lblbillno.Text = strPrefix + Microsoft.VisualBasic.Right(billnum, 8)

                ' The date picker is limited to the April to March year that holds the bill. A
                ' bill from February of year Y gets April of Y-1 as its lower bound, and one from
                ' May of Y gets April of Y.
                If Date.Parse(da("BillTime")).Month < 4 Then
                    dtDate.MinDate = "01 April " + Date.Parse(da("BillTime")).AddYears(-1).Year.ToString
                Else
                    dtDate.MinDate = "01 April " + Date.Parse(da("BillTime")).Year.ToString
                End If
                If Date.Parse(da("BillTime")).Month >= 4 Then
                    dtDate.MaxDate = "31 March " + Date.Parse(da("BillTime")).AddYears(1).Year.ToString
                Else
                    dtDate.MaxDate = "31 March " + Date.Parse(da("BillTime")).Year.ToString
                End If


                ' The upper bound is cut back to today so no future date can be picked, and it is
                ' then moved to 23:59:59 so the whole last day stays selectable.
                If dtDate.MaxDate > Today Then
                    dtDate.MaxDate = Today
                End If
                dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")

                ' The bill time is set only after both bounds, so it is checked against the final
                ' range.
                dtDate.Value = Date.Parse(da("BillTime"))
                dtDate.Checked = False
                lblBillType.Visible = True
                lblbillno.Visible = True

                cmbname.Text = da("Name").ToString
                txtcontact.Text = da("ContactNumber").ToString
                txtTIN.Text = da("TIN").ToString
                cmbPOS.Text = da("POS")
                txtadd.Text = da("Address").ToString

                cmbArea.Text = da("Area").ToString

                cmbdc.Text = da("Reference").ToString
                txtRefNumber.Text = da("RefNumber")
                txtOrderNumber.Text = da("OrderNumber")

                txtNote.Text = da("Note").ToString
                cmbTopic.Text = da("Topic")
                ' The InterState flag chooses which of the two state boxes is ticked.
                If da("InterState") = True Then
                    chkInterState.Checked = True
                Else
                    chkIntraState.Checked = True
                End If

                txtMembership.Text = da("CardNumber")


                ' A redeem amount appears only when it is above zero. Otherwise the box is
                ' unticked and txtRedeem keeps whatever text it had.
                If da("Redeem") > 0 Then
                    chkRedeem.Checked = True
                    txtRedeem.Text = FormatNumber(da("Redeem"), SRD)
                Else
                    chkRedeem.Checked = False
                End If

                ' The Present flag enables save, export and delete together, and overrides the
                ' delete setting made above.
                Dim pres As Boolean = da("Present")

                menuPSave.Enabled = pres
                menuExport.Enabled = pres
                menuDelete.Enabled = pres


                ' The running totals start from zero. GBT and cess are not reset here, but as
                ' locals they are zero on each call.
                Qty = 0
                Gtot = 0
                Disc = 0
                tax = 0
                amt = 0
                Gproduct = 0

                txtDiscAll.Text = FormatNumber(da("Discount"), SRD)
                txtRoundOff.Text = FormatNumber(da("RoundOff"), SRD)
                ' The paid amounts are kept in locals because the header reader closes next; they
                ' are shown only after the item rows are loaded.
                ap = da("AmountPaid")
                bp = da("BankPaid")
                txtNr.Text = da("BankNote")

                da.Close()

                ' From here on, one command object and its @BillNumber parameter serve every
                ' query, and only CommandText changes.
                cmd = cn.CreateCommand
                cmd.CommandText = "SELECT * FROM TAXINVOICESHIP WHERE BillNumber LIKE @BillNumber"
                cmd.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
                da = cmd.ExecuteReader
                cmd.Dispose()
                If da.Read Then

                    cmbShipName.Text = da("Name")
                    txtShipContact.Text = da("Contact")
                    txtShipTIN.Text = da("TIN")
                    txtShipVehicle.Text = da("Vehicle")

                    ' Route 0 means road and 1 means air; any other value selects sea.
                    If da("Route") = 0 Then
                        btnShipRoad.Checked = True
                    ElseIf da("Route") = 1 Then
                        btnShipAir.Checked = True
                    Else
                        btnShipSea.Checked = True
                    End If
                    txtShipAddress.Text = da("Address")
                    cmbShipArea.Text = da("Area")

                End If
                da.Close()

                cmd.CommandText = "SELECT * FROM RETURNSALES WHERE BillNumber LIKE @BillNumber"
                da = cmd.ExecuteReader
                cmd.Dispose()
                If da.Read Then
                    ' Only the first return linked to this bill is shown.
                    lblReturnBillNumber.Text = da("ReturnSalesNumber")
                End If
                da.Close()

                ' Runs only when a return was found. The command now carries @ReturnSalesNumber
                ' alongside @BillNumber.
                If Not lblReturnBillNumber.Text.Trim = "" Then
                    cmd.CommandText = "SELECT Total, Prefix FROM RETURNSALES WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
                    cmd.Parameters.AddWithValue("@ReturnSalesNumber", lblReturnBillNumber.Text.Trim)
                    da = cmd.ExecuteReader
                    cmd.Dispose()
                    If da.Read Then
                        lblLessReturn.Text = FormatNumber(da("Total"), 2)
                        retPrefix = da("Prefix")
                    End If
                    da.Close()
                End If


                ' @BillNumber is still bound from the earlier queries, so the item query needs no
                ' new parameter.
                cmd.CommandText = "SELECT * FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber"
                da = cmd.ExecuteReader
                cmd.Dispose()
                dgbill.Rows.Clear()
                While da.Read
                    ' The serial column starts from the current value of rwCnt. The taxable column
                    ' is Amount minus Cess minus VAT, so an amount of 118 with VAT 18 and no cess
                    ' shows 100.
                    dgbill.Rows.Add(rwCnt + 1, da("ItemCode").ToString, da("Category").ToString, da("ItemSpec").ToString, da("Batch").ToString, da("HSN").ToString, FormatNumber(da("Qty"), QtyDecimal), da("Unit").ToString, FormatNumber(da("Rate"), SRD), FormatNumber(da("MRP"), SRD), FormatNumber(da("DiscountPercent"), 2), FormatNumber(da("Discount"), SRD), FormatNumber(da("Amount") - da("Cess") - da("VAT"), SRD), FormatNumber(da("VATPercent"), SRD), FormatNumber(da("VAT"), SRD), FormatNumber(da("CessPercent"), SRD), FormatNumber(da("Cess"), SRD), FormatNumber(da("Amount"), SRD), da("UnitValue"), FormatNumber(da("ProductAmount"), SRD), da("PStatus"))

                    Qty = Qty + da("Qty")
                    ' Gross totals are rate times quantity and MRP times quantity; three units at
                    ' rate 50 add 150 to Gtot.
                    Gtot = Gtot + (da("Rate") * da("Qty"))
                    GBT = GBT + (da("MRP") * da("Qty"))
                    Disc = Disc + da("Discount")
                    tax = tax + da("VAT")
                    cess = cess + da("Cess")
                    amt = amt + da("Amount")
                    Gproduct = Gproduct + da("ProductAmount")
                    rwCnt = rwCnt + 1
                End While

                ' The footer cell indexes match the dgbill column positions used in Rows.Add: 6
                ' quantity, 8 rate, 9 MRP, 11 discount, 12 taxable, 14 VAT, 16 cess, 17 amount, 19
                ' product amount.
                CType(footer, DataGridView).Rows(0).Cells(6).Value = FormatNumber(Qty, QtyDecimal)
                CType(footer, DataGridView).Rows(0).Cells(8).Value = FormatNumber(Gtot, SRD)
                CType(footer, DataGridView).Rows(0).Cells(9).Value = FormatNumber(GBT, SRD)
                CType(footer, DataGridView).Rows(0).Cells(11).Value = FormatNumber(Disc, SRD)
                CType(footer, DataGridView).Rows(0).Cells(12).Value = FormatNumber(amt - cess - tax, SRD)
                CType(footer, DataGridView).Rows(0).Cells(14).Value = FormatNumber(tax, SRD)
                CType(footer, DataGridView).Rows(0).Cells(16).Value = FormatNumber(cess, SRD)
                CType(footer, DataGridView).Rows(0).Cells(17).Value = FormatNumber(amt, SRD)
                lblTotal.Text = FormatNumber(amt, SRD)
                CType(footer, DataGridView).Rows(0).Cells(19).Value = FormatNumber(Gproduct, SRD)
                txtAmountPaid.Text = FormatNumber(ap, SRD)
                txtBankPaid.Text = FormatNumber(bp, SRD)
                da.Close()
                cmbSearch.Focus()
            End If
        End If
        ' This close also covers the case where no invoice row matched.
        da.Close()
        cn.Close()


    End Sub

    ''' <summary>
    ''' Enter moves on only when a name has been typed. [, ] and &amp; are refused with a beep, and
    ''' an apostrophe is stored as a backtick.
    ''' </summary>
    Private Sub cmbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If Not cmbname.Text.Trim = "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        Else
            If e.KeyChar = "[" OrElse e.KeyChar = "]" OrElse e.KeyChar = "&" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"c
            End If
        End If
    End Sub

    ''' <summary>
    ''' The title and customer lookup refresh on every text change, so each keystroke runs a query.
    ''' </summary>
    Private Sub cmbname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - " & lblhead.Text.Trim
        patnamegen()
    End Sub
    ''' <summary>
    ''' Looks up the typed name in both clients and past invoices with UNION ALL, and fills the
    ''' fields from the first row returned. With no ORDER BY, the query does not fix which table's
    ''' row comes first. Rows from invoices carry an empty price mode.
    ''' </summary>
    Private Sub patnamegen()


        ' When ContactGen is set, no lookup runs and the fields keep their current text.
        If ContactGen = False Then
            Dim cn2 As New SqlConnection
            cn2.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
            cn2.Open()
            Dim cmd2 As SqlCommand = cn2.CreateCommand
            cmd2.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (" + _
            "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name" + _
            " UNION ALL " + _
            "SELECT Name, TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TAXINVOICE WHERE Name LIKE @Name" + _
            ")X"
            ' No wildcards are added, so the whole trimmed name must match. Because
            ' cmbname_KeyPress refuses [ and ], the text cannot form a bracket pattern.
            cmd2.Parameters.AddWithValue("@Name", cmbname.Text.Trim)

            Dim dr2 As SqlDataReader = cmd2.ExecuteReader
            cmd2.Dispose()
            ' These fields are cleared first, so a name with no match leaves them blank.
            ' cmbPriceMode goes back to the one set in FORMAT only after a looked-up customer.
            txtcontact.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            If grpExisting.Visible Then cmbPriceMode.Text = DefPriceMode
            grpExisting.Visible = False
            If dr2.Read Then
                txtcontact.Text = dr2("ContactNumber").ToString
                txtTIN.Text = dr2("TIN").ToString
                txtadd.Text = dr2("Address").ToString
                cmbArea.Text = dr2("Area").ToString
                cmbPriceMode.Text = dr2("PriceMode").ToString
                grpExisting.Visible = True
            End If
            dr2.Close()
            cn2.Close()
        End If
    End Sub

    Private Sub txtAmountPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountPaid.KeyPress
        ' Allows digits, backspace and a single decimal point; every other key is refused with a
        ' beep.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' A second point is refused by scanning the current text, so typing a point after
                ' 12.5 beeps.
                For i As Integer = 1 To Len(txtAmountPaid.Text)
                    If Mid(txtAmountPaid.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cmbdc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbdc.KeyDown

    End Sub

    ''' <summary>
    ''' Unlike the name box, Enter moves to the address even when this box is blank. Brackets are
    ''' refused and an apostrophe becomes a backtick, but &amp; is allowed here.
    ''' </summary>
    Private Sub cmbdc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdc.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtadd.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" OrElse e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"c
            End If
        End If
    End Sub

    ''' <summary>
    ''' The contact box takes only digits, a plus sign and backspace, and Enter moves to the tax ID
    ''' box.
    ''' </summary>
    Private Sub txtcontact_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtTIN.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = ChrW(Keys.Back) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

End Class
