' Builds a sales-order bill from the rows of the dgbill grid and the first row of the footer grid,
' then prints it, previews it, or exports it as a PDF. Layout settings come from the first row of
' the FORMATPRINT table. The attribute text stored in that row picks the path. GST layouts fill a
' sixteen-column table for a GST invoice report. Other layouts fill a twelve-column table for one
' of several Crystal report classes. For Type 1, the roll formats skip Crystal and go to
' PrintDocumentBill instead. Several values the routine uses are not declared in it, such as
' BillAtt, SRD, cur, VATBifur, SONum and the strBill fields.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Threading.Thread

Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 means print or preview; any other value exports a PDF to a folder chosen by the user.
    ''' Both paths share the same table building and report parameters.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)
        Dim con As New SqlConnection
        ' Points at the SQLEXPRESS instance on ServerName and the database named by DBName.
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        con.Open()
        Try
        Dim Cmd As SqlCommand
        Dim rpt As ReportDocument
        Cmd = con.CreateCommand
        ' Only the first row returned is read; its columns set the headers, layout, paper size,
        ' preview mode, signature and footer text.
        Cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim FormatReader As SqlDataReader
        FormatReader = Cmd.ExecuteReader
        Cmd.Dispose()
        FormatReader.Read()
        Dim HeaderLine1, HeaderLine2, HeaderLine3, HeaderLine4, HeaderLine5, PrintType As String
        ' When printing, the five header lines are used only if HeaderInvoice is 1 and are blank
        ' otherwise; exports always carry the stored headers.
        If Type = 1 Then
            If FormatReader("HeaderInvoice") = 1 Then
                HeaderLine1 = FormatReader("H1").ToString
                HeaderLine2 = FormatReader("H2").ToString
                HeaderLine3 = FormatReader("H3").ToString
                HeaderLine4 = FormatReader("H4").ToString
                HeaderLine5 = FormatReader("H5").ToString
            Else
                HeaderLine1 = ""
                HeaderLine2 = ""
                HeaderLine3 = ""
                HeaderLine4 = ""
                HeaderLine5 = ""
            End If
        Else
            HeaderLine1 = FormatReader("H1").ToString
            HeaderLine2 = FormatReader("H2").ToString
            HeaderLine3 = FormatReader("H3").ToString
            HeaderLine4 = FormatReader("H4").ToString
            HeaderLine5 = FormatReader("H5").ToString
        End If
        ' BillAtt is the layout name that every later branch, column mapping and report class
        ' choice tests against.
        BillAtt = FormatReader("Attributes").ToString
        Dim Sign As String = FormatReader("Signature").ToString
        Dim BillPaperSize As String = FormatReader("BillSize").ToString
        PrintType = FormatReader("PrintPreview").ToString
        Dim FooterText As String = FormatReader("Footer")
        ' The reader must be closed before the VAT summary query runs on the same connection,
        ' because a connection can have only one open reader unless multiple active result sets
        ' are enabled.
        FormatReader.Close()
        ' The GST layouts need no further queries, so the connection is closed at once; the
        ' Finally block's second Close on a closed connection does nothing.
        If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Or BillAtt = "GST MRP Max" Then
            con.Close()
            ' The report reads these sixteen columns by position, so the meaning of each ColN
            ' depends on which of the three GST layouts fills the row below.
            Dim dtBill As New DataTable
            With dtBill
                .Columns.Add("Col0")
                .Columns.Add("Col1")
                .Columns.Add("Col2")
                .Columns.Add("Col3")
                .Columns.Add("Col4")
                .Columns.Add("Col5")
                .Columns.Add("Col6")
                .Columns.Add("Col7")
                .Columns.Add("Col8")
                .Columns.Add("Col9")
                .Columns.Add("Col10")
                .Columns.Add("Col11")
                .Columns.Add("Col12")
                .Columns.Add("Col13")
                .Columns.Add("Col14")
                .Columns.Add("Col15")
            End With
            Dim sno As Integer = 1
            Dim rw As DataGridViewRow
            Dim CGSTPercent, SGSTPercent, IGSTPercent, CGST, SGST, IGST As Double
            Dim FreeIndicator As String
            Dim TotalSGSTCess As Double = 0, TotalCGST As Double = 0, TotalIGST As Double = 0, TotalSGST As Double = 0
            ' Rows whose first cell is empty are skipped, so blank grid rows add no line and use
            ' no serial number.
            For Each rw In dgbill.Rows
                If Not IsNothing(rw.Cells(0).Value) Then
                    FreeIndicator = ""
                    ' Cell 20 marks free items; the marker is placed on its own line before the
                    ' item text.
                    If rw.Cells(20).Value.ToString = "Free" Then
                        FreeIndicator = "Free :" & vbCrLf
                    End If
                    ' Inter-state sales put the whole tax into IGST. Otherwise, the rate in cell
                    ' 13 and the amount in cell 14 are split in half between CGST and SGST. For
                    ' example, 18% and 36.00 become CGST 9% 18.00 and SGST 9% 18.00.
                    If chkInterState.Checked = True Then
                        ' Commas are removed before the implicit conversion to Double. Unlike Val
                        ' in the other branch, that conversion throws on text that is not numeric.
                        IGSTPercent = rw.Cells(13).Value.ToString.Replace(",", "")
                        IGST = rw.Cells(14).Value.ToString.Replace(",", "")
                        SGSTPercent = 0.0
                        SGST = 0.0
                        CGST = 0.0
                        CGSTPercent = 0.0
                    Else
                        IGSTPercent = 0.0
                        IGST = 0.0
                        SGSTPercent = Val(rw.Cells(13).Value.ToString.Replace(",", "")) / 2
                        SGST = Val(rw.Cells(14).Value.ToString.Replace(",", "")) / 2
                        CGSTPercent = Val(rw.Cells(13).Value.ToString.Replace(",", "")) / 2
                        CGST = Val(rw.Cells(14).Value.ToString.Replace(",", "")) / 2
                    End If
                    ' The cess rate (cell 15) and cess amount (cell 16) are read for every GST
                    ' layout; the amount also feeds TotalSGSTCess.
                    Dim CGSTCessPercent As Double = rw.Cells(15).Value.ToString.Replace(",", "")
                    Dim SGSTCess As Double = rw.Cells(16).Value.ToString.Replace(",", "")

                    ' GST Maximum: Col5 is quantity (cell 6) times rate (cell 8), for example 3 ×
                    ' 12.50 = 37.5. Col8 to Col13 hold IGST, CGST and SGST rate and amount pairs,
                    ' formatted to SRD decimals with commas removed.
                    If BillAtt = "GST Maximum" Then
                        dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(6).Value.ToString.Replace(",", ""), rw.Cells(8).Value.ToString.Replace(",", ""), Val(rw.Cells(6).Value.ToString.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Replace(",", "")), rw.Cells(11).Value.ToString.Replace(",", ""), rw.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), FormatNumber(CGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), rw.Cells(17).Value.ToString.Replace(",", ""), rw.Cells(7).Value.ToString.Replace(",", ""))
                    ElseIf BillAtt = "Cess Maximum" Then
                        ' Cess Maximum reuses Col8 to Col13. Inter-state rows get IGST, two
                        ' blanks, then cess. Intra-state rows get CGST, SGST, then cess. The
                        ' header labels set further down follow the same shift.
                        If chkInterState.Checked = True Then
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(6).Value.ToString.Replace(",", ""), rw.Cells(8).Value.ToString.Replace(",", ""), Val(rw.Cells(6).Value.ToString.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Replace(",", "")), rw.Cells(11).Value.ToString.Replace(",", ""), rw.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), "", "", FormatNumber(CGSTCessPercent, SRD).ToString.Replace(",", ""), FormatNumber(SGSTCess, SRD).ToString.Replace(",", ""), rw.Cells(17).Value.ToString.Replace(",", ""), rw.Cells(7).Value.ToString.Replace(",", ""))
                        Else
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(6).Value.ToString.Replace(",", ""), rw.Cells(8).Value.ToString.Replace(",", ""), Val(rw.Cells(6).Value.ToString.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Replace(",", "")), rw.Cells(11).Value.ToString.Replace(",", ""), rw.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(CGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), FormatNumber(CGSTCessPercent, SRD).ToString.Replace(",", ""), FormatNumber(SGSTCess, SRD).ToString.Replace(",", ""), rw.Cells(17).Value.ToString.Replace(",", ""), rw.Cells(7).Value.ToString.Replace(",", ""))
                        End If
                    Else
                        ' GST MRP Max adds cell 9 at Col5 and moves the quantity × rate product to
                        ' Col6. It carries the SGST amount in Col13 with no SGST rate, so later
                        ' columns sit one place off from the other GST layouts.
                        dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(6).Value.ToString.Replace(",", ""), rw.Cells(8).Value.ToString.Replace(",", ""), rw.Cells(9).Value.ToString.Replace(",", ""), Val(rw.Cells(6).Value.ToString.Replace(",", "")) * Val(rw.Cells(8).Value.ToString.Replace(",", "")), rw.Cells(11).Value.ToString.Replace(",", ""), rw.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), FormatNumber(CGSTPercent, SRD).ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), rw.Cells(17).Value.ToString.Replace(",", ""), rw.Cells(7).Value.ToString.Replace(",", ""))
                    End If
                    sno = sno + 1
                    ' Totals add up the unrounded amounts; rounding to SRD decimals happens only
                    ' when they are formatted for the report.
                    TotalSGSTCess += Val(SGSTCess)
                    TotalSGST += Val(SGST)
                    TotalIGST += Val(IGST)
                    TotalCGST += Val(CGST)
                End If
            Next
            Dim rptBill As ReportDocument
            ' GST Maximum and Cess Maximum share one invoice report; GST MRP Max uses the MRP
            ' variant.
            If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Then
                rptBill = New crPrintInvoiceGST
            Else
                rptBill = New crPrintInvoiceMRPGST
            End If
            rptBill.SetDataSource(dtBill)
            rptBill.SetParameterValue("line1", HeaderLine1)
            rptBill.SetParameterValue("line2", HeaderLine2)
            rptBill.SetParameterValue("line3", HeaderLine3)
            rptBill.SetParameterValue("line4", HeaderLine4)
            rptBill.SetParameterValue("line5", HeaderLine5)
            rptBill.SetParameterValue("cur", cur)
            rptBill.SetParameterValue("TinType", lblTIN.Text.Trim)
            rptBill.SetParameterValue("billtype", cmbHeader.Text.Trim)
            ' The bill number shown is the bill-type label and the number joined by a space.
            rptBill.SetParameterValue("billno", lblBillType.Text & " " & lblbillno.Text)
            rptBill.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
            rptBill.SetParameterValue("patname", cmbname.Text.Trim)
            rptBill.SetParameterValue("StateCode", cmbPOS.Text.Trim)
            rptBill.SetParameterValue("DistCust", "Customer")
            rptBill.SetParameterValue("CashPaidCur", "")
            rptBill.SetParameterValue("AmountPaid", "")
            rptBill.SetParameterValue("BankPaidCur", "")
            rptBill.SetParameterValue("BankPaid", "")
            rptBill.SetParameterValue("AmountDueCur", "")
            rptBill.SetParameterValue("AmountDue", "")
            rptBill.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
            rptBill.SetParameterValue("terms", FooterText)
            rptBill.SetParameterValue("Signature", Sign)
            rptBill.SetParameterValue("TIN", txtTIN.Text.Trim)
            rptBill.SetParameterValue("ph", txtcontact.Text)
            rptBill.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
            rptBill.SetParameterValue("UserName", UserName)
            ' The three tax label and total slots keep fixed names but change meaning. GST layouts
            ' show IGST, CGST and SGST. Cess Maximum shows IGST, blank and Cess for inter-state
            ' sales, or CGST, SGST and Cess for intra-state sales, matching the row columns built
            ' above.
            If BillAtt = "GST Maximum" Or BillAtt = "GST MRP Max" Then
                rptBill.SetParameterValue("strIGST", "IGST")
                rptBill.SetParameterValue("strCGST", "CGST")
                rptBill.SetParameterValue("strSGST", "SGST")
                rptBill.SetParameterValue("totIGST", TotalIGST)
                rptBill.SetParameterValue("totCGST", TotalCGST)
                rptBill.SetParameterValue("totSGST", TotalSGST)
                rptBill.SetParameterValue("TaxAmountGSTCess", "GST")
            Else
                If chkInterState.Checked = True Then
                    rptBill.SetParameterValue("strIGST", "IGST")
                    rptBill.SetParameterValue("strCGST", "")
                    rptBill.SetParameterValue("strSGST", "Cess")
                    rptBill.SetParameterValue("totIGST", TotalIGST)
                    rptBill.SetParameterValue("totCGST", "")
                    rptBill.SetParameterValue("totSGST", TotalSGSTCess)
                Else
                    rptBill.SetParameterValue("strIGST", "CGST")
                    rptBill.SetParameterValue("strCGST", "SGST")
                    rptBill.SetParameterValue("strSGST", "Cess")
                    rptBill.SetParameterValue("totIGST", TotalCGST)
                    rptBill.SetParameterValue("totCGST", TotalSGST)
                    rptBill.SetParameterValue("totSGST", TotalSGSTCess)
                End If
                rptBill.SetParameterValue("TaxAmountGSTCess", "GST+Cess")
            End If
            ' Adding all four totals counts no tax twice, since each row contributes either IGST
            ' or the CGST/SGST pair. For example, CGST 18 + SGST 18 + cess 5 gives 41.
            rptBill.SetParameterValue("totGST", FormatNumber(TotalIGST + TotalCGST + TotalSGST + TotalSGSTCess, SRD))
            ' Quantity, total and pre-tax total come from the first footer row, cells 6, 17 and
            ' 12.
            rptBill.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            rptBill.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD))
            rptBill.SetParameterValue("TotBeforeTax", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
            rptBill.SetParameterValue("GrdTotal", lblGrdTotal.Text)
            ' Commas are removed so SpellNumber receives the plain numeric text of the grand
            ' total.
            rptBill.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
            rptBill.SetParameterValue("ThisIsA", "This is a computer generated invoice.")
            ' "A6" maps to the C6 envelope size; any value not listed leaves the report's own
            ' paper size unchanged.
            If BillPaperSize = "A4" Then
                rptBill.PrintOptions.PaperSize = PaperSize.PaperA4
            ElseIf BillPaperSize = "A5" Then
                rptBill.PrintOptions.PaperSize = PaperSize.PaperA5
            ElseIf BillPaperSize = "A6" Then
                rptBill.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
            ElseIf BillPaperSize = "B5" Then
                rptBill.PrintOptions.PaperSize = PaperSize.PaperB5
            ElseIf BillPaperSize = "Default" Then
                rptBill.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If
            If Type = 1 Then
                If PrintType = "No" Then
                    ' Prints one uncollated copy, with the page range ending at the report's last
                    ' page number.
                    rptBill.PrintToPrinter(1, False, 0, rptBill.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
                Else
                    ' The preview dialog is modal, so the viewer form is disposed only after the
                    ' user closes it, and before the report itself is closed below.
                    PrintBill.crvbill.ReportSource = rptBill
                    PrintBill.crvbill.Zoom(75)
                    PrintBill.ShowDialog()
                    PrintBill.Dispose()
                End If
            Else
                With FolderExport
                    .Description = "Browse the Target location and press OK to export the invoice."
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The file is named INVOICE_<bill number>_<customer>.pdf. Commas, slashes,
                        ' backslashes and dots are removed from the customer name so it cannot
                        ' change the folder or the extension; "A/B Traders." becomes "AB Traders".
                        rptBill.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\INVOICE_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                    End If
                End With
            End If
            rptBill.Close()
            rptBill.Dispose()
        Else
            ' Non-GST layouts start here. VATPercent collects the summary text lines, and count is
            ' the index of the next free slot.
            Dim VATPercent(100) As String
            Dim count As Integer = 0
            Dim CessAmount As Double = 0
            ' When rate-wise summaries are enabled, the order's items are grouped by rate. Sales
            ' is the amount less VAT and cess, and VAT is the tax per rate.
            If VATBifur = True Then
                Dim SalesReader As SqlDataReader
                Cmd.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM SALESORDERITEMS WHERE SONumber LIKE @SONum GROUP BY VATPercent"
                Cmd.Parameters.AddWithValue("@SONum", SONum)
                SalesReader = Cmd.ExecuteReader
                Cmd.Dispose()
                While SalesReader.Read
                    ' Each rate adds three lines in VAT mode or for inter-state GST (sales, tax,
                    ' blank). Intra-state GST adds four lines, splitting the tax in half. For
                    ' example, 12% with Sales 1000 and VAT 120 at SRD 2 gives SALES @ 12% :
                    ' 1,000.00, SGST @ 6% : 60.00, CGST @ 6% : 60.00, then a blank line.
                    If strGstVat = "VAT" Then
                        VATPercent(count) = "SALES @ " & SalesReader("VATPercent") & "% : " & FormatNumber(SalesReader("Sales"), SRD)
                        VATPercent(count + 1) = "VAT @ " & SalesReader("VATPercent") & "% : " & FormatNumber(SalesReader("VAT"), SRD)
                        VATPercent(count + 2) = ""
                        count += 3
                    Else
                        If chkIntraState.Checked = True Then
                            VATPercent(count) = "SALES @ " & SalesReader("VATPercent") & "% : " & FormatNumber(SalesReader("Sales"), SRD)
                            VATPercent(count + 1) = "SGST @ " & SalesReader("VATPercent") / 2 & "% : " & FormatNumber(SalesReader("VAT") / 2, SRD)
                            VATPercent(count + 2) = "CGST @ " & SalesReader("VATPercent") / 2 & "% : " & FormatNumber(SalesReader("VAT") / 2, SRD)
                            VATPercent(count + 3) = ""
                            count += 4
                        Else
                            VATPercent(count) = "SALES @ " & SalesReader("VATPercent") & "% : " & FormatNumber(SalesReader("Sales"), SRD)
                            VATPercent(count + 1) = "IGST @ " & SalesReader("VATPercent") & "% : " & FormatNumber(SalesReader("VAT"), SRD)
                            VATPercent(count + 2) = ""
                            count += 3
                        End If
                    End If
                End While
                SalesReader.Close()
            End If
            ' No more queries are needed after the summary, so the connection is closed before any
            ' printing or dialogs.
            con.Close()
            ' For printing only, the two roll formats bypass Crystal. Their settings are copied
            ' into shared fields and intSheetRow is set to 0, all before Print() runs the
            ' document's page events. For export, these formats fall through to the default
            ' Crystal report.
            If (BillAtt = "Roll Max" Or BillAtt = "Roll COT") And Type = 1 Then
                strBillType = BillAtt
                strBillH1 = HeaderLine1
                strBillH2 = HeaderLine2
                strBillH3 = HeaderLine3
                strBillH4 = HeaderLine4
                strBillH5 = HeaderLine5
                strBillH6 = lblhead.Text.Trim
                strBillFooter = FooterText
                strBillSize = BillPaperSize
                intSheetRow = 0
                PrintDocumentBill.Print()
            Else
                ' Rows often supply fewer than twelve values; the columns left over stay empty,
                ' and each report reads only the FieldN positions it expects.
                Dim dtBill As New DataTable
                With dtBill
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
                Dim sno As Integer = 1
                ' Roll formats pack rate, discount and VAT into the multi-line Field1 text. The
                ' discount line appears only when cell 11 is not zero.
                If BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Then
                    Dim rw As DataGridViewRow
                    For Each rw In dgbill.Rows
                        If Not IsNothing(rw.Cells(0).Value) Then
                            Dim FreeIndicator As String = ""
                            If rw.Cells(20).Value.ToString = "Free" Then
                                FreeIndicator = "Free :" & vbCrLf
                            End If
                            If Not Val(rw.Cells(11).Value.ToString.Replace(",", "")) = 0 Then
                                dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & rw.Cells(8).Value.ToString & vbCrLf & "Discount(" & cur & ") : " & rw.Cells(11).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & rw.Cells(13).Value.ToString & "% : " & rw.Cells(14).Value.ToString, "", rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, "", "", "", rw.Cells(17).Value.ToString, rw.Cells(5).Value.ToString)
                            Else
                                dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & rw.Cells(8).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & rw.Cells(13).Value.ToString & "% : " & rw.Cells(14).Value.ToString, "", rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, "", "", "", rw.Cells(17).Value.ToString, rw.Cells(5).Value.ToString)
                            End If
                            sno = sno + 1
                        End If
                    Next
                ElseIf BillAtt = "MRP Max" Then
                    Dim rw As DataGridViewRow
                    For Each rw In dgbill.Rows
                        If Not IsNothing(rw.Cells(0).Value) Then
                            Dim FreeIndicator As String = ""
                            If rw.Cells(20).Value.ToString = "Free" Then
                                FreeIndicator = "Free :" & vbCrLf
                            End If
                            ' MRP Max places cell 9 in Field7, where most other layouts use cell
                            ' 14.
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, rw.Cells(8).Value.ToString, rw.Cells(11).Value.ToString, rw.Cells(13).Value.ToString, rw.Cells(9).Value.ToString, rw.Cells(17).Value.ToString, rw.Cells(5).Value.ToString)
                            sno = sno + 1
                        End If
                    Next
                ElseIf BillAtt = "Detailed Max" Then
                    Dim rw As DataGridViewRow
                    For Each rw In dgbill.Rows
                        If Not IsNothing(rw.Cells(0).Value) Then
                            Dim FreeIndicator As String = ""
                            If rw.Cells(20).Value.ToString = "Free" Then
                                FreeIndicator = "Free :" & vbCrLf
                            End If
                            ' Detailed Max adds cell 12 at Field7 and cell 14 at Field10.
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, rw.Cells(8).Value.ToString, rw.Cells(11).Value.ToString, rw.Cells(13).Value.ToString, rw.Cells(12).Value.ToString, rw.Cells(17).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(14).Value.ToString)
                            sno = sno + 1
                        End If
                    Next
                    ' Detailed Max appends its rate summary here, and the general block below
                    ' excludes it so the summary is not added twice. A blank separator row comes
                    ' first, then each summary line in Field1.
                    If VATBifur = True Then
                        dtBill.Rows.Add()
                        For index As Integer = 0 To count
                            dtBill.Rows.Add("", VATPercent(index), "", "", "", "", "", "", "")
                        Next
                    End If
                ElseIf BillAtt = "MRP Detailed" Then
                    Dim rw As DataGridViewRow
                    For Each rw In dgbill.Rows
                        If Not IsNothing(rw.Cells(0).Value) Then
                            Dim FreeIndicator As String = ""
                            If rw.Cells(20).Value.ToString = "Free" Then
                                FreeIndicator = "Free :" & vbCrLf
                            End If

                            ' BTotal adds the discount back to the line total, with tax: cell 17 +
                            ' cell 11 × (100 + cell 13) / 100. For example, 500 + 20 × 105 / 100 =
                            ' 521. Field4 is then BTotal divided by the quantity in cell 6, so
                            ' with 2 units it is 260.5.
                            Dim BTotal As Double = Val(rw.Cells(17).Value.ToString.Trim.Replace(",", "")) + (Val(rw.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(rw.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100)
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, FormatNumber(BTotal / Val(rw.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD), rw.Cells(11).Value.ToString, rw.Cells(13).Value.ToString, rw.Cells(14).Value.ToString, FormatNumber(BTotal, SRD), rw.Cells(5).Value.ToString)
                            sno = sno + 1
                            ' CessAmount collects the amount added back on each line (21 in the
                            ' example above); it later becomes TotalDisc and is added to the
                            ' printed total.
                            CessAmount += Val(rw.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(rw.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                        End If
                    Next
                Else
                    Dim rw As DataGridViewRow
                    For Each rw In dgbill.Rows
                        If Not IsNothing(rw.Cells(0).Value) Then
                            Dim FreeIndicator As String = ""
                            If rw.Cells(20).Value.ToString = "Free" Then
                                FreeIndicator = "Free :" & vbCrLf
                            End If
                            ' All other layouts, including Maximum, Minimum and the COT formats,
                            ' use this mapping with cell 10 at Field10.
                            dtBill.Rows.Add(sno, FreeIndicator & rw.Cells(2).Value.ToString & vbTab & rw.Cells(3).Value.ToString, rw.Cells(6).Value.ToString, rw.Cells(7).Value.ToString, rw.Cells(8).Value.ToString, rw.Cells(11).Value.ToString, rw.Cells(13).Value.ToString, rw.Cells(14).Value.ToString, rw.Cells(17).Value.ToString, rw.Cells(5).Value.ToString, rw.Cells(10).Value.ToString)
                            sno = sno + 1
                        End If
                    Next
                End If
                ' Every layout except Detailed Max gets the summary after its item rows: a blank
                ' row, then the summary lines.
                If VATBifur = True And BillAtt <> "Detailed Max" Then
                    dtBill.Rows.Add()
                    For index As Integer = 0 To count
                        dtBill.Rows.Add("", VATPercent(index), "", "", "", "", "", "", "")
                    Next
                End If
                ' Any BillAtt not listed, including Maximum and the roll formats when exporting,
                ' uses crprintbillMore.
                If BillAtt = "Roll Small" Then
                    rpt = New crprintbillRoll
                ElseIf BillAtt = "Roll Tiny" Then
                    rpt = New crprintbillRollTiny
                ElseIf BillAtt = "Minimum" Then
                    rpt = New crprintbillLess
                ElseIf BillAtt = "No VAT-Max" Then
                    rpt = New crprintCashbillMore
                ElseIf BillAtt = "Maximum L.Scape" Then
                    rpt = New CrprintbillMoreLand
                ElseIf BillAtt = "COT Small" Then
                    rpt = New CrPrintBillCOTSmall
                ElseIf BillAtt = "COT Tiny" Then
                    rpt = New CrPrintBillCOTTiny
                ElseIf BillAtt = "MRP Max" Then
                    rpt = New crprintbillMRP
                ElseIf BillAtt = "MRP Detailed" Then
                    rpt = New crprintbillDetail
                ElseIf BillAtt = "Detailed Max" Then
                    rpt = New crprintbillNetAmount
                Else
                    rpt = New crprintbillMore
                End If
                rpt.SetDataSource(dtBill)
                rpt.SetParameterValue("line1", HeaderLine1)
                rpt.SetParameterValue("line2", HeaderLine2)
                rpt.SetParameterValue("line3", HeaderLine3)
                rpt.SetParameterValue("line4", HeaderLine4)
                rpt.SetParameterValue("line5", HeaderLine5)
                rpt.SetParameterValue("cur", cur)
                rpt.SetParameterValue("GstVat", strGstVat)
                rpt.SetParameterValue("TinType", lblTIN.Text.Trim)
                rpt.SetParameterValue("billtype", cmbHeader.Text.Trim)
                rpt.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))
                ' billno is trimmed, while BillBarNo passes the label text as it stands.
                rpt.SetParameterValue("billno", lblbillno.Text.Trim)
                rpt.SetParameterValue("BillBarNo", lblbillno.Text)
                rpt.SetParameterValue("patname", cmbname.Text.Trim)
                rpt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
                rpt.SetParameterValue("DistCust", "Customer")
                rpt.SetParameterValue("CashPaidCur", "")
                rpt.SetParameterValue("AmountPaid", "")
                rpt.SetParameterValue("BankPaidCur", "")
                rpt.SetParameterValue("BankPaid", "")
                rpt.SetParameterValue("AmountDueCur", "")
                rpt.SetParameterValue("AmountDue", "")
                rpt.SetParameterValue("Discount", "0.00")
                rpt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
                rpt.SetParameterValue("terms", FooterText)
                rpt.SetParameterValue("Signature", Sign)
                rpt.SetParameterValue("TIN", txtTIN.Text.Trim)
                ' The referral line is filled only when a name is entered; otherwise it is blank.
                If cmbdc.Text.Trim <> "" Then
                    rpt.SetParameterValue("doc", "Referred By : " & cmbdc.Text.Trim)
                Else
                    rpt.SetParameterValue("doc", "")
                End If
                rpt.SetParameterValue("ph", txtcontact.Text)
                rpt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
                rpt.SetParameterValue("UserName", UserName)
                ' Compact layouts blank the rate, VAT and discount totals. Maximum-style layouts
                ' take them from the footer row, along with quantity and the pre-tax amount. MRP
                ' Detailed shows CessAmount as the discount total.
                If BillAtt = "Minimum" Or BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Or BillAtt = "COT Small" Or BillAtt = "COT Tiny" Then
                    rpt.SetParameterValue("TotalRate", "")
                    rpt.SetParameterValue("TotalVAT", "")
                    rpt.SetParameterValue("TotalDisc", "")
                ElseIf BillAtt = "Maximum" Or BillAtt = "Maximum L.Scape" Or BillAtt = "MRP Max" Or BillAtt = "Detailed Max" Then
                    rpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    rpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    rpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    rpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                    rpt.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
                ElseIf BillAtt = "MRP Detailed" Then
                    rpt.SetParameterValue("TotalDisc", FormatNumber(CessAmount, SRD))
                    rpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    rpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                Else
                    rpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    rpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    rpt.SetParameterValue("TotalVAT", "")
                    rpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                End If
                ' For MRP Detailed, the footer total plus CessAmount equals the sum of the BTotal
                ' values printed on the lines, for example 500 + 21 = 521.
                If BillAtt = "MRP Detailed" Then
                    rpt.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + CessAmount, SRD))
                Else
                    rpt.SetParameterValue("total", footer.Rows(0).Cells(17).Value)
                End If
                rpt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
                rpt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
                rpt.SetParameterValue("ThisIsA", "This is a computer generated Entry.")
                If BillPaperSize = "A4" Then
                    rpt.PrintOptions.PaperSize = PaperSize.PaperA4
                ElseIf BillPaperSize = "A5" Then
                    rpt.PrintOptions.PaperSize = PaperSize.PaperA5
                ElseIf BillPaperSize = "A6" Then
                    rpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
                ElseIf BillPaperSize = "B5" Then
                    rpt.PrintOptions.PaperSize = PaperSize.PaperB5
                ElseIf BillPaperSize = "Default" Then
                    rpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
                End If
                ' As on the GST path, the PrintPreview value "No" prints directly; any other value
                ' opens the preview.
                If Type = 1 Then
                    If PrintType = "No" Then
                        rpt.PrintToPrinter(1, False, 0, rpt.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
                    Else
                        PrintBill.crvbill.ReportSource = rpt
                        ' Only the landscape layout is zoomed to 75% in the preview.
                        If BillAtt = "Maximum L.Scape" Then
                            PrintBill.crvbill.Zoom(75)
                        End If
                        PrintBill.ShowDialog()
                        PrintBill.Dispose()
                    End If
                Else
                    With FolderExport
                        .Description = "Browse the Target location and press OK to export the Entry."
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' Export names use the SALESORDER_ prefix, with the same removal of
                            ' characters from the customer name as the GST invoice.
                            rpt.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\SALESORDER_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                        End If
                    End With
                End If
                rpt.Close()
                rpt.Dispose()
            End If
        End If
        Finally
            ' This runs on every exit from the Try block, including exceptions thrown while
            ' building or printing the report, so the connection is not left open.
            con.Close()
        End Try
    End Sub
End Class
