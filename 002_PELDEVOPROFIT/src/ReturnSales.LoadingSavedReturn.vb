' Loads a saved credit note, stored as a return sale, back into this form for viewing or editing,
' and handles entry of the customer's name and contact number. FrAcNumDisplayer copies FrAcNum
' into SRNum, claims the record through its OpenFlag column, fills the header controls, limits the
' date picker to the bill's April-to-March year, then fills dgbill from the item rows and writes
' column totals to the footer grid. Typing a name reruns PatNameGen, which fills the contact
' fields from the first matching CLIENTS or TAXINVOICE row. The key handlers filter characters and
' move focus along the header fields on Enter.
Imports DGVfooter_Basic
Imports System.Data.SqlClient
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works as a claim and load. A record whose OpenFlag is already set is refused: the form
    ''' closes and SRNum is blanked. Otherwise the flag is set to 1 before the form is filled, so
    ''' another instance reading the same number will be refused.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim IN0, IN3, IN4, IN5, cessTotal, tot As Double, con4678 As New SqlConnection, con As New SqlConnection
        SRNum = FrAcNum
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        con.Open()
        Dim cmd1 As SqlCommand, reader As SqlDataReader
        cmd1 = con.CreateCommand

        ' With no wildcard characters in SRNum, LIKE matches only the exact number. A Nothing
        ' SRNum is sent as an empty string.
        cmd1.CommandText = "SELECT * FROM RETURNSALES WHERE ReturnSalesNumber LIKE @SRNum"
        cmd1.Parameters.AddWithValue("@SRNum", If(SRNum, ""))
        reader = cmd1.ExecuteReader
        cmd1.Dispose()

        If reader.Read = True Then

            If reader.Item("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                reader.Close()
                con.Close()
                SRNum = ""
                Me.Close()
                Exit Sub
            Else
                ' A separate connection is opened for the update because con still has the header
                ' reader open, and a SqlConnection cannot run a second command while a reader is
                ' open on it unless multiple active result sets are enabled.
                con4678.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
                con4678.Open()
                Dim cmd3 As SqlCommand
                cmd3 = con4678.CreateCommand
                cmd3.CommandText = "UPDATE RETURNSALES SET OpenFlag=1 WHERE ReturnSalesNumber LIKE @SRNum"
                cmd3.Parameters.AddWithValue("@SRNum", If(SRNum, ""))
                cmd3.ExecuteNonQuery()
                cmd3.Dispose()
                con4678.Close()
            End If

            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            updt = 1
            menuDelete.Enabled = True
            strPrefix = reader.Item("Prefix").ToString
            ' Only the last 8 characters of SRNum follow the prefix. For a 12-character number,
            ' characters 5 to 12 are shown.
            lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(SRNum, 8)

            ' Builds the April-to-March year that holds the bill. A bill time of 15 February 2024
            ' has month 2, below 4, so the range is 01 April 2023 to 31 March 2024. A bill time of
            ' 10 June 2024 gives 01 April 2024 to 31 March 2025.
            If DateTime.Parse(reader.Item("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & DateTime.Parse(reader.Item("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & DateTime.Parse(reader.Item("BillTime")).Year
            End If
            If DateTime.Parse(reader.Item("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & DateTime.Parse(reader.Item("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & DateTime.Parse(reader.Item("BillTime")).Year
            End If
            ' The upper bound is also capped at today, so a return can never be dated in the
            ' future. It ends at 23:59:59, so a bill time later on that last day fits.
            If dtDate.MaxDate > Today Then dtDate.MaxDate = Today
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")

            dtDate.Value = DateTime.Parse(reader.Item("BillTime"))
            dtDate.Checked = False

            lblBillType.Visible = True
            lblbillno.Visible = True
            cmbname.Text = reader.Item("Name").ToString
            txtcontact.Text = reader.Item("ContactNumber").ToString
            txtTIN.Text = reader.Item("TIN").ToString
            txtBillNumber.Text = reader.Item("RefNumber").ToString
            txtadd.Text = reader.Item("Address").ToString
            cmbArea.Text = reader.Item("Area").ToString
            cmbTopic.Text = reader.Item("Topic")
            If reader.Item("InterState") = True Then
                chkInterState.Checked = True
            Else
                chkIntraState.Checked = True
            End If
            lblReturnBillNumber.Text = reader.Item("BillNumber")
            invNum = reader.Item("InvoiceNumber")
            txtMembership.Text = reader.Item("CardNumber")
            ' When Redeem is zero or less, only the box is unchecked, and txtRedeem keeps whatever
            ' text it already had.
            If reader.Item("Redeem") > 0 Then
                chkRedeem.Checked = True
                txtRedeem.Text = FormatNumber(reader.Item("Redeem"), SRD)
            Else
                chkRedeem.Checked = False
            End If

            ' Present decides both menus, so it overrides the Enabled = True set on menuDelete
            ' above.
            Dim pstat As Boolean = reader.Item("Present")
            menuPSave.Enabled = pstat
            menuDelete.Enabled = pstat

            IN0 = 0 : IN3 = 0 : IN4 = 0 : IN5 = 0 : tot = 0
            txtDiscAll.Text = FormatNumber(reader.Item("Discount"), SRD)
            txtRoundOff.Text = FormatNumber(reader.Item("RoundOff"), SRD)
            ' The paid amounts are copied into locals because the header reader must be closed
            ' before the item query can run on con. They are shown only after the items load.
            Dim ap, bp As Double
            ap = reader.Item("AmountPaid")
            bp = reader.Item("BankPaid")
            txtNr.Text = reader.Item("BankNote")
            reader.Close()

            'BILL TABLE
            cmd1 = con.CreateCommand
            cmd1.CommandText = "SELECT * FROM RETURNSALESITEMS WHERE ReturnSalesNumber LIKE @SRNum"
            cmd1.Parameters.AddWithValue("@SRNum", If(SRNum, ""))
            reader = cmd1.ExecuteReader
            cmd1.Dispose()
            dgbill.Rows.Clear()
            Do While reader.Read()
                ' Each row's serial number is rwCnt + 1. The taxable column is Amount less Cess
                ' and VAT: an amount of 118 with VAT 18 and Cess 0 shows 100.
                dgbill.Rows.Add(rwCnt + 1, reader.Item("ItemCode").ToString, reader.Item("Category").ToString, reader.Item("ItemSpec").ToString, reader.Item("Batch").ToString, reader.Item("HSN").ToString, FormatNumber(reader.Item("Qty"), QtyDecimal), reader.Item("Unit").ToString, FormatNumber(reader.Item("Rate"), SRD), FormatNumber(reader.Item("MRP"), SRD), FormatNumber(reader.Item("DiscountPercent"), 2), FormatNumber(reader.Item("Discount"), SRD), FormatNumber((reader.Item("Amount") - reader.Item("Cess") - reader.Item("VAT")), SRD), FormatNumber(reader.Item("VATPercent"), SRD), FormatNumber(reader.Item("VAT"), SRD), FormatNumber(reader.Item("CessPercent"), SRD), FormatNumber(reader.Item("Cess"), SRD), FormatNumber(reader.Item("Amount"), SRD), reader.Item("UnitValue"), FormatNumber(reader.Item("ProductAmount"), SRD), reader.Item("PStatus"))
                IN0 = IN0 + reader.Item("Qty")
                ' IN3 is the gross value before discount, the sum of Rate times Qty. Two rows of 3
                ' at 10 and 2 at 25 give 80.
                IN3 = IN3 + (reader.Item("Rate") * reader.Item("Qty"))
                IN4 = IN4 + reader.Item("Discount")
                IN5 = IN5 + reader.Item("VAT")
                cessTotal = cessTotal + reader.Item("Cess")
                tot = tot + reader.Item("Amount")
                rwCnt = rwCnt + 1
            Loop
            ' The footer cell indexes match dgbill's column positions from the Rows.Add call: 6
            ' Qty, 8 Rate, 11 Discount, 12 taxable value, 14 VAT, 16 Cess and 17 Amount.
            With footer
                .Rows(0).Cells(6).Value = FormatNumber(IN0, QtyDecimal)
                .Rows(0).Cells(8).Value = FormatNumber(IN3, SRD)
                .Rows(0).Cells(11).Value = FormatNumber(IN4, SRD)
                ' The footer taxable total equals the sum of the per-row taxable values, because
                ' each row used the same subtraction.
                .Rows(0).Cells(12).Value = FormatNumber(tot - cessTotal - IN5, SRD)
                .Rows(0).Cells(14).Value = FormatNumber(IN5, SRD)
                .Rows(0).Cells(16).Value = FormatNumber(cessTotal, SRD)
                .Rows(0).Cells(17).Value = FormatNumber(tot, SRD)
            End With
            lblTotal.Text = FormatNumber(tot, SRD)
            txtAmountPaid.Text = FormatNumber(ap, SRD)
            txtBankPaid.Text = FormatNumber(bp, SRD)
            reader.Close()
        End If
        ' This runs whether or not a header row was found, so the connection is closed on both
        ' paths.
        reader.Close()
        con.Close()

    End Sub
    Private Sub cmbname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        ' Enter moves focus only when the name is not blank. Square brackets and ampersands are
        ' refused with a beep, and an apostrophe is stored as a backtick.
        If e.KeyChar = Chr(13) Then
            If Not cmbname.Text.Trim = "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub cmbname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        ' The title and the lookup are refreshed on every change to the name text, so one query
        ' runs per keystroke.
        Me.Text = cmbname.Text & " - " & "CREDIT NOTE"
        PatNameGen()
    End Sub
    Private Sub PatNameGen()
        ' When ContactGen is true, the lookup is skipped and the contact fields are left as they
        ' are.
        If Not ContactGen Then
            Dim con As New SqlConnection
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            con.Open()
            Dim rdr As SqlDataReader
            Dim cmd As SqlCommand
            cmd = con.CreateCommand
            ' Rows from TAXINVOICE carry an empty PriceMode, so a name found only there sets
            ' cmbPriceMode to an empty string. Without ORDER BY, the server decides which match is
            ' read first, and only that first row is used.
            cmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TAXINVOICE WHERE Name LIKE @Name)X"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            ' The fields are cleared first so that an unmatched name leaves them empty.
            ' cmbPriceMode goes back to the one set in FORMAT only after a looked-up customer.
            txtcontact.Text = "" : txtTIN.Text = "" : txtadd.Text = "" : cmbArea.Text = ""
            If grpExisting.Visible Then cmbPriceMode.Text = DefPriceMode
            grpExisting.Visible = False
            If rdr.Read = True Then
                txtcontact.Text = rdr.Item("ContactNumber").ToString
                txtTIN.Text = rdr.Item("TIN").ToString
                txtadd.Text = rdr.Item("Address").ToString
                cmbArea.Text = rdr.Item("Area").ToString
                cmbPriceMode.Text = rdr.Item("PriceMode").ToString
                ' grpExisting stays visible only while the current name matches a stored customer,
                ' and the next lookup reads it to decide whether to restore the default price
                ' mode.
                grpExisting.Visible = True
            End If
            rdr.Close()
            con.Close()
        End If
    End Sub

    Private Sub txtcontact_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 43 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
End Class
