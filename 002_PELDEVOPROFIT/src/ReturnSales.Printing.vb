' Builds and outputs the credit note for a sales return from the rows of dgbill, the first row of
' footer and the form's customer fields. printer first reads layout settings from the first
' FORMATPRINT row and then branches on the Attributes value. The GST layouts fill a 16-column
' table for a GST invoice report. Roll Max and Roll COT hand header values to PrintDocumentBill.
' Every other layout fills a 12-column table, which can be followed by per-rate tax lines queried
' from RETURNSALESITEMS. The chosen Crystal report gets the table plus header, party and total
' parameters and is then printed directly or shown in the PrintBill viewer.
Imports PELDEVO_PROFIT.PublicModule
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Text.RegularExpressions

Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and reads everything from form controls and shared values; dgbill and
    ''' footer must already be filled, because footer.Rows(0) is read without any check.
    ''' </summary>
    Private Sub printer()
        ' These hold the per-row tax parts and four running totals for the GST layouts; Double
        ' locals start at 0, so the totals need no reset.
        Dim TotcGSTi, TotcgstS, TotSGSTi, TotCGSTC, TotalTax, RedeemAmt As Double
        Dim dt As New DataTable
        Dim BCon As New SqlConnection
        ' b sums the tax-inclusive discount that the MRP Detailed layout adds back; s is the
        ' serial number written into each item row, starting at 1.
        Dim b As Double = 0
        Dim s As Integer = 1
        Dim Val6, Val8 As String
        Dim cmd4 As SqlCommand
        Dim crpt As ReportDocument = Nothing
        Dim rs3 As SqlDataReader
        ' Str holds the per-rate bifurcation lines and h is its next free index; its 101 slots fit
        ' 25 rate groups of four lines or 33 groups of three.
        Dim Str(100) As String, h As Integer = 0
        Dim headerline1, headerline2, headerline3, headerline4, headerline5, psize As String
        RedeemAmt = 0
        ' Connects to the SQLEXPRESS instance on ServerName and the DBName database with SQL
        ' Server authentication; Open runs before the Try, so a failed connection throws out of
        ' printer without reaching the Finally block.
        BCon.ConnectionString = "Server=(" & ServerName & ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        BCon.Open()
        Try
        cmd4 = BCon.CreateCommand
        ' Only the first FORMATPRINT row is read, so that row alone sets the layout; on an empty
        ' table Read returns False and the field read that follows throws.
        cmd4.CommandText = "SELECT * FROM FORMATPRINT"
        rs3 = cmd4.ExecuteReader
        cmd4.Dispose()
        rs3.Read()
        ' Header lines are used only when HeaderInvoice is 1; otherwise all five header parameters
        ' receive empty strings.
        If rs3("HeaderInvoice") = 1 Then
            headerline1 = rs3("H1").ToString
            headerline2 = rs3("H2").ToString
            headerline3 = rs3("H3").ToString
            headerline4 = rs3("H4").ToString
            headerline5 = rs3("H5").ToString
        Else
            headerline1 = ""
            headerline2 = ""
            headerline3 = ""
            headerline4 = ""
            headerline5 = ""
        End If
        ' BillAtt is not a local, so the chosen layout name stays set after printer returns; Val6,
        ' psize and Val8 feed the Signature parameter, the paper size and the print-or-preview
        ' choice at the end.
        BillAtt = rs3("Attributes").ToString
        Val6 = rs3("Signature").ToString
        psize = rs3("BillSize").ToString
        Val8 = rs3("PrintPreview").ToString
        ' The reader is closed before any later command runs on BCon, because a connection allows
        ' only one open reader unless MARS is enabled.
        rs3.Close()
        ' The three GST layouts use their own 16-column table (Col0 to Col15) and their own report
        ' classes; every other layout goes to the Else branch.
        If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Or BillAtt = "GST MRP Max" Then
            With dt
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
            ' Rows whose first cell is Nothing, such as the grid's empty new-entry row, are
            ' skipped and do not use up a serial number.
            For Each dr As DataGridViewRow In dgbill.Rows
                If Not IsNothing(dr.Cells(0).Value) Then
                    Dim FreeStr As String = ""
                    ' Cell 20 marks free items; the marker prefixes the description on a line of
                    ' its own.
                    If dr.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                    Dim IGST, CGST, SGST, CESS, cGSTi, cGSTC As Double
                    ' Inter-state returns take cells 13 and 14 whole as IGST and CESS, while
                    ' intra-state returns halve them. For example, cells of 18.00 and 9.00 give
                    ' CGST and cGSTi 9, SGST and cGSTC 4.5, and IGST and CESS 0.
                    If chkInterState.Checked Then
                        ' CDbl throws on an empty or non-numeric cell, whereas the intra-state
                        ' branch uses Val, which yields 0 for such text.
                        IGST = CDbl(dr.Cells(13).Value.ToString.Replace(",", ""))
                        CESS = CDbl(dr.Cells(14).Value.ToString.Replace(",", ""))
                        CGST = 0
                        SGST = 0
                        cGSTi = 0
                        cGSTC = 0
                    Else
                        IGST = 0
                        CESS = 0
                        CGST = Val(dr.Cells(13).Value.ToString.Replace(",", "")) / 2
                        SGST = Val(dr.Cells(14).Value.ToString.Replace(",", "")) / 2
                        cGSTi = Val(dr.Cells(13).Value.ToString.Replace(",", "")) / 2
                        cGSTC = Val(dr.Cells(14).Value.ToString.Replace(",", "")) / 2
                    End If
                    ' Cells 15 and 16 are converted implicitly from string to Double; each row
                    ' overwrites them, so only the current row's values reach its table row and
                    ' TotSGSTi.
                    TotalTax = dr.Cells(15).Value.ToString.Replace(",", "")
                    RedeemAmt = dr.Cells(16).Value.ToString.Replace(",", "")
                    ' Commas are stripped from every amount, including FormatNumber output rounded
                    ' to SRD decimals, so the report receives plain numeric strings; Col5 is the
                    ' product of cells 6 and 8.
                    If BillAtt = "GST Maximum" Then
                        dt.Rows.Add(s, FreeStr + dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(6).Value.ToString.Replace(",", ""), dr.Cells(8).Value.ToString.Replace(",", ""), Val(dr.Cells(6).Value.ToString.Replace(",", "")) * Val(dr.Cells(8).Value.ToString.Replace(",", "")), dr.Cells(11).Value.ToString.Replace(",", ""), dr.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), FormatNumber(CESS, SRD).ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), FormatNumber(cGSTi, SRD).ToString.Replace(",", ""), FormatNumber(cGSTC, SRD).ToString.Replace(",", ""), dr.Cells(17).Value.ToString.Replace(",", ""), dr.Cells(7).Value.ToString.Replace(",", ""))
                    ElseIf BillAtt = "Cess Maximum" Then
                        If chkInterState.Checked Then
                            ' Inter-state Cess Maximum rows leave Col10 and Col11 blank and put
                            ' the cell 15 and cell 16 values into Col12 and Col13.
                            dt.Rows.Add(s, FreeStr + dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(6).Value.ToString.Replace(",", ""), dr.Cells(8).Value.ToString.Replace(",", ""), Val(dr.Cells(6).Value.ToString.Replace(",", "")) * Val(dr.Cells(8).Value.ToString.Replace(",", "")), dr.Cells(11).Value.ToString.Replace(",", ""), dr.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), FormatNumber(CESS, SRD).ToString.Replace(",", ""), "", "", FormatNumber(TotalTax, SRD).ToString.Replace(",", ""), FormatNumber(RedeemAmt, SRD).ToString.Replace(",", ""), dr.Cells(17).Value.ToString.Replace(",", ""), dr.Cells(7).Value.ToString.Replace(",", ""))
                        Else
                            ' Intra-state Cess Maximum puts CGST, SGST, cGSTi and cGSTC into Col8
                            ' to Col11, ahead of the cell 15 and 16 values.
                            dt.Rows.Add(s, FreeStr + dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(6).Value.ToString.Replace(",", ""), dr.Cells(8).Value.ToString.Replace(",", ""), Val(dr.Cells(6).Value.ToString.Replace(",", "")) * Val(dr.Cells(8).Value.ToString.Replace(",", "")), dr.Cells(11).Value.ToString.Replace(",", ""), dr.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), FormatNumber(cGSTi, SRD).ToString.Replace(",", ""), FormatNumber(cGSTC, SRD).ToString.Replace(",", ""), FormatNumber(TotalTax, SRD).ToString.Replace(",", ""), FormatNumber(RedeemAmt, SRD).ToString.Replace(",", ""), dr.Cells(17).Value.ToString.Replace(",", ""), dr.Cells(7).Value.ToString.Replace(",", ""))
                        End If
                    Else
                        ' GST MRP Max puts cell 9 in Col5, moves the product of cells 6 and 8 to
                        ' Col6 and leaves out cGSTi, which keeps the row at 16 values.
                        dt.Rows.Add(s, FreeStr + dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(6).Value.ToString.Replace(",", ""), dr.Cells(8).Value.ToString.Replace(",", ""), dr.Cells(9).Value.ToString.Replace(",", ""), Val(dr.Cells(6).Value.ToString.Replace(",", "")) * Val(dr.Cells(8).Value.ToString.Replace(",", "")), dr.Cells(11).Value.ToString.Replace(",", ""), dr.Cells(12).Value.ToString.Replace(",", ""), FormatNumber(IGST, SRD).ToString.Replace(",", ""), FormatNumber(CESS, SRD).ToString.Replace(",", ""), FormatNumber(CGST, SRD).ToString.Replace(",", ""), FormatNumber(SGST, SRD).ToString.Replace(",", ""), FormatNumber(cGSTC, SRD).ToString.Replace(",", ""), dr.Cells(17).Value.ToString.Replace(",", ""), dr.Cells(7).Value.ToString.Replace(",", ""))
                    End If
                    s = s + 1
                    ' TotcGSTi sums CESS, TotcgstS sums SGST, TotCGSTC sums cGSTC and TotSGSTi
                    ' sums the cell 16 value; in the intra-state example a row adds 4.5 to both
                    ' TotcgstS and TotCGSTC.
                    TotcGSTi += Val(CESS)
                    TotcgstS += Val(SGST)
                    TotCGSTC += Val(cGSTC)
                    TotSGSTi += Val(RedeemAmt)
                End If
            Next
            ' GST Maximum and Cess Maximum share crPrintInvoiceGST; only GST MRP Max reaches
            ' crPrintInvoiceMRPGST.
            If BillAtt = "GST Maximum" Or BillAtt = "Cess Maximum" Then
                crpt = New crPrintInvoiceGST
            Else
                crpt = New crPrintInvoiceMRPGST
            End If
            ' The table is bound first and the named parameters are set afterwards; each name
            ' passed must exist in the report class.
            crpt.SetDataSource(dt)
            crpt.SetParameterValue("line1", headerline1)
            crpt.SetParameterValue("line2", headerline2)
            crpt.SetParameterValue("line3", headerline3)
            crpt.SetParameterValue("line4", headerline4)
            crpt.SetParameterValue("line5", headerline5)
            crpt.SetParameterValue("cur", cur)
            crpt.SetParameterValue("TinType", lblTIN.Text.Trim)
            crpt.SetParameterValue("billtype", lblhead.Text.Trim)
            crpt.SetParameterValue("billno", "Entry Number : " & lblbillno.Text)
            ' The GST invoice shows the full month name and a 12-hour time with AM/PM.
            crpt.SetParameterValue("dateandtime", "Time : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
            crpt.SetParameterValue("patname", cmbname.Text.Trim)
            crpt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
            crpt.SetParameterValue("DistCust", "Customer")
            ' Payment fields are left blank on the GST invoice; only the non-GST layouts fill in
            ' cash and bank amounts.
            crpt.SetParameterValue("CashPaidCur", "")
            crpt.SetParameterValue("AmountPaid", "")
            crpt.SetParameterValue("BankPaidCur", "")
            crpt.SetParameterValue("BankPaid", "")
            crpt.SetParameterValue("AmountDueCur", "")
            crpt.SetParameterValue("AmountDue", "")
            crpt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
            crpt.SetParameterValue("terms", "")
            crpt.SetParameterValue("Signature", Val6)
            crpt.SetParameterValue("TIN", txtTIN.Text.Trim)
            crpt.SetParameterValue("ph", txtcontact.Text)
            crpt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
            crpt.SetParameterValue("UserName", UserName)
            ' GST Maximum and GST MRP Max label the three total slots IGST, CGST and SGST and fill
            ' them with TotcGSTi, TotcgstS and TotCGSTC in that order.
            If BillAtt = "GST Maximum" Or BillAtt = "GST MRP Max" Then
                crpt.SetParameterValue("strIGST", "IGST")
                crpt.SetParameterValue("strCGST", "CGST")
                crpt.SetParameterValue("strSGST", "SGST")
                crpt.SetParameterValue("totIGST", TotcGSTi)
                crpt.SetParameterValue("totCGST", TotcgstS)
                crpt.SetParameterValue("totSGST", TotCGSTC)
                crpt.SetParameterValue("TaxAmountGSTCess", "GST")
            Else
                ' Cess Maximum relabels the slots by state type. Inter-state shows IGST and Cess
                ' with the middle slot blank; intra-state shows CGST, SGST and Cess. The Cess slot
                ' takes TotSGSTi in both cases.
                If chkInterState.Checked = True Then
                    crpt.SetParameterValue("strIGST", "IGST")
                    crpt.SetParameterValue("strCGST", "")
                    crpt.SetParameterValue("strSGST", "Cess")
                    crpt.SetParameterValue("totIGST", TotcGSTi)
                    crpt.SetParameterValue("totCGST", "")
                    crpt.SetParameterValue("totSGST", TotSGSTi)
                Else
                    crpt.SetParameterValue("strIGST", "CGST")
                    crpt.SetParameterValue("strCGST", "SGST")
                    crpt.SetParameterValue("strSGST", "Cess")
                    crpt.SetParameterValue("totIGST", TotcgstS)
                    crpt.SetParameterValue("totCGST", TotCGSTC)
                    crpt.SetParameterValue("totSGST", TotSGSTi)
                End If
                crpt.SetParameterValue("TaxAmountGSTCess", "GST+Cess")
            End If
            ' totGST adds all four accumulators, whichever labels were shown.
            crpt.SetParameterValue("totGST", FormatNumber(TotcGSTi + TotcgstS + TotCGSTC + TotSGSTi, SRD))
            ' footer's first row is read at the same column indexes as dgbill; cells 6, 12 and 17
            ' feed TotalQty, TotBeforeTax and total.
            crpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            crpt.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD))
            crpt.SetParameterValue("TotBeforeTax", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
            crpt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
            ' Commas are removed so SpellNumber receives the grand total as a plain number string.
            crpt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
            crpt.SetParameterValue("ThisIsA", "This is a computer generated invoice.")
            ' A psize value other than the five listed leaves the report's designed paper size
            ' unchanged; A6 is mapped to the envelope C6 size.
            If psize = "A4" Then
                crpt.PrintOptions.PaperSize = PaperSize.PaperA4
            ElseIf psize = "A5" Then
                crpt.PrintOptions.PaperSize = PaperSize.PaperA5
            ElseIf psize = "A6" Then
                crpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
            ElseIf psize = "B5" Then
                crpt.PrintOptions.PaperSize = PaperSize.PaperB5
            ElseIf psize = "Default" Then
                crpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If
            ' Only the exact value No prints straight to the printer: one copy, uncollated,
            ' through the last page the format engine reports. Any other value opens the PrintBill
            ' preview.
            If Val8 = "No" Then
                crpt.PrintToPrinter(1, False, 0, crpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
            Else
                PrintBill.crvbill.ReportSource = crpt
                PrintBill.crvbill.Zoom(75)
                PrintBill.ShowDialog()
                ' PrintBill is a default form instance, so disposing it after the modal dialog
                ' closes makes the next access create a fresh form.
                PrintBill.Dispose()
            End If
        Else
            ' With VATBifur set, the per-rate summary lines are built before the table so they can
            ' be appended after the item rows.
            If VATBifur Then
                ' Groups the return's items by VATPercent, with Sales taken net of VAT and Cess;
                ' without wildcards in SRNum, LIKE matches only that exact number.
                cmd4.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM RETURNSALESITEMS WHERE ReturnSalesNumber LIKE @SRNum GROUP BY VATPercent"
                cmd4.Parameters.AddWithValue("@SRNum", SRNum & "")
                rs3 = cmd4.ExecuteReader
                cmd4.Dispose()
                While rs3.Read
                    ' Each rate group ends with a blank line. An intra-state 18% group with Sales
                    ' 1000 and VAT 180 gives S/R @ 18%, SGST @ 9% with 90, CGST @ 9% with 90 and a
                    ' blank, and h moves from 0 to 4.
                    If strGstVat = "VAT" Then
                        Str(h) = "S/R @ " & rs3("VATPercent") & "% : " & FormatNumber(rs3("Sales"), SRD)
                        Str(h + 1) = "VAT @ " & rs3("VATPercent") & "% : " & FormatNumber(rs3("VAT"), SRD)
                        Str(h + 2) = ""
                        h = h + 3
                    ElseIf chkIntraState.Checked Then
                        Str(h) = "S/R @ " & rs3("VATPercent") & "% : " & FormatNumber(rs3("Sales"), SRD)
                        Str(h + 1) = "SGST @ " & rs3("VATPercent") / 2 & "% : " & FormatNumber(rs3("VAT") / 2, SRD)
                        Str(h + 2) = "CGST @ " & rs3("VATPercent") / 2 & "% : " & FormatNumber(rs3("VAT") / 2, SRD)
                        Str(h + 3) = ""
                        h = h + 4
                    Else
                        Str(h) = "S/R @ " & rs3("VATPercent") & "% : " & FormatNumber(rs3("Sales"), SRD)
                        Str(h + 1) = "IGST @ " & rs3("VATPercent") & "% : " & FormatNumber(rs3("VAT"), SRD)
                        Str(h + 2) = ""
                        h = h + 3
                    End If
                End While
                rs3.Close()
            End If
            ' The connection is closed here because no further queries run; the Finally block
            ' closes it again, which does nothing on an already closed SqlConnection.
            BCon.Close()
            ' Roll Max and Roll COT skip Crystal Reports. The strBill fields are set first because
            ' PrintDocument.Print raises its page events before returning. crpt stays Nothing
            ' here, so the Finally block has no report to close.
            If BillAtt = "Roll Max" Or BillAtt = "Roll COT" Then
                strBillType = BillAtt
                strBillH1 = headerline1
                strBillH2 = headerline2
                strBillH3 = headerline3
                strBillH4 = headerline4
                strBillH5 = headerline5
                strBillH6 = lblhead.Text.Trim
                strBillFooter = ""
                strBillSize = psize
                PrintDocumentBill.Print()
            Else
                ' All remaining layouts share a 12-column table, Field0 to Field11; rows that pass
                ' fewer values leave the trailing fields as DBNull.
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
                ' Roll layouts pack rate, discount and VAT into the description cell as extra
                ' lines; the discount line appears only when cell 11 is non-zero.
                If BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Then
                    For Each dr1 As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(dr1.Cells(0).Value) Then
                            Dim FreeStr As String = ""
                            If dr1.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                            If Val(dr1.Cells(11).Value.ToString.Replace(",", "")) <> 0 Then
                                dt.Rows.Add(s, FreeStr & dr1.Cells(2).Value.ToString & vbTab & dr1.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & dr1.Cells(8).Value.ToString & vbCrLf & "Discount(" & cur & ") : " & dr1.Cells(11).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & dr1.Cells(13).Value.ToString & "% : " & dr1.Cells(14).Value.ToString, "", dr1.Cells(6).Value.ToString, dr1.Cells(7).Value.ToString, "", "", "", dr1.Cells(17).Value.ToString, dr1.Cells(5).Value.ToString)
                            Else
                                dt.Rows.Add(s, FreeStr & dr1.Cells(2).Value.ToString & vbTab & dr1.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & dr1.Cells(8).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & dr1.Cells(13).Value.ToString & "% : " & dr1.Cells(14).Value.ToString, "", dr1.Cells(6).Value.ToString, dr1.Cells(7).Value.ToString, "", "", "", dr1.Cells(17).Value.ToString, dr1.Cells(5).Value.ToString)
                            End If
                            s = s + 1
                        End If
                    Next
                ElseIf BillAtt = "MRP Max" Then
                    ' MRP Max places cell 9 in Field7, where the default layout places cell 14.
                    For Each dr As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(dr.Cells(0).Value) Then
                            Dim FreeStr As String = ""
                            If dr.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                            dt.Rows.Add(s, FreeStr & dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(6).Value.ToString, dr.Cells(7).Value.ToString, dr.Cells(8).Value.ToString, dr.Cells(11).Value.ToString, dr.Cells(13).Value.ToString, dr.Cells(9).Value.ToString, dr.Cells(17).Value.ToString, dr.Cells(5).Value.ToString)
                            s = s + 1
                        End If
                    Next
                ElseIf BillAtt = "Detailed Max" Then
                    ' Detailed Max differs from the default layout by putting cell 12 in Field7
                    ' and cell 14 in Field10, and it appends its own bifurcation rows inside this
                    ' branch.
                    For Each dr As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(dr.Cells(0).Value) Then
                            Dim FreeStr As String = ""
                            If dr.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                            dt.Rows.Add(s, FreeStr & dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(6).Value.ToString, dr.Cells(7).Value.ToString, dr.Cells(8).Value.ToString, dr.Cells(11).Value.ToString, dr.Cells(13).Value.ToString, dr.Cells(12).Value.ToString, dr.Cells(17).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(14).Value.ToString)
                            s = s + 1
                        End If
                    Next
                    If VATBifur Then
                        dt.Rows.Add()
                        ' The loop runs 0 To h, so h + 1 rows follow the blank separator row, each
                        ' with its line in Field1.
                        For i As Integer = 0 To h
                            dt.Rows.Add("", Str(i), "", "", "", "", "", "", "")
                        Next
                    End If
                ElseIf BillAtt = "MRP Detailed" Then
                    For Each dr As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(dr.Cells(0).Value) Then
                            Dim FreeStr As String = ""
                            If dr.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                            Dim TmpNetAmount As Double
                            ' The net amount adds cell 11 back, grossed up by the rate in cell 13.
                            ' Cell 17 of 500, cell 11 of 20 and cell 13 of 5 give 500 + 20 × 105 /
                            ' 100 = 521, and with 2 in cell 6 the per-unit column is 260.5 before
                            ' formatting.
                            TmpNetAmount = Val(dr.Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(dr.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(dr.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                            dt.Rows.Add(s, FreeStr & dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(6).Value.ToString, dr.Cells(7).Value.ToString, FormatNumber(TmpNetAmount / Val(dr.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD), dr.Cells(11).Value.ToString, dr.Cells(13).Value.ToString, dr.Cells(14).Value.ToString, FormatNumber(TmpNetAmount, SRD), dr.Cells(5).Value.ToString)
                            s = s + 1
                            ' b collects the same gross-up (21 in the example) so that TotalDisc
                            ' and the footer total below include it.
                            b += Val(dr.Cells(11).Value.ToString.Trim.Replace(",", "")) * (100 + Val(dr.Cells(13).Value.ToString.Trim.Replace(",", ""))) / 100
                        End If
                    Next
                Else
                    For Each dr As DataGridViewRow In dgbill.Rows
                        If Not IsNothing(dr.Cells(0).Value) Then
                            Dim FreeStr As String = ""
                            If dr.Cells(20).Value.ToString = "Free" Then FreeStr = "Free :" & vbCrLf
                            dt.Rows.Add(s, FreeStr & dr.Cells(2).Value.ToString & vbTab & dr.Cells(3).Value.ToString, dr.Cells(6).Value.ToString, dr.Cells(7).Value.ToString, dr.Cells(8).Value.ToString, dr.Cells(11).Value.ToString, dr.Cells(13).Value.ToString, dr.Cells(14).Value.ToString, dr.Cells(17).Value.ToString, dr.Cells(5).Value.ToString, dr.Cells(10).Value.ToString)
                            s = s + 1
                        End If
                    Next
                End If
                ' Detailed Max is excluded because its own branch has already appended the
                ' bifurcation rows; otherwise they would appear twice.
                If VATBifur And BillAtt <> "Detailed Max" Then
                    dt.Rows.Add()
                    For i As Integer = 0 To h
                        dt.Rows.Add("", Str(i), "", "", "", "", "", "", "")
                    Next
                End If
                ' Maps the layout name to a report class; Maximum and any unlisted name fall
                ' through to crprintbillMore.
                If BillAtt = "Roll Small" Then
                    crpt = New crprintbillRoll
                ElseIf BillAtt = "Roll Tiny" Then
                    crpt = New crprintbillRollTiny
                ElseIf BillAtt = "Minimum" Then
                    crpt = New crprintbillLess
                ElseIf BillAtt = "No VAT-Max" Then
                    crpt = New crprintCashbillMore
                ElseIf BillAtt = "Maximum L.Scape" Then
                    crpt = New CrprintbillMoreLand
                ElseIf BillAtt = "COT Small" Then
                    crpt = New CrPrintBillCOTSmall
                ElseIf BillAtt = "COT Tiny" Then
                    crpt = New CrPrintBillCOTTiny
                ElseIf BillAtt = "MRP Max" Then
                    crpt = New crprintbillMRP
                ElseIf BillAtt = "MRP Detailed" Then
                    crpt = New crprintbillDetail
                ElseIf BillAtt = "Detailed Max" Then
                    crpt = New crprintbillNetAmount
                Else
                    crpt = New crprintbillMore
                End If
                crpt.SetDataSource(dt)
                crpt.SetParameterValue("line1", headerline1)
                crpt.SetParameterValue("line2", headerline2)
                crpt.SetParameterValue("line3", headerline3)
                crpt.SetParameterValue("line4", headerline4)
                crpt.SetParameterValue("line5", headerline5)
                crpt.SetParameterValue("cur", cur)
                crpt.SetParameterValue("GstVat", strGstVat)
                crpt.SetParameterValue("TinType", lblTIN.Text.Trim)
                ' This path always titles the document CREDIT NOTE and shows the date without a
                ' time.
                crpt.SetParameterValue("billtype", "CREDIT NOTE")
                crpt.SetParameterValue("dateandtime", "Date : " & dtDate.Value.ToString("dd MMMM yyyy"))
                ' A referenced bill number, when one is entered, is appended to the entry number.
                If Not txtBillNumber.Text.Trim = "" Then
                    crpt.SetParameterValue("billno", "Entry Number : " & lblbillno.Text & "(Ref:" & txtBillNumber.Text.Trim & ")")
                Else
                    crpt.SetParameterValue("billno", "Entry Number : " & lblbillno.Text)
                End If
                ' BillBarNo receives the bare entry number without the prefix.
                crpt.SetParameterValue("BillBarNo", lblbillno.Text)
                crpt.SetParameterValue("patname", cmbname.Text.Trim)
                crpt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
                crpt.SetParameterValue("DistCust", "Customer")
                crpt.SetParameterValue("CashPaidCur", "Cash(" & cur & ") :")
                ' Cash and bank amounts go through Val and FormatNumber, so blank or non-numeric
                ' text prints as zero.
                crpt.SetParameterValue("AmountPaid", FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD))
                crpt.SetParameterValue("BankPaidCur", "Bank(" & cur & ") :")
                crpt.SetParameterValue("BankPaid", FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD))
                crpt.SetParameterValue("AmountDueCur", "")
                crpt.SetParameterValue("AmountDue", "")
                crpt.SetParameterValue("Discount", FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD))
                crpt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
                crpt.SetParameterValue("terms", "")
                crpt.SetParameterValue("Signature", Val6)
                crpt.SetParameterValue("ph", txtcontact.Text)
                crpt.SetParameterValue("TIN", txtTIN.Text.Trim)
                crpt.SetParameterValue("doc", "")
                crpt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
                crpt.SetParameterValue("UserName", UserName)
                ' Compact layouts get empty total parameters; Maximum, Maximum L.Scape, MRP Max
                ' and Detailed Max get footer cells 8, 11, 14, 6 and 12.
                If BillAtt = "Minimum" Or BillAtt = "Roll Small" Or BillAtt = "Roll Tiny" Or BillAtt = "COT Small" Or BillAtt = "COT Tiny" Then
                    crpt.SetParameterValue("TotalRate", "")
                    crpt.SetParameterValue("TotalVAT", "")
                    crpt.SetParameterValue("TotalDisc", "")
                ElseIf BillAtt = "Maximum" Or BillAtt = "Maximum L.Scape" Or BillAtt = "MRP Max" Or BillAtt = "Detailed Max" Then
                    crpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    crpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    crpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    crpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                    crpt.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD))
                ElseIf BillAtt = "MRP Max" Then
                    crpt.SetParameterValue("TotalRate", "")
                    crpt.SetParameterValue("TotalDisc", "")
                    crpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    crpt.SetParameterValue("TotalQty", "")
                ElseIf BillAtt = "MRP Detailed" Then
                    ' MRP Detailed reports b as its discount total and sets no TotalRate in this
                    ' branch.
                    crpt.SetParameterValue("TotalDisc", FormatNumber(b, SRD))
                    crpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(14).Value)
                    crpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                Else
                    crpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
                    crpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(11).Value)
                    crpt.SetParameterValue("TotalVAT", "")
                    crpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
                End If
                ' Only MRP Detailed adds b back into the footer total, matching the gross-up
                ' inside its rows; the other layouts pass footer cell 17 unchanged.
                If BillAtt = "MRP Detailed" Then
                    crpt.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + b, SRD))
                Else
                    crpt.SetParameterValue("total", footer.Rows(0).Cells(17).Value)
                End If
                crpt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
                crpt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
                crpt.SetParameterValue("ThisIsA", "This is a computer generated credit note.")
                If psize = "A4" Then
                    crpt.PrintOptions.PaperSize = PaperSize.PaperA4
                ElseIf psize = "A5" Then
                    crpt.PrintOptions.PaperSize = PaperSize.PaperA5
                ElseIf psize = "A6" Then
                    crpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
                ElseIf psize = "B5" Then
                    crpt.PrintOptions.PaperSize = PaperSize.PaperB5
                ElseIf psize = "Default" Then
                    crpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
                End If
                ' Uses the same direct-print or preview rule as the GST path; here only the
                ' landscape layout is zoomed to 75 percent.
                If Val8 = "No" Then
                    crpt.PrintToPrinter(1, False, 0, crpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
                Else
                    PrintBill.crvbill.ReportSource = crpt
                    If BillAtt = "Maximum L.Scape" Then
                        PrintBill.crvbill.Zoom(75)
                    End If
                    PrintBill.ShowDialog()
                    PrintBill.Dispose()
                End If
            End If
        End If
        Finally
            ' Runs on every path inside the Try, exceptions included. The report is closed and
            ' disposed only if one was created, and then the connection is closed.
            If crpt IsNot Nothing Then
                crpt.Close()
                crpt.Dispose()
            End If
            BCon.Close()
        End Try
    End Sub
End Class
