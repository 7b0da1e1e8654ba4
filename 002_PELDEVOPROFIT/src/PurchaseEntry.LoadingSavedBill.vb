' Loads a saved purchase bill into the entry form, fills supplier details from past records, and
' filters keys typed into the header fields. FrAcNumDisplayer reads the PURCHASE header for
' FrAcNum and sets its OpenFlag to claim it. It then fills the header controls and limits the date
' picker to the bill's April–March year. Next it loads PURCHASEITEMS rows into dgbill and sums
' them into the footer row. Editing the name runs DistNameGen, and the KeyPress handlers move
' focus on Enter and block or replace certain characters.
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies FrAcNum into the shared purchasenum first. If no header row matches, only that
    ''' assignment takes effect and the form is left as it was.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        purchasenum = FrAcNum
        Dim conn, Connection As New SqlConnection
        Dim mcmd As SqlCommand
        Dim sqlrd As SqlDataReader
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        conn.Open()
        mcmd = conn.CreateCommand
        mcmd.CommandText = "SELECT * FROM PURCHASE WHERE PurchaseNumber LIKE @PurchaseNumber"
        ' A Nothing number is sent as an empty string rather than a null parameter.
        mcmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
        sqlrd = mcmd.ExecuteReader
        mcmd.Dispose()
        If sqlrd.Read = True Then
            ' A set OpenFlag means another instance holds the bill, so the form clears purchasenum
            ' and closes instead of loading.
            If sqlrd("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                purchasenum = ""
                sqlrd.Close()
                conn.Close()
                Me.Close()
                Exit Sub
            Else
                ' A second connection is needed because conn still has the header reader open, and
                ' it cannot run another command until that reader closes.
                Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
                Connection.Open()
                Dim cmd As SqlCommand = Connection.CreateCommand
                cmd.CommandText = "UPDATE PURCHASE SET OpenFlag=1 WHERE PurchaseNumber LIKE @PurchaseNumber"
                cmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                Connection.Close()
            End If
            menuBarCode.Enabled = True
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            updt = 1
            menuDelete.Enabled = True
            ' Shows only the last 8 characters of the purchase number; a shorter number is shown
            ' whole.
            lblbillno.Text = Microsoft.VisualBasic.Right(purchasenum, 8)

            ' MaxDate is widened first so the MinDate set below cannot exceed a leftover MaxDate,
            ' which DateTimePicker rejects with an exception.
            dtDate.MaxDate = DateTimePicker.MaximumDateTime
            ' January to March belong to the year that began the previous April: a bill in month 2
            ' of year Y gets MinDate 01 April Y-1, and one in month 7 gets 01 April Y.
            If Date.Parse(sqlrd("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(sqlrd("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(sqlrd("BillTime")).Year
            End If

            ' The matching end: month 7 of year Y gives 31 March Y+1, and month 2 gives 31 March
            ' Y.
            If Date.Parse(sqlrd("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & Date.Parse(sqlrd("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & Date.Parse(sqlrd("BillTime")).Year
            End If

            ' Stops the range of a current-year bill from reaching past today.
            If dtDate.MaxDate > Today Then dtDate.MaxDate = Today

            dtDate.Value = Date.Parse(sqlrd("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True
            cmbname.Text = sqlrd("Name").ToString
            txtcontact.Text = sqlrd("ContactNumber").ToString
            txtTIN.Text = sqlrd("TIN").ToString
            txtBillNumber.Text = sqlrd("BillNumber").ToString
            txtRef.Text = sqlrd("RefNum").ToString
            txtadd.Text = sqlrd("Address").ToString
            cmbArea.Text = sqlrd("Area")
            chkURD.Checked = sqlrd("URD")
            ' Only the matching checkbox is set here; the other is not cleared explicitly.
            If sqlrd("InterState") = True Then chkInterState.Checked = True Else chkIntraState.Checked = True
            ' Present overrides the menuDelete enable made above, so a bill not marked Present
            ' cannot be saved or deleted.
            Dim Present As Boolean = sqlrd("Present")
            menuPSave.Enabled = Present
            menuDelete.Enabled = Present
            Dim fdq, fdr, fda, fdd, fdv, fdc, fdac As Double
            fdq = 0 : fdr = 0 : fdd = 0 : fdv = 0 : fdc = 0 : fda = 0 : fdac = 0
            txtDiscAll.Text = FormatNumber(sqlrd("Discount"), PRD)
            txtRoundOff.Text = FormatNumber(sqlrd("RoundOff"), PRD)
            Dim AmountPaid As Double = sqlrd("AmountPaid")
            Dim BankPaid As Double = sqlrd("BankPaid")
            txtNr.Text = sqlrd("BankNote")
            cmbTopic.Text = sqlrd("Topic")
            ' The header reader must close before conn can run the items query.
            sqlrd.Close()
            mcmd = conn.CreateCommand
            mcmd.CommandText = "SELECT * FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber"
            mcmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
            sqlrd = mcmd.ExecuteReader
            mcmd.Dispose()
            Dim MM, fds As Double
            dgbill.Rows.Clear()
            rwCnt = 0
            While sqlrd.Read
                ' VatMeth starts as Qty × SRate. When OutVatMethod is 0, VAT and cess are added:
                ' Qty 2, SRate 50, VAT 5%, Cess 1% gives 100 + 5 + 1 = 106.
                Dim VatMeth As Double = sqlrd("Qty") * sqlrd("SRate")
                If OutVatMethod = 0 Then VatMeth = VatMeth + (VatMeth * sqlrd("VATPercent") / 100) + (VatMeth * sqlrd("CessPercent") / 100)
                ' The taxable column is derived as Amount − Cess − VAT; for example, Amount 118
                ' with VAT 18 and Cess 0 shows 100.
                dgbill.Rows.Add(rwCnt + 1, sqlrd("ItemCode").ToString, sqlrd("Category").ToString, sqlrd("ItemSpec").ToString, sqlrd("Batch").ToString, sqlrd("HSN").ToString, _
                FormatNumber(sqlrd("Qty"), QtyDecimal), sqlrd("Unit").ToString, FormatNumber(sqlrd("Rate"), PRD), FormatNumber(sqlrd("SRate"), PRD), FormatNumber(sqlrd("MRP"), PRD), _
                FormatNumber(sqlrd("DiscountPercent"), 2), FormatNumber(sqlrd("Discount"), PRD), FormatNumber(sqlrd("Amount") - sqlrd("Cess") - sqlrd("VAT"), PRD), _
                FormatNumber(sqlrd("VATPercent"), 2), FormatNumber(sqlrd("VAT"), PRD), FormatNumber(sqlrd("CessPercent"), 2), FormatNumber(sqlrd("Cess"), PRD), FormatNumber(sqlrd("Amount"), PRD), sqlrd("UnitValue"), FormatNumber(VatMeth, 2), sqlrd("PStatus"), sqlrd("ItemGroup").ToString)

                ' These running totals feed the footer. fda sums Rate × Qty per row, not plain
                ' rates, and MM and fds start at the default 0.
                fdq = fdq + sqlrd("Qty")
                fds = fds + sqlrd("SRate")
                fdac = fdac + sqlrd("MRP")
                fda = fda + (sqlrd("Rate") * sqlrd("Qty"))
                fdd = fdd + sqlrd("Discount")
                fdv = fdv + sqlrd("VAT")
                fdc = fdc + sqlrd("Cess")
                fdr = fdr + sqlrd("Amount")
                MM += VatMeth
                rwCnt = rwCnt + 1
            End While
            ' Footer cell indexes line up with dgbill columns: 6 Qty, 8 Rate, 12 Discount, 13
            ' taxable, 15 VAT, 17 Cess, 18 Amount and 20 VatMeth.
            footer.Rows(0).Cells(6).Value = FormatNumber(fdq, QtyDecimal)
            footer.Rows(0).Cells(8).Value = FormatNumber(fda, PRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(fdd, PRD)
            ' Uses the same Amount − Cess − VAT rule as each row, applied to the totals.
            footer.Rows(0).Cells(13).Value = FormatNumber(fdr - (fdc) - (fdv), PRD)
            footer.Rows(0).Cells(15).Value = FormatNumber(fdv, PRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(fdc, PRD)
            footer.Rows(0).Cells(18).Value = FormatNumber(fdr, PRD)
            footer.Rows(0).Cells(20).Value = FormatNumber(MM, PRD)
            lblTotal.Text = FormatNumber(fdr, PRD)
            txtAmountPaid.Text = FormatNumber(AmountPaid, PRD)
            txtBankPaid.Text = FormatNumber(BankPaid, PRD)
            sqlrd.Close()
            cmbSearch.Focus()

        End If
        ' Also reached when no header row matched, so the reader and connection close on that path
        ' too.
        sqlrd.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Enter moves on only when a name is present. [, ] and &amp; are refused with a beep, and an
    ''' apostrophe is stored as a backtick.
    ''' </summary>
    Private Sub cmbname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = vbCr Then
            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    ''' <summary>
    ''' Each change to the text updates the window title and runs one supplier lookup query.
    ''' </summary>
    Private Sub cmbname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - PURCHASE ENTRY"
        DistNameGen()
    End Sub
    ''' <summary>
    ''' Does nothing while ContactGen is True. The fields are cleared first, so a name with no match
    ''' leaves them blank, and only the first row read from the DISTRIBUTOR/PURCHASE union is used.
    ''' </summary>
    Private Sub DistNameGen()
        If ContactGen = False Then
            Dim conn As New SqlConnection
            conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            conn.Open()
            Dim cmd As SqlCommand = conn.CreateCommand
            cmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area FROM (SELECT Name, TIN, ContactNumber, Address, Area FROM DISTRIBUTOR WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area FROM PURCHASE WHERE Name LIKE @Name)X"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            Dim RdL As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            txtTIN.Text = ""
            txtcontact.Text = "" : txtadd.Text = "" : cmbArea.Text = ""
            grpExisting.Visible = False
            If RdL.Read Then
                txtTIN.Text = RdL("TIN").ToString
                txtcontact.Text = RdL("ContactNumber").ToString
                txtadd.Text = RdL("Address").ToString
                cmbArea.Text = RdL("Area").ToString

                ' Shown only when a previous record with this name was found.
                grpExisting.Visible = True
            End If
            RdL.Close()
            conn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the name box, Enter moves on even when the field is blank, and &amp; is accepted.
    ''' </summary>
    Private Sub txtBillNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBillNumber.KeyPress
        If e.KeyChar = vbCr Then
            txtRef.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    ''' <summary>
    ''' Accepts Enter, digits (codes 48–57), '+' (43) and Backspace. Any other key, such as '-'
    ''' (45), is refused with a beep.
    ''' </summary>
    Private Sub txtcontact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcontact.KeyPress

        If e.KeyChar = vbCr Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And Not e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
                e.Handled = True
                Beep()
            End If
        End If

    End Sub
End Class
