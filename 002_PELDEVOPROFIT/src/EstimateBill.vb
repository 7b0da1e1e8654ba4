' Renders the estimate shown on the Estimate form as a bill: printed or previewed when Type is 1,
' or exported as a PDF to a chosen folder for any other Type. It first reads the first FORMATPRINT
' row for the header lines, footer, signature, paper size, preview flag and a layout name kept in
' BillAtt. It then copies the non-empty rows of the dgbill grid into an untyped DataTable whose
' columns depend on that layout: GST layouts fill Col0–Col15 with per-line tax splits, and the
' others fill Field0–Field11 and may append a per-rate tax summary queried from ESTIMATEITEMS.
' That table, plus parameters taken from form controls and the footer grid, feeds one of several
' Crystal report classes, except the Roll Max and Roll COT print path, which passes its settings
' to PrintDocumentBill instead.
Imports System.Data.SqlClient
Imports PELDEVO_PROFIT.PublicModule
Imports System.Windows.Forms.DataVisualization.Charting
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 prints or previews according to the PrintPreview setting; every other value exports a
    ''' PDF through the FolderExport dialog. Type also decides whether the H1–H5 header lines depend
    ''' on the HeaderInvoice flag, which is only checked when printing.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)
        Dim conMain As New SqlConnection
        Dim SlNo As Integer = 1
        Dim line1, line2, line3, line4, line5 As String
        Dim cmdDB As SqlCommand
        Dim rptD As ReportDocument
        Dim drMain As SqlDataReader
        ' Holds the tax summary lines built from ESTIMATEITEMS, indexed 0 to 100. Each tax-rate
        ' group takes three or four slots, so at most 25 groups of four or 33 groups of three fit.
        ' i always points to the next free slot.
        Dim Att(100) As String
        Dim CSTVAT As Double
        Dim i As Integer = 0
        ' One table serves both layout families; only one of the two column sets (Col* or Field*)
        ' is ever added to it in a single call.
        Dim dtDummy As New DataTable
        Dim IGST, CGST, SGST, CGSTAmt, SGSTAmt As Double
        ' Running totals for the GST layouts. They are summed row by row in the grid loop and
        ' reported as totIGST/totCGST/totSGST and as the combined totGST.
        Dim totIGST, totCGST, totSGST, totCESS As Double
        ' Only the MRP Detailed layout uses this. It accumulates each row's discount grossed up by
        ' its tax rate, and the printed total adds it back.
        Dim Dis As Double = 0

        ' Connects to the SQLEXPRESS instance on ServerName and the database named by DBName, both
        ' taken from shared program state.
        conMain.ConnectionString = "Server=(" & ServerName & ");Data Source=" & _
        ServerName & "\SQLEXPRESS;Database=" & DBName & _
        ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        ' The connection is opened before the Try, so a failed Open throws before the Finally
        ' block exists. Every later failure is covered by the Close in Finally.
        conMain.Open()
        Try
        cmdDB = conMain.CreateCommand
        ' Only the first row of FORMATPRINT is read. If the table is empty, Read returns False and
        ' the Item lookups below throw.
        cmdDB.CommandText = "SELECT * FROM FORMATPRINT"
        drMain = cmdDB.ExecuteReader
        cmdDB.Dispose()
        drMain.Read()
        ' For printing, the shop header appears only when HeaderInvoice is 1, so blank header
        ' parameters can be sent on purpose. Exports always carry H1–H5.
        If Type = 1 Then
            If drMain.Item("HeaderInvoice") = 1 Then
                line1 = drMain.Item("H1").ToString
                line2 = drMain.Item("H2").ToString
                line3 = drMain.Item("H3").ToString
                line4 = drMain.Item("H4").ToString
                line5 = drMain.Item("H5").ToString
            Else
                line1 = ""
                line2 = ""
                line3 = ""
                line4 = ""
                line5 = ""
            End If
        Else
            line1 = drMain.Item("H1").ToString
            line2 = drMain.Item("H2").ToString
            line3 = drMain.Item("H3").ToString
            line4 = drMain.Item("H4").ToString
            line5 = drMain.Item("H5").ToString
        End If
        ' BillAtt is shared state, not a local. Its exact text selects the row layout, the report
        ' class and the totals below, so a value that matches no branch falls through to the
        ' generic Else cases.
        BillAtt = drMain.Item("Attributes").ToString
        Dim strFooter As String = drMain.Item("EstFooter").ToString
        Dim Sign As String = drMain.Item("Signature").ToString
        Dim BillSize As String = drMain.Item("BillSize").ToString
        Dim Preview As String = drMain.Item("PrintPreview").ToString
        ' The reader is closed here so the same connection can run the ESTIMATEITEMS query later
        ' in the non-GST path.
        drMain.Close()

        ' These three GST layouts take the Col0–Col15 table and the GST report classes. Every
        ' other layout goes to the Else branch.
        If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Or BillAtt = "GST MRP Max" Then
            With dtDummy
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
            ' Rows whose first cell is empty, such as the grid's blank entry row, are skipped, so
            ' SlNo counts only real lines.
            For Each DR As DataGridViewRow In dgbill.Rows
                If Not IsNothing(DR.Cells(0).Value) Then
                    Dim FreeItem As String = ""
                    Dim IGSTAmt, CESSAmt As Double
                    ' Column 20 flags free goods. The prefix and line break put "Free :" above the
                    ' item description in the printed cell.
                    If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                    ' Inter-state rows take columns 13 and 14 whole as the IGST and cess amounts
                    ' and zero the CGST/SGST pair. Intra-state rows split each of those columns in
                    ' half instead, e.g. "1,250.00" in column 13 becomes 1250 / 2 = 625 for both
                    ' CGST and CGSTAmt.
                    If chkInterState.Checked = True Then
                        ' These assignments convert the comma-stripped text to Double implicitly,
                        ' so the cell must hold numeric text. The Else branch uses Val, which
                        ' reads blank or non-numeric text as 0.
                        IGSTAmt = DR.Cells(13).Value.ToString.Replace(",", "")
                        CESSAmt = DR.Cells(14).Value.ToString.Replace(",", "")
                        CGST = 0
                        SGST = 0
                        CGSTAmt = 0
                        SGSTAmt = 0
                    Else
                        IGSTAmt = 0
                        CESSAmt = 0
                        ' CGST and CGSTAmt both come from column 13, and SGST and SGSTAmt both
                        ' come from column 14, so each pair holds the same halved value.
                        CGST = Val(DR.Cells(13).Value.ToString.Replace(",", "")) / 2
                        SGST = Val(DR.Cells(14).Value.ToString.Replace(",", "")) / 2
                        CGSTAmt = Val(DR.Cells(13).Value.ToString.Replace(",", "")) / 2
                        SGSTAmt = Val(DR.Cells(14).Value.ToString.Replace(",", "")) / 2
                    End If
                    ' Columns 15 and 16 are read for every GST row. Only the Cess Maximum layout
                    ' prints them, in its last two tax slots.
                    IGST = DR.Cells(15).Value.ToString.Replace(",", "")
                    CSTVAT = DR.Cells(16).Value.ToString.Replace(",", "")

                    ' Col5 is quantity times rate, using the columns the footer reports as
                    ' TotalQty (6) and TotalRate (8); e.g. 3 × 120.50 = 361.5. Amounts are
                    ' formatted to SRD decimals and have their thousands separators removed before
                    ' they go into the table.
                    If BillAtt = "GST Maximum" Then
                        dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, _
                                         DR.Cells(5).Value.ToString, _
                                         DR.Cells(6).Value.ToString.Replace(",", ""), _
                                         DR.Cells(8).Value.ToString.Replace(",", ""), _
                                         Val(DR.Cells(6).Value.ToString.Replace(",", "")) * Val(DR.Cells(8).Value.ToString.Replace(",", "")), _
                                         DR.Cells(11).Value.ToString.Replace(",", ""), DR.Cells(12).Value.ToString.Replace(",", ""), _
                                         FormatNumber(IGSTAmt, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(CESSAmt, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(CGST, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(SGST, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(CGSTAmt, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(SGSTAmt, SRD).ToString.Replace(",", ""), _
                                         DR.Cells(17).Value.ToString.Replace(",", ""), DR.Cells(7).Value.ToString.Replace(",", ""))
                    ElseIf BillAtt = "Cess Maximum" Then
                        ' For Cess Maximum, the four tax slots after Col7 hold IGST and cess
                        ' amounts when inter-state, but CGST/SGST rates and amounts when
                        ' intra-state. Both variants end with columns 15 and 16.
                        If chkInterState.Checked = True Then
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, _
                                             DR.Cells(5).Value.ToString, _
                                             DR.Cells(6).Value.ToString.Replace(",", ""), _
                                             DR.Cells(8).Value.ToString.Replace(",", ""), _
                                             Val(DR.Cells(6).Value.ToString.Replace(",", "")) * Val(DR.Cells(8).Value.ToString.Replace(",", "")), _
                                             DR.Cells(11).Value.ToString.Replace(",", ""), DR.Cells(12).Value.ToString.Replace(",", ""), _
                                             FormatNumber(IGSTAmt, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(CESSAmt, SRD).ToString.Replace(",", ""), _
                                             "", _
                                             "", _
                                             FormatNumber(IGST, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(CSTVAT, SRD).ToString.Replace(",", ""), _
                                             DR.Cells(17).Value.ToString.Replace(",", ""), DR.Cells(7).Value.ToString.Replace(",", ""))
                        Else
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, _
                                             DR.Cells(5).Value.ToString, _
                                             DR.Cells(6).Value.ToString.Replace(",", ""), _
                                             DR.Cells(8).Value.ToString.Replace(",", ""), _
                                             Val(DR.Cells(6).Value.ToString.Replace(",", "")) * Val(DR.Cells(8).Value.ToString.Replace(",", "")), _
                                             DR.Cells(11).Value.ToString.Replace(",", ""), DR.Cells(12).Value.ToString.Replace(",", ""), _
                                             FormatNumber(CGST, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(SGST, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(CGSTAmt, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(SGSTAmt, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(IGST, SRD).ToString.Replace(",", ""), _
                                             FormatNumber(CSTVAT, SRD).ToString.Replace(",", ""), _
                                             DR.Cells(17).Value.ToString.Replace(",", ""), DR.Cells(7).Value.ToString.Replace(",", ""))
                        End If
                    Else
                        ' The GST MRP Max row inserts column 9 at Col5, which moves the quantity ×
                        ' rate product to Col6. It still fills 16 values, but its tax slots are
                        ' not the same as those of GST Maximum.
                        dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, _
                                         DR.Cells(5).Value.ToString, _
                                         DR.Cells(6).Value.ToString.Replace(",", ""), _
                                         DR.Cells(8).Value.ToString.Replace(",", ""), _
                                         DR.Cells(9).Value.ToString.Replace(",", ""), _
                                         Val(DR.Cells(6).Value.ToString.Replace(",", "")) * Val(DR.Cells(8).Value.ToString.Replace(",", "")), _
                                         DR.Cells(11).Value.ToString.Replace(",", ""), DR.Cells(12).Value.ToString.Replace(",", ""), _
                                         FormatNumber(IGSTAmt, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(CESSAmt, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(CGST, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(SGST, SRD).ToString.Replace(",", ""), _
                                         FormatNumber(SGSTAmt, SRD).ToString.Replace(",", ""), _
                                         DR.Cells(17).Value.ToString.Replace(",", ""), DR.Cells(7).Value.ToString.Replace(",", ""))
                    End If
                    ' The four running totals are accumulated from the values just computed for
                    ' this row; totGST later adds all four together.
                    SlNo += 1
                    totIGST += Val(CESSAmt)
                    totCGST += Val(SGST)
                    totSGST += Val(SGSTAmt)
                    totCESS += Val(CSTVAT)
                End If
            Next
            ' GST Maximum and Cess Maximum share one report design, and GST MRP Max uses the MRP
            ' variant.
            If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Then
                rptD = New crPrintInvoiceGST
            Else
                rptD = New crPrintInvoiceMRPGST
            End If
            ' The data source must be attached before the parameters are set, because the report's
            ' fields bind to the Col* names added above.
            rptD.SetDataSource(dtDummy)


            rptD.SetParameterValue("line1", line1)
            rptD.SetParameterValue("line2", line2)
            rptD.SetParameterValue("line3", line3)
            rptD.SetParameterValue("line4", line4)
            rptD.SetParameterValue("line5", line5)
            rptD.SetParameterValue("cur", cur)
            rptD.SetParameterValue("TinType", lblTIN.Text.Trim)
            rptD.SetParameterValue("billtype", cmbHeader.Text)
            rptD.SetParameterValue("billno", "Est. No. : " & lblbillno.Text.Trim)
            ' The long month name ("dd MMMM") is used here; the non-GST layouts print the
            ' abbreviated "dd MMM".
            rptD.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
            rptD.SetParameterValue("patname", cmbname.Text.Trim)
            rptD.SetParameterValue("StateCode", cmbPOS.Text.Trim)
            rptD.SetParameterValue("DistCust", "Customer")
            ' The payment parameters are blanked, since this bill prints an estimate that records
            ' no payments.
            rptD.SetParameterValue("CashPaidCur", "")
            rptD.SetParameterValue("AmountPaid", "")
            rptD.SetParameterValue("BankPaidCur", "")
            rptD.SetParameterValue("BankPaid", "")
            rptD.SetParameterValue("AmountDueCur", "")
            rptD.SetParameterValue("AmountDue", "")
            rptD.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
            rptD.SetParameterValue("terms", strFooter)
            rptD.SetParameterValue("Signature", Sign)
            rptD.SetParameterValue("TIN", txtTIN.Text.Trim)
            rptD.SetParameterValue("ph", txtcontact.Text)
            rptD.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
            rptD.SetParameterValue("UserName", UserName)
            ' The strIGST/strCGST/strSGST captions label whichever totals fill the three slots.
            ' For Cess Maximum intra-state, the slot named totIGST actually carries totCGST, and
            ' the other two slots shift the same way.
            If BillAtt = "GST Maximum" Or BillAtt = "GST MRP Max" Then
                rptD.SetParameterValue("strIGST", "IGST")
                rptD.SetParameterValue("strCGST", "CGST")
                rptD.SetParameterValue("strSGST", "SGST")
                rptD.SetParameterValue("totIGST", totIGST)
                rptD.SetParameterValue("totCGST", totCGST)
                rptD.SetParameterValue("totSGST", totSGST)
                rptD.SetParameterValue("TaxAmountGSTCess", "GST")
            Else
                If chkInterState.Checked = True Then
                    rptD.SetParameterValue("strIGST", "IGST")
                    rptD.SetParameterValue("strCGST", "")
                    rptD.SetParameterValue("strSGST", "Cess")
                    rptD.SetParameterValue("totIGST", totIGST)
                    rptD.SetParameterValue("totCGST", "")
                    rptD.SetParameterValue("totSGST", totCESS)
                Else
                    rptD.SetParameterValue("strIGST", "CGST")
                    rptD.SetParameterValue("strCGST", "SGST")
                    rptD.SetParameterValue("strSGST", "Cess")
                    rptD.SetParameterValue("totIGST", totCGST)
                    rptD.SetParameterValue("totCGST", totSGST)
                    rptD.SetParameterValue("totSGST", totCESS)
                End If
                rptD.SetParameterValue("TaxAmountGSTCess", "GST+Cess")
            End If
            ' The combined tax line is the sum of all four running totals, rounded to SRD
            ' decimals.
            rptD.SetParameterValue("totGST", FormatNumber(totIGST + totCGST + totSGST + totCESS, SRD))
            ' The footer grid's first row supplies the column totals; cells 6, 17 and 12 hold
            ' quantity, final total and the amount before tax.
            rptD.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            rptD.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD))

            rptD.SetParameterValue("TotBeforeTax", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
            rptD.SetParameterValue("GrdTotal", lblGrdTotal.Text)
            ' Separators are stripped so SpellNumber receives plain digits, e.g. "12,450.00"
            ' becomes "12450.00".
            rptD.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
            rptD.SetParameterValue("ThisIsA", "This is a computer generated invoice.")
            ' "A6" maps to the C6 envelope size. A BillSize that matches none of these names
            ' leaves the paper size set in the report design unchanged.
            If BillSize = "A4" Then
                rptD.PrintOptions.PaperSize = PaperSize.PaperA4
            ElseIf BillSize = "A5" Then
                rptD.PrintOptions.PaperSize = PaperSize.PaperA5
            ElseIf BillSize = "A6" Then
                rptD.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
            ElseIf BillSize = "B5" Then
                rptD.PrintOptions.PaperSize = PaperSize.PaperB5
            ElseIf BillSize = "Default" Then
                rptD.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If
            If Type = 1 Then
                If Preview = "No" Then
                    ' Prints one uncollated copy from page 0 through the last page that the format
                    ' engine computes for the report.
                    rptD.PrintToPrinter(1, False, 0, rptD.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
                Else
                    ' PrintBill is shown modally with the report in its viewer, then disposed once
                    ' the dialog closes.
                    PrintBill.crvbill.ReportSource = rptD
                    PrintBill.crvbill.Zoom(75)
                    PrintBill.ShowDialog()
                    PrintBill.Dispose()
                End If
            Else
                With FolderExport
                    .Description = "Browse the Target location and press OK to export the invoice."
                    If .ShowDialog = DialogResult.OK Then
                        ' The file is named INVOICE_<bill number>_<customer>, with commas,
                        ' slashes, backslashes and dots removed from the name; e.g. "A.B/C, Ltd"
                        ' becomes "ABC Ltd". A cancelled dialog exports nothing.
                        rptD.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\INVOICE_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                    End If
                End With
            End If
            ' The report is closed and disposed on both the print and export paths, after the
            ' viewer or export has finished with it.
            rptD.Close()
            rptD.Dispose()
        Else
            ' Builds the per-rate tax summary before the connection is closed at 300, because
            ' every later step reads only the grid and form controls.
            If VATBifur = True Then
                ' LIKE with a parameter and no wildcards matches the estimate number exactly
                ' unless EstNum contains % or _. A null EstNum is sent as an empty string.
                cmdDB.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM ESTIMATEITEMS WHERE EstNumber LIKE @EstNum GROUP BY VATPercent"
                cmdDB.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
                drMain = cmdDB.ExecuteReader
                cmdDB.Dispose()
                While drMain.Read
                    ' With VAT, each rate group writes a sales line, a tax line and a blank line.
                    ' With GST, intra-state groups (checked through chkIntraState, not
                    ' chkInterState) halve both rate and tax, e.g. an 18% group with 90 tax gives
                    ' "SGST @ 9% : 45.00" and "CGST @ 9% : 45.00" plus sales and blank lines, four
                    ' slots in all.
                    If strGstVat = "VAT" Then
                        Att(i) = "SALES @ " & drMain.Item("VATPercent") & "% : " & FormatNumber(drMain.Item("Sales"), SRD)
                        Att(i + 1) = "VAT @ " & drMain.Item("VATPercent") & "% : " & FormatNumber(drMain.Item("VAT"), SRD)
                        Att(i + 2) = ""
                        i = i + 3
                    Else
                        If chkIntraState.Checked = True Then
                            Att(i) = "SALES @ " & drMain.Item("VATPercent") & "% : " & FormatNumber(drMain.Item("Sales"), SRD)
                            Att(i + 1) = "SGST @ " & drMain.Item("VATPercent") / 2 & "% : " & FormatNumber(drMain.Item("VAT") / 2, SRD)
                            Att(i + 2) = "CGST @ " & drMain.Item("VATPercent") / 2 & "% : " & FormatNumber(drMain.Item("VAT") / 2, SRD)
                            Att(i + 3) = ""
                            i = i + 4
                        Else
                            Att(i) = "SALES @ " & drMain.Item("VATPercent") & "% : " & FormatNumber(drMain.Item("Sales"), SRD)
                            Att(i + 1) = "IGST @ " & drMain.Item("VATPercent") & "% : " & FormatNumber(drMain.Item("VAT"), SRD)
                            Att(i + 2) = ""
                            i = i + 3
                        End If
                    End If
                End While
                drMain.Close()
            End If
            ' The same connection is closed again in Finally; closing an already closed
            ' SqlConnection has no effect.
            conMain.Close()

            ' Only printing sends Roll Max and Roll COT to PrintDocumentBill, which receives the
            ' layout, headers, the lblhead text, footer and size through shared fields. On export
            ' these layouts fall through to the generic row loop and the crprintbillMore report.
            If (BillAtt = "Roll Max" Or BillAtt = "Roll COT") And Type = 1 Then
                strBillType = BillAtt
                strBillH1 = line1
                strBillH2 = line2
                strBillH3 = line3
                strBillH4 = line4
                strBillH5 = line5
                strBillH6 = lblhead.Text.Trim
                strBillFooter = strFooter
                strBillSize = BillSize
                PrintDocumentBill.Print()
            Else
                ' Twelve Field columns serve all non-GST layouts. Rows that pass fewer values
                ' leave the remaining columns empty.
                With dtDummy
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
                ' Roll layouts pack rate, discount and tax into one multi-line description cell.
                ' The Discount line is included only when column 11 (the column totalled as
                ' TotalDisc) is non-zero.
                If BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Then
                    For Each DR As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(DR.Cells(0).Value) Then
                            Dim FreeItem As String = ""
                            If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                            If Val(DR.Cells(11).Value.ToString.Replace(",", "")) <> 0 Then
                                dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString _
                                                 & vbTab & DR.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & DR.Cells(8).Value.ToString & vbCrLf & "Discount(" & cur & ") : " & DR.Cells(11).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & DR.Cells(13).Value.ToString & "% : " & DR.Cells(14).Value.ToString, _
                                                 "", _
                                                 DR.Cells(6).Value.ToString, _
                                                 DR.Cells(7).Value.ToString, _
                                                 "", "", "", _
                                                 DR.Cells(17).Value.ToString, _
                                                 DR.Cells(5).Value.ToString)
                            Else
                                dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString _
                                                 & vbTab & DR.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & DR.Cells(8).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & DR.Cells(13).Value.ToString & "% : " & DR.Cells(14).Value.ToString, _
                                                 "", _
                                                 DR.Cells(6).Value.ToString, _
                                                 DR.Cells(7).Value.ToString, _
                                                 "", "", "", _
                                                 DR.Cells(17).Value.ToString, _
                                                 DR.Cells(5).Value.ToString)
                            End If
                            SlNo += 1
                        End If
                    Next
                ElseIf BillAtt = "MRP Max" Then
                    ' The MRP Max row places column 9 where the default layout puts column 14.
                    For Each DR As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(DR.Cells(0).Value) Then
                            Dim FreeItem As String = ""
                            If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, DR.Cells(6).Value.ToString, DR.Cells(7).Value.ToString, DR.Cells(8).Value.ToString, DR.Cells(11).Value.ToString, DR.Cells(13).Value.ToString, DR.Cells(9).Value.ToString, DR.Cells(17).Value.ToString, DR.Cells(5).Value.ToString)
                            SlNo += 1
                        End If
                    Next
                ElseIf BillAtt = "Detailed Max" Then
                    ' Detailed Max adds column 12 (the footer's amount-before-tax column) and
                    ' column 14 as extra fields.
                    For Each DR As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(DR.Cells(0).Value) Then
                            Dim FreeItem As String = ""
                            If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, DR.Cells(6).Value.ToString, DR.Cells(7).Value.ToString, DR.Cells(8).Value.ToString, DR.Cells(11).Value.ToString, DR.Cells(13).Value.ToString, DR.Cells(12).Value.ToString, DR.Cells(17).Value.ToString, DR.Cells(5).Value.ToString, DR.Cells(14).Value.ToString)
                            SlNo += 1
                        End If
                    Next
                    ' Detailed Max appends the tax summary inside its own branch, which is why the
                    ' general append at 400 excludes it; without that exclusion the summary would
                    ' print twice.
                    If VATBifur = True Then
                        ' An empty row separates the item lines from the tax summary lines.
                        dtDummy.Rows.Add()
                        For j As Integer = 0 To i
                            dtDummy.Rows.Add("", Att(j), "", "", "", "", "", "", "")
                        Next
                    End If
                ElseIf BillAtt = "MRP Detailed" Then
                    For Each DR As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(DR.Cells(0).Value) Then
                            Dim FreeItem As String = ""
                            If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                            ' The row amount is grossed up by the discount plus its tax, giving an
                            ' MRP-style line total. E.g. amount 500, discount 20 and rate 5% give
                            ' 500 + 20 × 105 / 100 = 521, and with quantity 2 the unit price
                            ' printed is 260.50.
                            Dim TotAmount As Double = Val(DR.Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(DR.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(DR.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, DR.Cells(6).Value.ToString, DR.Cells(7).Value.ToString, FormatNumber(TotAmount / Val(DR.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD), DR.Cells(11).Value.ToString, DR.Cells(13).Value.ToString, DR.Cells(14).Value.ToString, FormatNumber(TotAmount, SRD), DR.Cells(5).Value.ToString)
                            SlNo += 1
                            ' Dis collects the same grossed-up discount, 21 in the example above,
                            ' so the printed total at 495 can add it back to the footer total.
                            Dis += Val(DR.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(DR.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                        End If
                    Next
                Else
                    ' The default row layout is used by Maximum, Minimum, the COT layouts, No
                    ' VAT-Max, Maximum L.Scape and any unlisted BillAtt. It ends with column 10.
                    For Each DR As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(DR.Cells(0).Value) Then
                            Dim FreeItem As String = ""
                            If DR.Cells(20).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                            dtDummy.Rows.Add(SlNo, FreeItem & DR.Cells(2).Value.ToString & vbTab & DR.Cells(3).Value.ToString, DR.Cells(6).Value.ToString, DR.Cells(7).Value.ToString, DR.Cells(8).Value.ToString, DR.Cells(11).Value.ToString, DR.Cells(13).Value.ToString, DR.Cells(14).Value.ToString, DR.Cells(17).Value.ToString, DR.Cells(5).Value.ToString, DR.Cells(10).Value.ToString)
                            SlNo += 1
                        End If
                    Next
                End If
                ' Every non-GST layout except Detailed Max gets the tax summary appended here,
                ' whenever VAT bifurcation is on.
                If VATBifur = True And BillAtt <> "Detailed Max" Then
                    dtDummy.Rows.Add()
                    For j As Integer = 0 To i
                        dtDummy.Rows.Add("", Att(j), "", "", "", "", "", "", "")
                    Next
                End If
                ' The report class is chosen by exact BillAtt text, and any name not listed,
                ' including Maximum, gets crprintbillMore.
                If BillAtt = "Roll Small" Then
                    rptD = New crprintbillRoll
                ElseIf BillAtt = "Roll Tiny" Then
                    rptD = New crprintbillRollTiny
                ElseIf BillAtt = "Minimum" Then
                    rptD = New crprintbillLess
                ElseIf BillAtt = "No VAT-Max" Then
                    rptD = New crprintCashbillMore
                ElseIf BillAtt = "Maximum L.Scape" Then
                    rptD = New CrprintbillMoreLand
                ElseIf BillAtt = "COT Small" Then
                    rptD = New CrPrintBillCOTSmall
                ElseIf BillAtt = "COT Tiny" Then
                    rptD = New CrPrintBillCOTTiny
                ElseIf BillAtt = "MRP Max" Then
                    rptD = New crprintbillMRP
                ElseIf BillAtt = "MRP Detailed" Then
                    rptD = New crprintbillDetail
                ElseIf BillAtt = "Detailed Max" Then
                    rptD = New crprintbillNetAmount
                Else
                    rptD = New crprintbillMore
                End If

                ' The Field* columns must exist on the table before binding, because the chosen
                ' report reads them by name.
                rptD.SetDataSource(dtDummy)

                rptD.SetParameterValue("line1", line1)
                rptD.SetParameterValue("line2", line2)
                rptD.SetParameterValue("line3", line3)
                rptD.SetParameterValue("line4", line4)
                rptD.SetParameterValue("line5", line5)
                rptD.SetParameterValue("cur", cur)
                rptD.SetParameterValue("GstVat", strGstVat)
                rptD.SetParameterValue("TinType", lblTIN.Text.Trim)
                rptD.SetParameterValue("billtype", cmbHeader.Text)
                rptD.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMM yyyy hh:mm:ss tt"))
                rptD.SetParameterValue("billno", "Est. No. : " & lblbillno.Text.Trim)
                ' The raw bill number goes in separately from the labelled "Est. No." text, under
                ' the BillBarNo parameter.
                rptD.SetParameterValue("BillBarNo", lblbillno.Text)
                rptD.SetParameterValue("patname", cmbname.Text.Trim)
                rptD.SetParameterValue("StateCode", cmbPOS.Text.Trim)
                rptD.SetParameterValue("DistCust", "Customer")
                rptD.SetParameterValue("CashPaidCur", "")
                rptD.SetParameterValue("AmountPaid", "")
                rptD.SetParameterValue("BankPaidCur", "")
                rptD.SetParameterValue("BankPaid", "")
                rptD.SetParameterValue("AmountDueCur", "")
                rptD.SetParameterValue("AmountDue", "")
                rptD.SetParameterValue("Discount", "0.00")
                rptD.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
                rptD.SetParameterValue("terms", strFooter)
                rptD.SetParameterValue("Signature", Sign)
                rptD.SetParameterValue("TIN", txtTIN.Text.Trim)
                ' The referrer line is printed only when a name was chosen in cmbdc, so otherwise
                ' the report shows no empty "Referred By" label.
                If cmbdc.Text.Trim <> "" Then
                    rptD.SetParameterValue("doc", "Referred By : " & cmbdc.Text.Trim)
                Else
                    rptD.SetParameterValue("doc", "")
                End If
                rptD.SetParameterValue("ph", txtcontact.Text)
                rptD.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
                rptD.SetParameterValue("UserName", UserName)

                ' Compact layouts blank the rate, tax and discount totals. The Maximum family
                ' reads them from the footer's first row, and only that branch sets TotalAmount,
                ' from footer cell 12.
                If (BillAtt = "Minimum" Or BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Or BillAtt = "COT Small" Or _
                    BillAtt = "COT Tiny") Then
                    rptD.SetParameterValue("TotalRate", "")
                    rptD.SetParameterValue("TotalVAT", "")
                    rptD.SetParameterValue("TotalDisc", "")
                ElseIf (BillAtt = "Maximum" Or BillAtt = "Maximum L.Scape" Or BillAtt = "MRP Max" Or BillAtt = "Detailed Max") Then
                    rptD.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    rptD.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    rptD.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    rptD.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                    rptD.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
                ElseIf BillAtt = "MRP Max" Then
                    rptD.SetParameterValue("TotalRate", "")
                    rptD.SetParameterValue("TotalDisc", "")
                    rptD.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    rptD.SetParameterValue("TotalQty", "")
                ElseIf BillAtt = "MRP Detailed" Then
                    rptD.SetParameterValue("TotalDisc", FormatNumber(Dis, SRD))
                    rptD.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    rptD.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                Else
                    rptD.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    rptD.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    rptD.SetParameterValue("TotalVAT", "")
                    rptD.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                End If

                ' For MRP Detailed, the footer total plus Dis matches the grossed-up row amounts
                ' printed above; every other layout passes the footer total unchanged.
                If BillAtt = "MRP Detailed" Then
                    rptD.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Dis, SRD))
                Else
                    rptD.SetParameterValue("total", footer.Rows(0).Cells(17).Value)
                End If
                rptD.SetParameterValue("GrdTotal", lblGrdTotal.Text)
                rptD.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
                ' The header text is lower-cased into the closing sentence, e.g. "ESTIMATE" gives
                ' "This is a computer generated estimate."
                rptD.SetParameterValue("ThisIsA", "This is a computer generated " & LCase(cmbHeader.Text.Trim) & ".")

                ' The same paper-size mapping as the GST path applies: A6 is the C6 envelope, and
                ' unknown names keep the report's own setting.
                If BillSize = "A4" Then
                    rptD.PrintOptions.PaperSize = PaperSize.PaperA4
                ElseIf BillSize = "A5" Then
                    rptD.PrintOptions.PaperSize = PaperSize.PaperA5
                ElseIf BillSize = "A6" Then
                    rptD.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
                ElseIf BillSize = "B5" Then
                    rptD.PrintOptions.PaperSize = PaperSize.PaperB5
                ElseIf BillSize = "Default" Then
                    rptD.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
                End If
                If Type = 1 Then
                    If Preview = "No" Then
                        rptD.PrintToPrinter(1, False, 0, rptD.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
                    Else
                        PrintBill.crvbill.ReportSource = rptD
                        ' Only the landscape layout is zoomed out in the preview; the others open
                        ' at the viewer's default zoom.
                        If BillAtt = "Maximum L.Scape" Then PrintBill.crvbill.Zoom(75)
                        PrintBill.ShowDialog()
                        PrintBill.Dispose()
                    End If
                Else
                    With FolderExport
                        ' The dialog text and the file-name prefix both follow cmbHeader, so a
                        ' quotation exports as e.g. QUOTATION_15_<customer>.pdf with the same
                        ' character stripping as the invoice path.
                        If cmbHeader.Text = "ESTIMATE" Then
                            .Description = "Browse the Target location and press OK to export the Estimate."
                        Else
                            .Description = "Browse the Target location and press OK to export the Quotation."
                        End If
                        If .ShowDialog = DialogResult.OK Then
                            rptD.ExportToDisk(ExportFormatType.PortableDocFormat, .SelectedPath & "\" & cmbHeader.Text.Trim & "_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                        End If
                    End With
                End If
                rptD.Close()
                rptD.Dispose()
            End If
        End If
        Finally
            ' Runs on every path out of the Try, including exceptions raised while building or
            ' printing the report.
            conMain.Close()
        End Try
    End Sub

End Class
