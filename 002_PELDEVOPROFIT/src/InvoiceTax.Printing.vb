' Builds a customer invoice from the form's bill grid and its footer totals, then prints it,
' previews it or exports it as a PDF. Print settings come from the first row of FORMATPRINT, and
' its Attributes value, kept in BillAtt, chooses the branch. The three GST formats fill a
' 16-column table for a GST Crystal report. The other formats fill a 12-column table for one of
' several Crystal layouts, or, for Roll Max and Roll COT on Type 1, hand header and footer text to
' form-level fields and call PrintDocumentBill.Print. One SqlConnection serves both queries and is
' closed in the Finally block.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 sends the invoice to the printer or to the preview window, and any other value
    ''' exports a PDF. On Type 1 the five header lines are printed only when HeaderInvoice is 1,
    ''' while an export always carries them.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)

        ' Serial number for the first column. It starts at 1 and rises only when an item row is
        ' added, so the returns, shipping and tax-breakup rows get a blank serial.
        Dim sr As Integer
        Dim dt As New DataTable
        Dim a As New SqlConnection
        ' Running totals for the GST formats, left at the Double default of 0. The loop adds cess
        ' to x, sgst to w, costsgst to y and the row total amount to v.
        Dim w As Double
        Dim x As Double
        Dim y As Double
        Dim v As Double
        ' Adds up the tax-inclusive discount of each row, and only the MRP Detailed format uses
        ' it.
        Dim totdisc As Double = 0
        ' Holds the tax-breakup text lines, with lcnt as the next free index. The array has slots
        ' 0 through 100 and each rate uses three or four lines, so 101 slots hold 25 four-line
        ' rate groups.
        Dim lostr(100) As String
        Dim lcnt As Integer = 0

        ' Connects to the SQLEXPRESS named instance on ServerName, using database DBName and SQL
        ' Server authentication. Open runs before the Try, so if it fails the exception leaves the
        ' method before the Finally is entered.
        a.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        a.Open()
        Try
        sr = 1

        'print the bill here

        Dim str As String
        Dim str1 As String
        Dim str2 As String
        Dim str3 As String
        Dim _PrintBill As String
        Dim _BillSize As String
        Dim str4 As String
        Dim str5 As String
        Dim str6 As String

        Dim sql As SqlCommand
        sql = a.CreateCommand()

        ' Only the first FORMATPRINT row is read. If the table has no rows, Read returns False and
        ' the Item lookups that follow throw.
        sql.CommandText = "SELECT * FROM FORMATPRINT"

        Dim dr3 As SqlDataReader = sql.ExecuteReader
        sql.Dispose()
        dr3.Read()

        ' On Type 1 the HeaderInvoice flag decides whether the header lines print. On an export
        ' the header lines are always filled in.
        If Type = 1 Then
            If dr3.Item("HeaderInvoice") = 1 Then
                str = dr3.Item("H1").ToString
                str1 = dr3.Item("H2").ToString
                str2 = dr3.Item("H3").ToString
                str3 = dr3.Item("H4").ToString
                str4 = dr3.Item("H5").ToString
            Else
                str = ""
                str1 = ""
                str2 = ""
                str3 = ""
                str4 = ""
            End If
        Else
            str = dr3.Item("H1").ToString
            str1 = dr3.Item("H2").ToString
            str2 = dr3.Item("H3").ToString
            str3 = dr3.Item("H4").ToString
            str4 = dr3.Item("H5").ToString
        End If

        ' BillAtt and printAmountDue are form-level fields read later in this method. BillAtt is
        ' also copied to strBillType for the print-document path.
        BillAtt = dr3.Item("Attributes").ToString
        _PrintBill = dr3.Item("Footer").ToString
        str5 = dr3.Item("Signature").ToString
        _BillSize = dr3.Item("BillSize").ToString
        str6 = dr3.Item("PrintPreview").ToString
        printAmountDue = dr3.Item("PrintAmountDue")
        ' The reader must be closed here because the same connection runs the grouped tax query
        ' further down. A SqlConnection allows only one open reader unless MARS is enabled, and
        ' this connection string does not enable it.
        dr3.Close()

        ' The GST Maximum, Cess Maximum and GST MRP Max formats share the table columns Col0
        ' through Col15. Every other format takes the Else branch further down, which uses columns
        ' Field0 through Field11.
        If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Or BillAtt = "GST MRP Max" Then

            dt.Columns.Add("Col0")
            dt.Columns.Add("Col1")
            dt.Columns.Add("Col2")
            dt.Columns.Add("Col3")
            dt.Columns.Add("Col4")
            dt.Columns.Add("Col5")
            dt.Columns.Add("Col6")
            dt.Columns.Add("Col7")
            dt.Columns.Add("Col8")
            dt.Columns.Add("Col9")
            dt.Columns.Add("Col10")
            dt.Columns.Add("Col11")
            dt.Columns.Add("Col12")
            dt.Columns.Add("Col13")
            dt.Columns.Add("Col14")
            dt.Columns.Add("Col15")

            ' Skips any row whose first cell is Nothing, such as the grid's blank new row, so the
            ' serial number counts only real items.
            For Each row As DataGridViewRow In dgbill.Rows

                If Not IsNothing(row.Cells(0).Value) Then

                    Dim sfree As String = ""
                    ' When cell 20 says "Free", a "Free :" line is placed in front of the item
                    ' description.
                    If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf

                    Dim cgst As Double
                    Dim sgst As Double
                    Dim igst As Double
                    Dim cess As Double
                    Dim costigst As Double
                    Dim costsgst As Double

                    ' On an inter-state bill, cell 13 is taken whole as IGST and cell 14 as cess.
                    ' On an intra-state bill both cells are halved: cell 13 / 2 becomes cgst and
                    ' costigst, and cell 14 / 2 becomes sgst and costsgst. For example, 36 and 4
                    ' give cgst 18, costigst 18, sgst 2 and costsgst 2.
                    If chkInterState.Checked Then
                        ' Assigning the string straight to a Double converts it strictly, so
                        ' non-numeric or empty text raises an error here. The Val calls in the
                        ' Else branch return 0 for such text instead.
                        igst = row.Cells(13).Value.ToString.Replace(",", "")
                        cess = row.Cells(14).Value.ToString.Replace(",", "")
                        cgst = 0
                        sgst = 0
                        costigst = 0
                        costsgst = 0
                    Else
                        igst = 0
                        cess = 0
                        cgst = Val(row.Cells(13).Value.ToString.Replace(",", "")) / 2
                        sgst = Val(row.Cells(14).Value.ToString.Replace(",", "")) / 2
                        costigst = Val(row.Cells(13).Value.ToString.Replace(",", "")) / 2
                        costsgst = Val(row.Cells(14).Value.ToString.Replace(",", "")) / 2
                    End If

                    ' Converted the same strict way as the inter-state values, after removing
                    ' commas so that text like "1,234.50" becomes 1234.5.
                    Dim basicAmount As Double = row.Cells(15).Value.ToString.Replace(",", "")
                    Dim totalamount As Double = row.Cells(16).Value.ToString.Replace(",", "")

                    ' Adds 16 values, one for each of Col0 through Col15. The sixth value is
                    ' quantity times rate, worked out from cells 6 and 8; for example, 3 × 25.5
                    ' gives 76.5. The tax amounts are formatted to SRD decimals with their commas
                    ' removed.
                    If BillAtt = "GST Maximum" Then
                        dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, _
                                    row.Cells(5).Value.ToString, _
                                  row.Cells(6).Value.ToString.Replace(",", ""), _
                                  row.Cells(8).Value.ToString.Replace(",", ""), _
                        (Val(row.Cells(6).Value.ToString.Replace(",", "")) * Val(row.Cells(8).Value.ToString.Replace(",", ""))), _
                                  row.Cells(11).Value.ToString.Replace(",", ""), _
                        row.Cells(12).Value.ToString.Replace(",", ""), _
                        (FormatNumber(igst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(cess, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(cgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(sgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(costigst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(costsgst, SRD)).ToString.Replace(",", ""), _
                        row.Cells(17).Value.ToString.Replace(",", ""), _
                        row.Cells(7).Value.ToString.Replace(",", ""))
                    ElseIf BillAtt = "Cess Maximum" Then
                        ' For an inter-state Cess Maximum bill, the cgst and sgst columns are left
                        ' blank and columns 12 and 13 carry the basic amount and the total amount.
                        If chkInterState.Checked Then
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, _
                                    row.Cells(5).Value.ToString, _
                                  row.Cells(6).Value.ToString.Replace(",", ""), _
                                  row.Cells(8).Value.ToString.Replace(",", ""), _
                        (Val(row.Cells(6).Value.ToString.Replace(",", "")) * Val(row.Cells(8).Value.ToString.Replace(",", ""))), _
                                  row.Cells(11).Value.ToString.Replace(",", ""), _
                        row.Cells(12).Value.ToString.Replace(",", ""), _
                        (FormatNumber(igst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(cess, SRD)).ToString.Replace(",", ""), _
                        "", _
                        "", _
                        (FormatNumber(basicAmount, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(totalamount, SRD)).ToString.Replace(",", ""), _
                        row.Cells(17).Value.ToString.Replace(",", ""), _
                        row.Cells(7).Value.ToString.Replace(",", ""))
                        Else
                            ' For an intra-state Cess Maximum bill, the four halved tax values
                            ' fill columns 8 through 11, followed by the basic amount and the
                            ' total amount.
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, _
                                    row.Cells(5).Value.ToString, _
                                  row.Cells(6).Value.ToString.Replace(",", ""), _
                                  row.Cells(8).Value.ToString.Replace(",", ""), _
                        (Val(row.Cells(6).Value.ToString.Replace(",", "")) * Val(row.Cells(8).Value.ToString.Replace(",", ""))), _
                                  row.Cells(11).Value.ToString.Replace(",", ""), _
                        row.Cells(12).Value.ToString.Replace(",", ""), _
                        (FormatNumber(cgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(sgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(costigst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(costsgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(basicAmount, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(totalamount, SRD)).ToString.Replace(",", ""), _
                        row.Cells(17).Value.ToString.Replace(",", ""), _
                        row.Cells(7).Value.ToString.Replace(",", ""))
                        End If

                    Else
                        ' In the GST MRP Max row, cell 9 is placed before the quantity-times-rate
                        ' product, which pushes the later values one column to the right. Only
                        ' costsgst follows the four tax columns.
                        dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, _
                                    row.Cells(5).Value.ToString, _
                                    row.Cells(6).Value.ToString.Replace(",", ""), _
                                    row.Cells(8).Value.ToString.Replace(",", ""), _
                                    row.Cells(9).Value.ToString.Replace(",", ""), _
                        (Val(row.Cells(6).Value.ToString.Replace(",", "")) * Val(row.Cells(8).Value.ToString.Replace(",", ""))), _
                                    row.Cells(11).Value.ToString.Replace(",", ""), _
                        row.Cells(12).Value.ToString.Replace(",", ""), _
                        (FormatNumber(igst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(cess, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(cgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(sgst, SRD)).ToString.Replace(",", ""), _
                        (FormatNumber(costsgst, SRD)).ToString.Replace(",", ""), _
                        row.Cells(17).Value.ToString.Replace(",", ""), _
                        row.Cells(7).Value.ToString.Replace(",", ""))

                    End If
                    sr = sr + 1

                    ' These totals feed the tax parameters below. v adds up the row totals from
                    ' cell 16, not a tax value.
                    x = x + Val(cess)
                    w = w + Val(sgst)
                    y = y + Val(costsgst)
                    v = v + Val(totalamount)
                End If
            Next

            ' A returns row is added only when the returned amount is above zero. It shows the
            ' returned amount, a credit-note number made of retPrefix and the last 8 characters of
            ' the return bill number, and the grand total minus the returns. For example, 1,500.00
            ' less 200 shows "Amount to Pay : 1,300.00" when the regional default is two decimals,
            ' which is what the -1 digit count asks for.
            If Val(lblLessReturn.Text.Trim.Replace(",", "")) > 0 Then
                dt.Rows.Add("", "Less Returns : " & (FormatNumber(Val(lblLessReturn.Text.Trim.Replace(",", "")), 2)) & vbCrLf & _
                            "[Creditnote # : " & retPrefix & Microsoft.VisualBasic.Right(lblReturnBillNumber.Text.Trim, 8) & "]" & vbCrLf & _
                            "Amount to Pay : " & (FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")), -1)), 2)
            End If

            'ADD NEW ROW FOR SHIPPING DETAILS IF INFO PRESENT
            If Not cmbShipName.Text.Trim = "" Then
                ' The route is ROAD unless the Air or Sea option is checked.
                Dim routeType As String = "ROAD"
                If btnShipAir.Checked Then
                    routeType = "AIR"
                ElseIf btnShipSea.Checked Then
                    routeType = "SEA"
                End If
                ' A blank row goes in as a spacer, and the whole shipping block is then placed in
                ' the description column of a single row.
                dt.Rows.Add()
                dt.Rows.Add("", "-SHIPPING ADDRESS-" & vbCrLf & cmbShipName.Text.Trim & vbCrLf & txtShipAddress.Text.Trim & vbCrLf & cmbShipArea.Text.Trim & vbCrLf & lblTIN.Text & txtShipTIN.Text.Trim & vbCrLf & "Contact Number : " & txtShipContact.Text.Trim & vbCrLf & "Vehicle # : " & txtShipVehicle.Text.Trim & vbCrLf & "Route : " & routeType)
            End If

            Dim _bill As ReportDocument

            ' Only GST Maximum and Cess Maximum use crPrintInvoiceGST, so GST MRP Max is the
            ' format that reaches crPrintInvoiceMRPGST.
            If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Then

                _bill = New crPrintInvoiceGST

            Else

                _bill = New crPrintInvoiceMRPGST

            End If

            ' The table is fully built before it is bound, and the parameters are set after that.
            _bill.SetDataSource(dt)

            _bill.SetParameterValue("line1", str)
            _bill.SetParameterValue("line2", str1)
            _bill.SetParameterValue("line3", str2)
            _bill.SetParameterValue("line4", str3)
            _bill.SetParameterValue("line5", str4)
            _bill.SetParameterValue("cur", cur)
            _bill.SetParameterValue("TinType", lblTIN.Text.Trim)
            _bill.SetParameterValue("billtype", lblhead.Text.Trim)

            ' With a reference number the shorter "Invc. No." prefix is used, which leaves room
            ' for the "[Ref. No. ...]" suffix.
            If Not txtRefNumber.Text.Trim = "" Then
                _bill.SetParameterValue("billno", "Invc. No. :" & lblbillno.Text & " [Ref. No. :" & txtRefNumber.Text.Trim & "]")
            Else
                _bill.SetParameterValue("billno", "Invoice Number : " & lblbillno.Text)
            End If

            ' The date is formatted as a two-digit day, the full month name, a four-digit year and
            ' a 12-hour time with AM/PM.
            _bill.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
            _bill.SetParameterValue("patname", cmbname.Text.Trim)
            _bill.SetParameterValue("StateCode", cmbPOS.Text.Trim)
            _bill.SetParameterValue("DistCust", "Customer")
            _bill.SetParameterValue("CashPaidCur", "Cash(" & cur & ") :")
            _bill.SetParameterValue("AmountPaid", (FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)))
            _bill.SetParameterValue("BankPaidCur", "Bank(" & cur & ") :")
            _bill.SetParameterValue("BankPaid", (FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)))

            ' The amount due is the earlier pending due plus the grand total, minus cash and bank
            ' payments. For example, 500 + 1200 − (1000 + 200) gives 500.00.
            If printAmountDue = True Then
                _bill.SetParameterValue("AmountDueCur", "Amount Due(" & cur & ") :")
                _bill.SetParameterValue("AmountDue", (FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD)))
            Else
                _bill.SetParameterValue("AmountDueCur", "")
                _bill.SetParameterValue("AmountDue", "")
            End If

            _bill.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)

            If Len(txtNote.Text.Trim) > 0 Then
                _bill.SetParameterValue("terms", txtNote.Text + vbCrLf + _PrintBill)
            Else
                _bill.SetParameterValue("terms", _PrintBill)
            End If
            _bill.SetParameterValue("Signature", str5)


            _bill.SetParameterValue("TIN", txtTIN.Text.Trim)
            _bill.SetParameterValue("ph", txtcontact.Text)
            _bill.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)

            _bill.SetParameterValue("UserName", UserName)

            ' For GST Maximum and GST MRP Max, the labels and sums are paired as IGST with x, CGST
            ' with w and SGST with y.
            If BillAtt = "GST Maximum" Or BillAtt = "GST MRP Max" Then
                _bill.SetParameterValue("strIGST", "IGST")
                _bill.SetParameterValue("strCGST", "CGST")
                _bill.SetParameterValue("strSGST", "SGST")
                _bill.SetParameterValue("totIGST", x)
                _bill.SetParameterValue("totCGST", w)
                _bill.SetParameterValue("totSGST", y)
                _bill.SetParameterValue("TaxAmountGSTCess", "GST")
            Else
                ' For Cess Maximum the third slot is labelled Cess and receives v. The first two
                ' slots hold IGST and x with a blank second slot on an inter-state bill, or CGST
                ' with w and SGST with y on an intra-state bill.
                If chkInterState.Checked Then
                    _bill.SetParameterValue("strIGST", "IGST")
                    _bill.SetParameterValue("strCGST", "")
                    _bill.SetParameterValue("strSGST", "Cess")
                    _bill.SetParameterValue("totIGST", x)
                    _bill.SetParameterValue("totCGST", "")
                    _bill.SetParameterValue("totSGST", v)
                Else
                    _bill.SetParameterValue("strIGST", "CGST")
                    _bill.SetParameterValue("strCGST", "SGST")
                    _bill.SetParameterValue("strSGST", "Cess")
                    _bill.SetParameterValue("totIGST", w)
                    _bill.SetParameterValue("totCGST", y)
                    _bill.SetParameterValue("totSGST", v)
                End If
                _bill.SetParameterValue("TaxAmountGSTCess", "GST+Cess")
            End If
            ' totGST is the sum of all four running totals, whichever format is in use.
            _bill.SetParameterValue("totGST", (FormatNumber((x + w + y + v), SRD)))


            ' Row 0 of the footer grid holds the column totals: cell 6 is the quantity, cell 17
            ' the total and cell 12 the amount before tax. The footer grid must therefore have a
            ' row.
            _bill.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            _bill.SetParameterValue("total", (FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD)))
            _bill.SetParameterValue("TotBeforeTax", (FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD)))
            _bill.SetParameterValue("GrdTotal", lblGrdTotal.Text)
            ' Commas are removed from the grand total before it is passed to SpellNumber.
            _bill.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
            _bill.SetParameterValue("ThisIsA", "This is a computer generated invoice.")

            ' A6 is mapped to the C6 envelope size. Any other value leaves the paper size the
            ' report was designed with.
            If _BillSize = "A4" Then
                _bill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            ElseIf _BillSize = "A5" Then
                _bill.PrintOptions.PaperSize = PaperSize.PaperA5
            ElseIf _BillSize = "A6" Then
                _bill.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
            ElseIf _BillSize = "B5" Then
                _bill.PrintOptions.PaperSize = PaperSize.PaperB5
            ElseIf _BillSize = "Default" Then
                _bill.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If

            ' Prints directly only when PrintPreview is "No". Any other value opens the preview
            ' instead.
            If Type = 1 Then
                If str6 = "No" Then
                    ' Prints one uncollated copy, from page 0 up to the last page number the
                    ' format engine reports.
                    _bill.PrintToPrinter(1, False, 0, _bill.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
                Else
                    ' Shows the report in the PrintBill viewer at 75% zoom as a modal dialog, then
                    ' disposes the form once the dialog closes.
                    PrintBill.crvbill.ReportSource = _bill
                    PrintBill.crvbill.Zoom(75)
                    PrintBill.ShowDialog()
                    PrintBill.Dispose()
                End If
            Else
                ' Uses the form's FolderExport dialog. If the user cancels, nothing is exported,
                ' but the report is still closed below.
                Dim fx As FolderBrowserDialog = FolderExport
                fx.Description = "Browse the Target location and press OK to export the invoice."
                If fx.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Characters that could upset the file name are removed from the customer
                    ' name. For example, bill 102 for "A.B/C, Ltd" is saved as INVOICE_102_ABC
                    ' Ltd.pdf.
                    _bill.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, fx.SelectedPath & "\INVOICE_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End If
            ' The report is closed and disposed after printing, previewing or exporting alike.
            _bill.Close()
            _bill.Dispose()

        Else

            ' The tax breakup is built only when VATBifur is set. It groups the bill's items by
            ' rate, with Sales as the sum of Amount − VAT − Cess and VAT as the summed tax.
            If VATBifur = True Then

                sql.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM TAXINVOICEITEMS WHERE BillNumber LIKE @BillNumber GROUP BY VATPercent"
                ' The bill number is passed as a parameter, and a Nothing value is replaced by an
                ' empty string.
                sql.Parameters.AddWithValue("@BillNumber", If(billnum, ""))
                dr3 = sql.ExecuteReader
                sql.Dispose()

                While dr3.Read
                    ' A VAT setup gives three lines per rate: sales, VAT and a blank. A GST setup
                    ' gives either the sales line, SGST, CGST and a blank for intra-state bills,
                    ' or the sales line, IGST and a blank for inter-state bills.
                    If strGstVat = "VAT" Then
                        lostr(lcnt) = "SALES @ " & dr3.Item("VATPercent") & "% : " & FormatNumber(dr3.Item("Sales"), SRD)
                        lostr(lcnt + 1) = "VAT @ " & dr3.Item("VATPercent") & "% : " & FormatNumber(dr3.Item("VAT"), SRD)
                        lostr(lcnt + 2) = ""
                        lcnt = lcnt + 3
                    Else
                        If chkIntraState.Checked Then
                            lostr(lcnt) = "SALES @ " & dr3.Item("VATPercent") & "% : " & FormatNumber(dr3.Item("Sales"), SRD)
                            ' The rate and the tax are split in half. For example, 18% with VAT 90
                            ' gives "SGST @ 9% : 45.00" and "CGST @ 9% : 45.00".
                            lostr(lcnt + 1) = "SGST @ " & dr3.Item("VATPercent") / 2 & "% : " & FormatNumber(dr3.Item("VAT") / 2, SRD)
                            lostr(lcnt + 2) = "CGST @ " & dr3.Item("VATPercent") / 2 & "% : " & FormatNumber(dr3.Item("VAT") / 2, SRD)
                            lostr(lcnt + 3) = ""
                            lcnt = lcnt + 4
                        Else
                            lostr(lcnt) = "SALES @ " & dr3.Item("VATPercent") & "% : " & FormatNumber(dr3.Item("Sales"), SRD)
                            lostr(lcnt + 1) = "IGST @ " & dr3.Item("VATPercent") & "% : " & FormatNumber(dr3.Item("VAT"), SRD)
                            lostr(lcnt + 2) = ""
                            lcnt = lcnt + 3
                        End If
                    End If

                End While
                dr3.Close()

            End If

            ' No further database work follows, so the connection is closed here. The Finally
            ' closes it again, and a repeated Close on a SqlConnection is harmless.
            a.Close()

            'print the bill here
            strBillType = BillAtt

            ' Roll Max and Roll COT go through the PrintDocument only on Type 1. The header,
            ' footer and size fields are set and intSheetRow is reset to 0 before Print runs. When
            ' exporting, these formats go through the Crystal path below.
            If (BillAtt = "Roll Max" Or BillAtt = "Roll COT") And Type = 1 Then

                strBillType = BillAtt
                strBillH1 = str
                strBillH2 = str1
                strBillH3 = str2
                strBillH4 = str3
                strBillH5 = str4
                strBillH6 = lblhead.Text.Trim
                strBillFooter = _PrintBill
                strBillSize = _BillSize
                intSheetRow = 0
                PrintDocumentBill.Print()

            Else

                ' The table has twelve columns, Field0 through Field11. Rows below fill nine to
                ' eleven of them, and unfilled columns stay null.
                dt.Columns.Add("Field0")
                dt.Columns.Add("Field1")
                dt.Columns.Add("Field2")
                dt.Columns.Add("Field3")
                dt.Columns.Add("Field4")
                dt.Columns.Add("Field5")
                dt.Columns.Add("Field6")
                dt.Columns.Add("Field7")
                dt.Columns.Add("Field8")
                dt.Columns.Add("Field9")

                dt.Columns.Add("Field10")
                dt.Columns.Add("Field11")

                ' The roll formats place the name, rate, discount and VAT in one multi-line
                ' description. The discount line is left out when cell 11 is zero, and the
                ' quantity, cell 7, cell 17 and cell 5 take columns 3, 4, 8 and 9.
                If BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Then
                    For Each row As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(row.Cells(0).Value) Then
                            Dim sfree As String = ""
                            If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf
                            If Not (Val(row.Cells(11).Value.ToString().Replace(",", "")) = 0) Then
                                dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString() & vbCrLf & "Rate(" & cur & ") : " & row.Cells(8).Value.ToString & vbCrLf & "Discount(" & cur & ") : " & row.Cells(11).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & row.Cells(13).Value.ToString & "% : " & row.Cells(14).Value.ToString, _
                                            "", _
                                            row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, "", "", "", _
                                            row.Cells(17).Value.ToString, _
                                            row.Cells(5).Value.ToString)
                            Else
                                dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString() & vbCrLf & "Rate(" & cur & ") : " & row.Cells(8).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & row.Cells(13).Value.ToString & "% : " & row.Cells(14).Value.ToString, _
                                            "", _
                                            row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, "", "", "", _
                                            row.Cells(17).Value.ToString, _
                                            row.Cells(5).Value.ToString)
                            End If
                            sr = sr + 1
                        End If
                    Next

                    ' A blank spacer row goes in first. Each breakup line from index 0 through
                    ' lcnt then becomes its own description row.
                    If VATBifur = True Then
                        dt.Rows.Add()
                        For i As Integer = 0 To lcnt
                            dt.Rows.Add("", lostr(i), "", "", "", "", "", "", "")
                        Next
                    End If

                ElseIf BillAtt = "MRP Max" Then

                    For Each row As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(row.Cells(0).Value) Then

                            Dim sfree As String = ""
                            If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf
                            ' The MRP Max row carries cell 9 in column 7, where the default layout
                            ' carries cell 14.
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString(), row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString(), row.Cells(11).Value.ToString, row.Cells(13).Value.ToString, row.Cells(9).Value.ToString, row.Cells(17).Value.ToString, row.Cells(5).Value.ToString)

                            sr = sr + 1
                        End If
                    Next

                    If VATBifur = True Then
                        dt.Rows.Add()
                        For i As Integer = 0 To lcnt
                            dt.Rows.Add("", lostr(i), "", "", "", "", "", "", "")
                        Next
                    End If

                ElseIf BillAtt = "Detailed Max" Then

                    For Each row As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(row.Cells(0).Value) Then
                            Dim sfree As String = ""
                            If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf
                            ' The Detailed Max row carries cell 12 in column 7 and appends cell 14
                            ' as an eleventh value.
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString(), row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString(), row.Cells(11).Value.ToString, row.Cells(13).Value.ToString, row.Cells(12).Value.ToString, row.Cells(17).Value.ToString, row.Cells(5).Value.ToString, row.Cells(14).Value.ToString)

                            sr = sr + 1
                        End If
                    Next

                    If VATBifur = True Then
                        dt.Rows.Add()
                        For i As Integer = 0 To lcnt
                            dt.Rows.Add("", lostr(i), "", "", "", "", "", "", "")
                        Next
                    End If

                ElseIf BillAtt = "MRP Detailed" Then

                    For Each row As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(row.Cells(0).Value) Then
                            Dim sfree As String = ""
                            If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf

                            ' The tax-inclusive discount is added to the row total. For example, a
                            ' total of 200 with a discount of 10 at 5% gives 200 + 10 × 105 / 100
                            ' = 210.5.
                            Dim detaildisc As Double = Val(row.Cells(17).Value.ToString.Trim.Replace(",", "")) + (Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(row.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100)

                            ' The fifth value is that amount divided by the quantity in cell 6.
                            ' For example, 210.5 over a quantity of 2 gives 105.25.
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString(), _
                                        row.Cells(6).Value.ToString, _
                                        row.Cells(7).Value.ToString, _
                                        (FormatNumber((detaildisc / Val(row.Cells(6).Value.ToString.Trim.Replace(",", ""))), SRD)), _
                                        row.Cells(11).Value.ToString, _
                                        row.Cells(13).Value.ToString, _
                                        row.Cells(14).Value.ToString, (FormatNumber(detaildisc, SRD)), row.Cells(5).Value.ToString)

                            sr = sr + 1
                            ' This adds up the same discount-with-tax part, which is later added
                            ' to the footer total and sent as TotalDisc.
                            totdisc = totdisc + (Val(row.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(row.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100)
                        End If
                    Next

                    If VATBifur = True Then
                        dt.Rows.Add()
                        For i As Integer = 0 To lcnt
                            dt.Rows.Add("", lostr(i), "", "", "", "", "", "", "")
                        Next
                    End If
                Else

                    ' Every format not named above uses this layout, which appends cell 10,
                    ' including Maximum, Minimum, No VAT-Max and the COT formats.
                    For Each row As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(row.Cells(0).Value) Then
                            Dim sfree As String = ""
                            If row.Cells(20).Value.ToString = "Free" Then sfree = "Free :" & vbCrLf
                            dt.Rows.Add(sr, sfree & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString(), row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString(), row.Cells(11).Value.ToString, row.Cells(13).Value.ToString, row.Cells(14).Value.ToString, row.Cells(17).Value.ToString, row.Cells(5).Value.ToString, row.Cells(10).Value.ToString)
                            sr = sr + 1
                        End If
                    Next

                    If VATBifur = True Then
                        dt.Rows.Add()
                        For i As Integer = 0 To lcnt
                            dt.Rows.Add("", lostr(i), "", "", "", "", "", "", "")
                        Next
                    End If

                End If

                ' This builds the same returns row as the GST path, with the same rule that the
                ' returned amount must be above zero.
                If Val(lblLessReturn.Text.Trim.Replace(",", "")) > 0 Then
                    dt.Rows.Add("", "Less Returns : " & (FormatNumber(Val(lblLessReturn.Text.Trim.Replace(",", "")), 2)) & vbCrLf & _
                                "[Creditnote # : " & retPrefix & Microsoft.VisualBasic.Right(lblReturnBillNumber.Text.Trim, 8) & "]" & vbCrLf & _
                                "Amount to Pay : " & (FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")), -1)), 2)
                End If

                'ADD NEW ROW FOR SHIPPING DETAILS IF INFO PRESENT
                If Not cmbShipName.Text.Trim = "" Then
                    ' This builds the same shipping block as the GST path, again behind a blank
                    ' spacer row.
                    Dim routeType As String = "ROAD"
                    If btnShipAir.Checked Then
                        routeType = "AIR"
                    ElseIf btnShipSea.Checked Then
                        routeType = "SEA"
                    End If
                    dt.Rows.Add()
                    dt.Rows.Add("", "-SHIPPING ADDRESS-" & vbCrLf & cmbShipName.Text.Trim & vbCrLf & txtShipAddress.Text.Trim & vbCrLf & cmbShipArea.Text.Trim & vbCrLf & lblTIN.Text & txtShipTIN.Text.Trim & vbCrLf & "Contact Number : " & txtShipContact.Text.Trim & vbCrLf & "Vehicle # : " & txtShipVehicle.Text.Trim & vbCrLf & "Route : " & routeType)
                End If

                ' Roll Max reuses the Roll Small layout but is forced to the default paper size.
                ' Any unmatched value, including Maximum and Roll COT, gets crprintbillMore.
                Dim _bill As ReportDocument
                If BillAtt = "Roll Small" Then
                    _bill = New crprintbillRoll()
                ElseIf BillAtt = "Roll Tiny" Then
                    _bill = New crprintbillRollTiny()
                ElseIf BillAtt = "Roll Max" Then
                    _bill = New crprintbillRoll()
                    _BillSize = "Default"
                ElseIf BillAtt = "Minimum" Then
                    _bill = New crprintbillLess()
                ElseIf BillAtt = "No VAT-Max" Then
                    _bill = New crprintCashbillMore()
                ElseIf BillAtt = "Maximum L.Scape" Then
                    _bill = New CrprintbillMoreLand()
                ElseIf BillAtt = "COT Small" Then
                    _bill = New CrPrintBillCOTSmall()
                ElseIf BillAtt = "COT Tiny" Then
                    _bill = New CrPrintBillCOTTiny()
                ElseIf BillAtt = "MRP Max" Then
                    _bill = New crprintbillMRP()
                ElseIf BillAtt = "MRP Detailed" Then
                    _bill = New crprintbillDetail()
                ElseIf BillAtt = "Detailed Max" Then
                    _bill = New crprintbillNetAmount()
                Else
                    _bill = New crprintbillMore()
                End If

                _bill.SetDataSource(dt)

                _bill.SetParameterValue("line1", str)
                _bill.SetParameterValue("line2", str1)
                _bill.SetParameterValue("line3", str2)
                _bill.SetParameterValue("line4", str3)
                _bill.SetParameterValue("line5", str4)
                _bill.SetParameterValue("cur", cur)
                ' GstVat is sent only to these layouts, so they can label the tax as GST or VAT.
                _bill.SetParameterValue("GstVat", strGstVat)
                _bill.SetParameterValue("TinType", lblTIN.Text.Trim)
                _bill.SetParameterValue("billtype", lblhead.Text.Trim)

                If Not txtRefNumber.Text.Trim = "" Then
                    _bill.SetParameterValue("billno", "Invc. No. :" & lblbillno.Text & " [Ref. No. :" & txtRefNumber.Text.Trim & "]")
                Else
                    _bill.SetParameterValue("billno", "Invoice Number : " & lblbillno.Text)
                End If

                ' The barcode parameter gets the bare bill number, without the "Invoice Number"
                ' prefix.
                _bill.SetParameterValue("BillBarNo", lblbillno.Text)

                _bill.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
                _bill.SetParameterValue("patname", cmbname.Text.Trim)
                _bill.SetParameterValue("StateCode", cmbPOS.Text.Trim)
                _bill.SetParameterValue("DistCust", "Customer")
                _bill.SetParameterValue("TIN", txtTIN.Text.Trim)
                _bill.SetParameterValue("ph", txtcontact.Text)
                _bill.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)

                _bill.SetParameterValue("CashPaidCur", "Cash(" & cur & ") :")
                _bill.SetParameterValue("AmountPaid", (FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)))
                _bill.SetParameterValue("BankPaidCur", "Bank(" & cur & ") :")
                _bill.SetParameterValue("BankPaid", (FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)))

                If printAmountDue = True Then
                    _bill.SetParameterValue("AmountDueCur", "Amount Due(" & cur & ") :")
                    _bill.SetParameterValue("AmountDue", (FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD)))
                Else
                    _bill.SetParameterValue("AmountDueCur", "")
                    _bill.SetParameterValue("AmountDue", "")
                End If

                ' The Discount parameter comes from lblRedeem, formatted to SRD decimals.
                _bill.SetParameterValue("Discount", FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD))

                _bill.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)

                If Len(txtNote.Text.Trim) > 0 Then
                    _bill.SetParameterValue("terms", txtNote.Text + vbCrLf + _PrintBill)
                Else
                    _bill.SetParameterValue("terms", _PrintBill)
                End If
                _bill.SetParameterValue("Signature", str5)

                Dim message As String = ""
                ' The reference line holds "Referred By" when cmbdc has text, "Order #" when
                ' txtOrderNumber has text, or both when both do, and stays empty when neither
                ' does.
                If Not cmbdc.Text.Trim = "" And Not txtOrderNumber.Text.Trim = "" Then
                    message = "Referred By : " & cmbdc.Text.Trim & ", Order # :" & txtOrderNumber.Text.Trim
                ElseIf Not cmbdc.Text.Trim = "" And txtOrderNumber.Text.Trim = "" Then
                    message = "Referred By : " & cmbdc.Text.Trim
                ElseIf cmbdc.Text.Trim = "" And Not txtOrderNumber.Text.Trim = "" Then
                    message = "Order # :" & txtOrderNumber.Text.Trim
                End If
                _bill.SetParameterValue("doc", message)
                _bill.SetParameterValue("UserName", UserName)

                ' The compact layouts get blank totals. The Maximum family gets formatted footer
                ' totals, MRP Detailed uses totdisc, and every other format gets raw footer values
                ' with VAT left blank.
                If BillAtt = "Minimum" Or BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Or BillAtt = "COT Small" Or BillAtt = "COT Tiny" Then
                    _bill.SetParameterValue("TotalRate", "")
                    _bill.SetParameterValue("TotalVAT", "")
                    _bill.SetParameterValue("TotalDisc", "")
                ElseIf BillAtt = "Maximum" Or BillAtt = "Maximum L.Scape" Or BillAtt = "MRP Max" Or BillAtt = "Detailed Max" Then
                    _bill.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    _bill.SetParameterValue("TotalDisc", (FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)))
                    _bill.SetParameterValue("TotalVAT", (FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)))
                    _bill.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                    _bill.SetParameterValue("TotalAmount", (FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD)))
                ElseIf BillAtt = "MRP Detailed" Then
                    _bill.SetParameterValue("TotalDisc", (FormatNumber(totdisc, SRD)))
                    _bill.SetParameterValue("TotalVAT", (FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)))
                    _bill.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                Else
                    _bill.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    _bill.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    _bill.SetParameterValue("TotalVAT", "")
                    _bill.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)

                End If

                If BillAtt = "MRP Detailed" Then
                    ' The MRP Detailed total adds the tax-inclusive discount back onto the footer
                    ' total. For example, 1000 plus a totdisc of 52.5 gives 1,052.50.
                    _bill.SetParameterValue("total", (FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")) + totdisc, SRD)))
                Else
                    _bill.SetParameterValue("total", (FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD)))
                End If

                _bill.SetParameterValue("GrdTotal", lblGrdTotal.Text)
                _bill.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
                _bill.SetParameterValue("ThisIsA", "This is a computer generated invoice.")

                If _BillSize = "A4" Then
                    _bill.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                ElseIf _BillSize = "A5" Then
                    _bill.PrintOptions.PaperSize = PaperSize.PaperA5
                ElseIf _BillSize = "A6" Then
                    _bill.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
                ElseIf _BillSize = "B5" Then
                    _bill.PrintOptions.PaperSize = PaperSize.PaperB5
                ElseIf _BillSize = "Default" Then
                    _bill.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
                End If

                If Type = 1 Then
                    If str6 = "No" Then
                        _bill.PrintToPrinter(1, False, 0, _bill.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
                    Else
                        PrintBill.crvbill.ReportSource = _bill
                        ' Only the landscape layout is zoomed to 75%. The others open at the
                        ' viewer's own zoom.
                        If BillAtt = "Maximum L.Scape" Then
                            PrintBill.crvbill.Zoom(75)
                        End If
                        PrintBill.ShowDialog()
                        PrintBill.Dispose()
                    End If
                Else
                    Dim fx As FolderBrowserDialog = FolderExport
                    fx.Description = "Browse the Target location and press OK to export the invoice."
                    If fx.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The file is named the same way as in the GST export.
                        _bill.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, fx.SelectedPath & "\INVOICE_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                    End If

                End If
                _bill.Close()
                _bill.Dispose()

            End If

        End If
        Finally
            ' The connection is closed even when building, printing or exporting the report
            ' throws. With no Catch block, the exception still reaches the caller.
            a.Close()
        End Try

    End Sub

End Class
