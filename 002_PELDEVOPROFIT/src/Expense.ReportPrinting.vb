' Prints or exports the current expense entry, and also resets the form for a new entry and looks
' up payee details. printer reads the FORMATPRINT settings row and, when VATBifur is set, totals
' EXPENSEITEMS tax per rate. Roll layouts are then handed to PrintDocumentBill through shared
' strBill* fields; every other case fills a twelve-column DataTable from dgbill and binds it to a
' Crystal Reports layout chosen by the Attributes setting. Type 1 prints, directly or through the
' PrintBill preview, and any other Type exports a PDF. Typing in cmbname triggers patnamegen,
' which fills contact fields from DISTRIBUTOR or EXPENSE rows unless ContactGen is set.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions
Imports CrystalDecisions.Shared

Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 prints and any other value exports a PDF. Besides the database, it reads dgbill, the
    ''' footer grid, the form's text fields and shared settings such as VATBifur, strGstVat and cur,
    ''' so those must already hold the entry being output.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)

        Dim dt As New DataTable
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=" & "(" & ServerName & ")" & _
            ";Data Source=" & ServerName & "\SQLEXPRESS;Database=" & _
            DBName & ";User Id=" & "UserPeldevoProfit" & ";Password='" & "YOUR_DB_PASSWORD" & "'"
        conn.Open()

        ' Running serial number for item rows. It starts at 1 and advances only for grid rows that
        ' are actually copied.
        Dim c As Integer = 1
        Dim cmd As SqlCommand
        Dim rprt As ReportDocument
        Dim rdr As SqlDataReader
        Dim CmpHead As String, CmpSub As String, CmpAdd1 As String, CmpAdd2 As String, CmpPh As String
        Dim SignEst As String, SizeEst As String
        Dim prevw As String
        ' VatSales collects the tax summary lines, three or four per tax rate, and r is the next
        ' free index in it.
        Dim VatSales(100), footerest As String
        Dim r As Integer = 0
        Dim disc As Double = 0.0

        cmd = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rdr = cmd.ExecuteReader
        cmd.Dispose()
        ' Only the first FORMATPRINT row is read, so the table acts as a single settings record.
        rdr.Read()
        ' When printing, the company header lines are filled only if HeaderInvoice is 1 and are
        ' blank otherwise. An export always carries them.
        If Type = 1 Then
            If rdr("HeaderInvoice") = 1 Then
                CmpHead = rdr("H1").ToString
                CmpSub = rdr("H2").ToString
                CmpAdd1 = rdr("H3").ToString
                CmpAdd2 = rdr("H4").ToString
                CmpPh = rdr("H5").ToString
            Else
                CmpHead = ""
                CmpSub = ""
                CmpAdd1 = ""
                CmpAdd2 = ""
                CmpPh = ""
            End If
        Else
            CmpHead = rdr("H1").ToString
            CmpSub = rdr("H2").ToString
            CmpAdd1 = rdr("H3").ToString
            CmpAdd2 = rdr("H4").ToString
            CmpPh = rdr("H5").ToString
        End If


        ' BillAtt names the layout. It decides both the roll-printer path and which report class
        ' is created later.
        BillAtt = rdr("Attributes").ToString
        footerest = rdr("EstFooter").ToString
        SignEst = rdr("Signature").ToString
        SizeEst = rdr("BillSize").ToString
        prevw = rdr("PrintPreview").ToString
        rdr.Close()

        ' Rows are grouped by VATPercent, and each group gives its pre-tax sales (Amount minus
        ' VAT) and its tax. The LIKE parameter has no wildcards added, so it matches the entry
        ' number as typed.
        If VATBifur = True Then
            cmd.CommandText = "SELECT VATPercent, SUM(Amount-VAT) AS Sales, SUM(VAT) AS VAT FROM EXPENSEITEMS WHERE ExpNumber LIKE @ExpNum GROUP BY VATPercent"
            cmd.Parameters.AddWithValue("@ExpNum", ExpNum)
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            Do While rdr.Read
                ' Example for a 12% group with Sales 1000 and VAT 120. VAT mode gives "SALES @ 12%
                ' : 1,000.00", "VAT @ 12% : 120.00" and a blank line. Intra-state GST halves both
                ' the rate and the tax into SGST and CGST lines of 6% : 60.00 each. Otherwise the
                ' full amount is shown as IGST @ 12%.
                If strGstVat = "VAT" Then
                    VatSales(r) = "SALES @ " & rdr("VATPercent") & "% : " & FormatNumber(rdr("Sales"), 2)
                    VatSales(r + 1) = "VAT @ " & rdr("VATPercent") & "% : " & FormatNumber(rdr("VAT"), 2)
                    VatSales(r + 2) = ""
                    r = r + 3
                ElseIf chkIntraState.Checked = True Then
                    VatSales(r) = "SALES @ " & rdr("VATPercent") & "% : " & FormatNumber(rdr("Sales"), 2)
                    VatSales(r + 1) = "SGST @ " & rdr("VATPercent") / 2 & "% : " & FormatNumber(rdr("VAT") / 2, 2)
                    VatSales(r + 2) = "CGST @ " & rdr("VATPercent") / 2 & "% : " & FormatNumber(rdr("VAT") / 2, 2)
                    VatSales(r + 3) = ""
                    r = r + 4
                Else
                    VatSales(r) = "SALES @ " & rdr("VATPercent") & "% : " & FormatNumber(rdr("Sales"), 2)
                    VatSales(r + 1) = "IGST @ " & rdr("VATPercent") & "% : " & FormatNumber(rdr("VAT"), 2)
                    VatSales(r + 2) = ""
                    r = r + 3
                End If
            Loop
            rdr.Close()
        End If
        ' The connection is closed here, and everything after this comes from the form and the
        ' values already read.
        conn.Close()

        ' The Roll Max and Roll COT layouts print without Crystal Reports. Their header, footer
        ' and size strings are copied into the shared strBill* fields before
        ' PrintDocumentBill.Print is called. An export (Type not 1) of these layouts takes the
        ' report path below instead.
        If (BillAtt = "Roll Max" Or BillAtt = "Roll COT") And Type = 1 Then
            strBillType = BillAtt
            strBillH1 = CmpHead
            strBillH2 = CmpSub
            strBillH3 = CmpAdd1
            strBillH4 = CmpAdd2
            strBillH5 = CmpPh
            strBillH6 = lblhead.Text.Trim
            strBillFooter = footerest
            strBillSize = SizeEst
            PrintDocumentBill.Print()
        Else
            ' This table becomes the report's data source, so its column names and order are what
            ' the layouts read.
            With dt
                .Columns.Add("Field0")
                .Columns.Add("Field1")
                .Columns.Add("Field2")
                .Columns.Add("Field3")
                .Columns.Add("Field4")
                .Columns.Add("Field5")
                .Columns.Add("Field6")
                .Columns.Add("Field7")
                .Columns.Add("Field8")
                .Columns.Add("Field9")
                .Columns.Add("Field10")
                .Columns.Add("Field11")
            End With

            ' Only grid rows with a value in cell 0 are copied. Cells 1 and 2 are joined with a
            ' tab into Field1, and cells 3 and 7 go last, so field order differs from grid column
            ' order. Each other cell listed must hold a value, since ToString is called on it
            ' directly.
            For Each row As DataGridViewRow In dgbill.Rows
                If IsNothing(row.Cells(0).Value) = False Then
                    dt.Rows.Add(c, _
                                row.Cells(1).Value.ToString & vbTab & _
                                row.Cells(2).Value.ToString, _
                                row.Cells(4).Value.ToString, _
                                row.Cells(5).Value.ToString, _
                                row.Cells(6).Value.ToString, _
                                row.Cells(8).Value.ToString, _
                                row.Cells(10).Value.ToString, _
                                row.Cells(11).Value.ToString, _
                                row.Cells(12).Value.ToString, _
                                row.Cells(3).Value.ToString, _
                                row.Cells(7).Value.ToString)

                    c = c + 1
                End If
            Next
            ' A blank separator row comes first. Each tax summary line then occupies Field1 of its
            ' own row, under the item description.
            If VATBifur = True Then
                dt.Rows.Add()
                For i As Integer = 0 To r
                    dt.Rows.Add("", VatSales(i), "", "", "", "", "", "", "")
                Next
            End If


            ' Any Attributes value not listed here, including "Maximum", falls back to
            ' crprintbillMore.
            If BillAtt = "Roll Small" Then
                rprt = New crprintbillRoll
            ElseIf BillAtt = "Roll Tiny" Then
                rprt = New crprintbillRollTiny
            ElseIf BillAtt = "Minimum" Then
                rprt = New crprintbillLess
            ElseIf BillAtt = "No VAT-Max" Then
                rprt = New crprintCashbillMore
            ElseIf BillAtt = "Maximum L.Scape" Then
                rprt = New CrprintbillMoreLand
            ElseIf BillAtt = "COT Small" Then
                rprt = New CrPrintBillCOTSmall
            ElseIf BillAtt = "COT Tiny" Then
                rprt = New CrPrintBillCOTTiny
            ElseIf BillAtt = "MRP Max" Then
                rprt = New crprintbillMRP
            ElseIf BillAtt = "MRP Detailed" Then
                rprt = New crprintbillDetail
            ElseIf BillAtt = "Detailed Max" Then
                rprt = New crprintbillNetAmount
            Else
                rprt = New crprintbillMore
            End If


            ' Every layout receives the same parameter set. For expense entries the payment fields
            ' are blank, Discount is fixed at "0.00" and billtype is "EXPENSE".
            rprt.SetDataSource(dt)
            rprt.SetParameterValue("line1", CmpHead)
            rprt.SetParameterValue("line2", CmpSub)
            rprt.SetParameterValue("line3", CmpAdd1)
            rprt.SetParameterValue("line4", CmpAdd2)
            rprt.SetParameterValue("line5", CmpPh)
            rprt.SetParameterValue("cur", cur)
            rprt.SetParameterValue("GstVat", strGstVat)
            rprt.SetParameterValue("TinType", lblTIN.Text.Trim)
            rprt.SetParameterValue("billtype", "EXPENSE")
            rprt.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))
            rprt.SetParameterValue("billno", "Est. No. : " & lblbillno.Text.Trim)
            rprt.SetParameterValue("BillBarNo", lblbillno.Text)
            rprt.SetParameterValue("patname", cmbname.Text.Trim)
            rprt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
            rprt.SetParameterValue("DistCust", "Customer")
            rprt.SetParameterValue("CashPaidCur", "")
            rprt.SetParameterValue("AmountPaid", "")
            rprt.SetParameterValue("BankPaidCur", "")
            rprt.SetParameterValue("BankPaid", "")
            rprt.SetParameterValue("AmountDueCur", "")
            rprt.SetParameterValue("AmountDue", "")
            rprt.SetParameterValue("Discount", "0.00")
            rprt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
            rprt.SetParameterValue("terms", footerest)
            rprt.SetParameterValue("Signature", SignEst)
            rprt.SetParameterValue("TIN", txtTIN.Text.Trim)
            rprt.SetParameterValue("ph", txtcontact.Text)
            rprt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbNewLine & cmbArea.Text.Trim)
            rprt.SetParameterValue("UserName", UserName)

            ' Compact layouts get blank totals. The others take their totals from footer row 0:
            ' cell 4 is quantity, 6 is rate, 8 is discount, 11 is tax and 12 is amount. For
            ' TotalAmount the commas are stripped before Val, so "1,234.50" becomes 1234.5 and is
            ' reformatted to two decimals. Layouts reaching Else, such as "No VAT-Max", show no
            ' tax total.
            If BillAtt = "Minimum" Or BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Or BillAtt = "COT Small" Or BillAtt = "COT Tiny" Then
                rprt.SetParameterValue("TotalRate", "")
                rprt.SetParameterValue("TotalVAT", "")
                rprt.SetParameterValue("TotalDisc", "")
            ElseIf BillAtt = "Maximum" Or BillAtt = "Maximum L.Scape" Or BillAtt = "MRP Max" Or BillAtt = "Detailed Max" Then
                rprt.SetParameterValue("TotalRate", footer.Rows(0).Cells(6).Value)
                rprt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(8).Value)
                rprt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(11).Value)
                rprt.SetParameterValue("TotalQty", footer.Rows(0).Cells(4).Value)
                rprt.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), 2))
            ElseIf BillAtt = "MRP Max" Then
                rprt.SetParameterValue("TotalRate", "")
                rprt.SetParameterValue("TotalDisc", "")
                rprt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                rprt.SetParameterValue("TotalQty", "")
            ElseIf BillAtt = "MRP Detailed" Then
                rprt.SetParameterValue("TotalDisc", FormatNumber(disc, 2))
                rprt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(11).Value)
                rprt.SetParameterValue("TotalQty", footer.Rows(0).Cells(4).Value)
            Else
                rprt.SetParameterValue("TotalRate", footer.Rows(0).Cells(6).Value)
                rprt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(8).Value)
                rprt.SetParameterValue("TotalVAT", "")
                rprt.SetParameterValue("TotalQty", footer.Rows(0).Cells(4).Value)
            End If

            ' For MRP Detailed the footer amount is parsed without commas, disc is added, and the
            ' result is reformatted to two decimals. Other layouts pass footer cell 12 exactly as
            ' displayed.
            If BillAtt = "MRP Detailed" Then
                rprt.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + disc, 2))
            Else
                rprt.SetParameterValue("total", footer.Rows(0).Cells(12).Value)
            End If
            rprt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
            ' SpellNumber receives the grand total with commas removed, so only the digits and the
            ' decimal point reach it.
            rprt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
            rprt.SetParameterValue("ThisIsA", "This is a computer generated Entry.")

            ' BillSize maps to the report paper size, and "A6" uses the C6 envelope size. Any
            ' value not listed keeps the layout's own paper size.
            If SizeEst = "A4" Then
                rprt.PrintOptions.PaperSize = PaperSize.PaperA4
            ElseIf SizeEst = "A5" Then
                rprt.PrintOptions.PaperSize = PaperSize.PaperA5
            ElseIf SizeEst = "A6" Then
                rprt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
            ElseIf SizeEst = "B5" Then
                rprt.PrintOptions.PaperSize = PaperSize.PaperB5
            ElseIf SizeEst = "Default" Then
                rprt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If

            ' If PrintPreview is "No", one uncollated copy goes straight to the printer, covering
            ' pages 0 up to the last page number reported by the format engine. Otherwise the
            ' report is shown in PrintBill's viewer, at 75% zoom for the landscape layout, and the
            ' dialog is disposed once it closes.
            If Type = 1 Then
                If prevw = "No" Then
                    rprt.PrintToPrinter(1, False, 0, rprt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
                Else
                    PrintBill.crvbill.ReportSource = rprt
                    If BillAtt = "Maximum L.Scape" Then
                        PrintBill.crvbill.Zoom(75)
                    End If
                    PrintBill.ShowDialog()
                    PrintBill.Dispose()
                End If
            Else
                ' The PDF name is Expense_<bill number>_<payee>.pdf. Commas, slashes, backslashes
                ' and dots are removed from the payee name, so bill 15 for payee "A.B. Traders"
                ' becomes Expense_15_AB Traders.pdf in the chosen folder. Cancelling the dialog
                ' exports nothing.
                With FolderExport
                    .Description = "Browse the Target location and press OK to export the Expense Entry."
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        rprt.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\Expense_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                    End If
                End With
            End If
            ' The report object is released after printing, preview, export or a cancelled export.
            ' The roll path never creates one.
            rprt.Close()
            rprt.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The form is cleared only after the user confirms. Answering No leaves every field unchanged.
    ''' </summary>
    Private Sub menuRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRe.Click
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Clears the entry and limits the date picker to the current financial year. The maximum is
    ''' one second before tomorrow, which is the end of today. The minimum is 1 April of this year,
    ''' or of the previous year when the month is January to March: a February date gives 1 April of
    ''' the year before. MinDate is set from a text date, so it depends on implicit date conversion.
    ''' </summary>
    Private Sub NewEntry()
        CloseFlag()
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        menuExport.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        dtDate.Checked = False
        ' The footer totals return to zero, with quantity formatted to QtyDecimal places and money
        ' fields to two decimals.
        footer.Rows(0).Cells(4).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(6).Value = "0.00"
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(9).Value = "0.00"
        footer.Rows(0).Cells(10).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        lblTotal.Text = "0.00"
        lblGrdTotal.Text = "0.00"
        txtAmountPaid.Text = "0.00"
        txtBankPaid.Text = "0.00"
        txtNr.Text = ""
        ' updt and rwCnt are reset together with the grid, so the next entry starts with no rows
        ' counted.
        updt = 0
        dgbill.Rows.Clear()
        rwCnt = 0
        ' Value is reassigned to Today after it was set to Now above, so the new entry starts at
        ' midnight.
        dtDate.Value = Today
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        cmbname.Text = ""
        txtBillNumber.Text = ""
    End Sub

    ''' <summary>
    ''' Enter moves focus to the contact field only when a name has been typed. The characters [, ]
    ''' and &amp; are refused with a beep, and an apostrophe is replaced by a backtick as it is
    ''' typed.
    ''' </summary>
    Private Sub cmbname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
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
    ''' Every change to the name, including each keystroke, retitles the form and runs a database
    ''' lookup.
    ''' </summary>
    Private Sub cmbname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - EXPENSE"
        patnamegen()
    End Sub


    ''' <summary>
    ''' Skipped entirely while ContactGen is true. Distributors and previous expense payees are
    ''' searched together by name, with no wildcards added to the trimmed text, so a plain name only
    ''' matches that exact name. The detail fields and grpExisting are cleared before reading, so a
    ''' name with no match leaves them empty. With a match, the first row returned fills them, and
    ''' because there is no ORDER BY, which table supplies it is not fixed.
    ''' </summary>
    Private Sub patnamegen()
        If ContactGen = False Then
            Dim conn As New SqlConnection
            Dim cmd As SqlCommand
            Dim rdr As SqlDataReader
            conn.ConnectionString = "Server=" & "(" & ServerName & ")" & _
            ";Data Source=" & ServerName & "\SQLEXPRESS;Database=" & _
            DBName & ";User Id=" & "UserPeldevoProfit" & ";Password='" & "YOUR_DB_PASSWORD" & "'"

            conn.Open()
            cmd = conn.CreateCommand
            cmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area FROM " & _
                "(SELECT Name, TIN, ContactNumber, Address, Area FROM " & _
                "DISTRIBUTOR WHERE Name LIKE @Name" & _
                " UNION ALL " & _
                "SELECT Name, TIN, ContactNumber, Address, Area FROM " & _
                "EXPENSE WHERE Name LIKE @Name" & _
                ")X"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            rdr = cmd.ExecuteReader
            cmd.Dispose()
            txtcontact.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False

            If rdr.Read Then
                txtcontact.Text = rdr("ContactNumber").ToString
                txtTIN.Text = rdr("TIN").ToString
                txtadd.Text = rdr("Address").ToString
                cmbArea.Text = rdr("Area").ToString
                grpExisting.Visible = True
            End If
            rdr.Close()
            conn.Close()
        End If
    End Sub
End Class
