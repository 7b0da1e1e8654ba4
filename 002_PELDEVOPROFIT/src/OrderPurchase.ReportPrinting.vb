' Builds a purchase order from the entry on the form and either prints it, previews it or saves it
' as a PDF. printer first reads the layout and header settings from the first FORMATPRINT row. It
' can also total the order's items by tax rate from PURCHASEORDERITEMS. It then copies the rows of
' dgbill into a twelve-column DataTable, laid out for the chosen format. The "Roll Max" layout
' leaves early through PrintDocumentBill; every other layout gets a Crystal report whose
' parameters come from form controls and the footer grid. The connection is closed before any grid
' or report work starts.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Type 1 sends the order to the printer or the preview window, and any other value exports it
    ''' as a PDF. Type also decides whether the header lines honour the HeaderInvoice setting.
    ''' </summary>
    Private Sub printer(ByVal Type As Integer)
        Dim dtTbl As New DataTable
        Dim Con As New SqlConnection
        Dim i As Integer = 1
        Dim BillH1, BillH2, BillH3, BillH4, BillH5, Form, FormAtr, Sign, Size, Prev As String
        Dim cmd As SqlCommand
        Dim rptDocument As ReportDocument
        Dim dtr As SqlDataReader
        Dim Signature As String
        Dim BillHead As String
        ' Holds the text lines of the tax summary. CntPer is the next free slot and grows by three
        ' or four for each tax rate read.
        Dim TotPer(100) As String
        Dim CntPer As Integer = 0


        Con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        Try
        Con.Open()
        '--------------------------Taking Last Bill Form---------------------------------

        cmd = Con.CreateCommand
        ' Only the first row returned is read, so that row alone decides the layout, the header
        ' lines, the signature, the paper size and the preview choice.
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        dtr = cmd.ExecuteReader
        cmd.Dispose()
        dtr.Read()
        ' When printing, the five header lines come from the table only if HeaderInvoice is 1 and
        ' are blank otherwise. An export takes the header lines from the table in every case.
        If Type = 1 Then
            If dtr("HeaderInvoice") = 1 Then
                BillH1 = dtr("H1").ToString
                BillH2 = dtr("H2").ToString
                BillH3 = dtr("H3").ToString
                BillH4 = dtr("H4").ToString
                BillH5 = dtr("H5").ToString
            Else
                BillH1 = ""
                BillH2 = ""
                BillH3 = ""
                BillH4 = ""
                BillH5 = ""
            End If
        Else
            BillH1 = dtr("H1").ToString
            BillH2 = dtr("H2").ToString
            BillH3 = dtr("H3").ToString
            BillH4 = dtr("H4").ToString
            BillH5 = dtr("H5").ToString
        End If
        FormAtr = dtr("Attributes").ToString
        ' The stored name "MRP Max" is turned into "Maximum" here, so every later layout test sees
        ' it as "Maximum".
        If FormAtr = "MRP Max" Then FormAtr = "Maximum"
        Sign = dtr("Signature").ToString
        Size = dtr("BillSize").ToString
        Prev = dtr("PrintPreview").ToString
        ' The reader must be closed before cmd runs a second query on the same connection.
        dtr.Close()
        If VATBifur = True Then
            ' Sales is the item amount less VAT and cess, summed for each distinct VATPercent, so
            ' each rate yields one summary group.
            cmd.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM PURCHASEORDERITEMS WHERE PONumber LIKE @PONum GROUP BY VATPercent"
            ' If PONum is Nothing, an empty string is sent instead, so the parameter still carries
            ' a value.
            cmd.Parameters.AddWithValue("@PONum", If(PONum, ""))
            dtr = cmd.ExecuteReader
            cmd.Dispose()
            While dtr.Read
                If strGstVat = "VAT" Then
                    TotPer(CntPer) = "PURCHASE @ " & dtr("VATPercent") & "% : " & FormatNumber(dtr("Sales"), PRD)
                    TotPer(CntPer + 1) = "VAT @ " & dtr("VATPercent") & "% : " & FormatNumber(dtr("VAT"), PRD)
                    TotPer(CntPer + 2) = ""
                    CntPer = CntPer + 3
                Else
                    ' For intra-state GST the rate and the tax are split evenly between SGST and
                    ' CGST. For example, VATPercent 18 with VAT 90 gives "SGST @ 9% : 45.00" and
                    ' "CGST @ 9% : 45.00", when PRD is 2. Each group ends with an empty line that
                    ' acts as a spacer.
                    If chkIntraState.Checked = True Then
                        TotPer(CntPer) = "PURCHASE @ " & dtr("VATPercent") & "% : " & FormatNumber(dtr("Sales"), PRD)
                        TotPer(CntPer + 1) = "SGST @ " & dtr("VATPercent") / 2 & "% : " & FormatNumber(dtr("VAT") / 2, PRD)
                        TotPer(CntPer + 2) = "CGST @ " & dtr("VATPercent") / 2 & "% : " & FormatNumber(dtr("VAT") / 2, PRD)
                        TotPer(CntPer + 3) = ""
                        CntPer = CntPer + 4
                    Else
                        TotPer(CntPer) = "PURCHASE @ " & dtr("VATPercent") & "% : " & FormatNumber(dtr("Sales"), PRD)
                        TotPer(CntPer + 1) = "IGST @ " & dtr("VATPercent") & "% : " & FormatNumber(dtr("VAT"), PRD)
                        TotPer(CntPer + 2) = ""
                        CntPer = CntPer + 3
                    End If
                End If
            End While
            dtr.Close()
        End If


        Finally
            ' This runs whether or not a query failed. It releases the reader and the connection,
            ' but with no Catch, any exception still reaches the caller.
            If dtr IsNot Nothing AndAlso Not dtr.IsClosed Then dtr.Close()
            Con.Close()
        End Try


        ' The "Roll Max" layout skips the DataTable and the Crystal report. It copies the headers,
        ' the lblhead text and the paper size into the strBill fields, then prints through
        ' PrintDocumentBill and exits.
        If FormAtr = "Roll Max" Then
            strBillType = FormAtr
            strBillH1 = BillH1
            strBillH2 = BillH2
            strBillH3 = BillH3
            strBillH4 = BillH4
            strBillH5 = BillH5
            strBillH6 = lblhead.Text.Trim
            strBillFooter = ""
            strBillSize = Size
            PrintDocumentBill.Print()
            Exit Sub
        End If
        '------------------------Adding Coloumns-----------------------------
        With dtTbl
            ' The report reads its columns by position, Field0 to Field11. Rows.Add fills them
            ' from left to right and leaves any column it is not given empty.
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

        ' A row whose first cell is Nothing is skipped, so the line number i counts only rows that
        ' are printed. A cell 20 value of "Free" adds a "Free :" line before the item text.
        If FormAtr = "Roll Small" Or FormAtr = "Roll Tiny" Then
            For Each Row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(Row.Cells(0).Value) Then
                    Dim Free As String = ""
                    If Row.Cells(20).Value.ToString = "Free" Then Free = "Free :" & vbNewLine
                    ' The discount line appears only when cell 12, with its commas removed, is not
                    ' zero. Val returns 0 for empty text, so a blank discount also leaves the line
                    ' out.
                    If Not Val(Row.Cells(12).Value.ToString.Replace(",", "")) = 0 Then

                        dtTbl.Rows.Add(i, Free & Row.Cells(2).Value.ToString & vbTab & Row.Cells(3).Value.ToString & vbNewLine & "Rate(" & cr & ") : " & Row.Cells(8).Value.ToString _
                                    & vbNewLine & "Discount(" & cr & ") : " & Row.Cells(12).Value.ToString & vbNewLine & "Tax(" & cr & ") @ " & Row.Cells(14).Value.ToString & "% : " & Row.Cells(15).Value.ToString _
                                    , "", Row.Cells(6).Value.ToString, Row.Cells(7).Value.ToString, "", "", "", Row.Cells(18).Value.ToString, Row.Cells(5).Value.ToString)
                    Else
                        dtTbl.Rows.Add(i, Free & Row.Cells(2).Value.ToString & vbTab & Row.Cells(3).Value.ToString & vbNewLine & "Rate(" & cr & ") : " & Row.Cells(8).Value.ToString _
                                    & vbNewLine & "Tax(" & cr & ") @ " & Row.Cells(14).Value.ToString & "% : " & Row.Cells(15).Value.ToString _
                                    , "", Row.Cells(6).Value.ToString, Row.Cells(7).Value.ToString, "", "", "", Row.Cells(18).Value.ToString, Row.Cells(5).Value.ToString)
                    End If
                    i = i + 1
                End If
            Next
        ElseIf FormAtr = "MRP Detailed" Then
            For Each Row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(Row.Cells(0).Value) Then
                    Dim Free As String = ""
                    If Row.Cells(20).Value.ToString = "Free" Then Free = "Free :" & vbNewLine
                    ' Ttl adds the discount back onto the row amount. For example, an amount of
                    ' "1,000.00" and a discount of "50" give 1050. With a quantity of "10" in cell
                    ' 6, the unit figure printed is 105.00, when PRD is 2.
                    Dim Ttl As Double = Val(Row.Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(Row.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    dtTbl.Rows.Add(i, Free & Row.Cells(2).Value.ToString & vbTab & Row.Cells(3).Value.ToString _
                                            , Row.Cells(6).Value.ToString _
                                            , Row.Cells(7).Value.ToString, FormatNumber(Ttl / Val(Row.Cells(6).Value.ToString.Trim.Replace(",", "")), PRD), Row.Cells(12).Value.ToString, Row.Cells(14).Value.ToString, Row.Cells(15).Value.ToString _
                                            , FormatNumber(Ttl, PRD), Row.Cells(5).Value.ToString)
                    i = i + 1
                End If
            Next

        ElseIf FormAtr = "Detailed Max" Then
            For Each Row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(Row.Cells(0).Value) Then
                    Dim Free As String = ""
                    If Row.Cells(20).Value.ToString = "Free" Then Free = "Free :" & vbNewLine
                    ' This layout uses cell 13 where the other layouts use cell 15, and it has no
                    ' eleventh value.
                    dtTbl.Rows.Add(i, Free & Row.Cells(2).Value.ToString & vbTab & Row.Cells(3).Value.ToString _
                                    , Row.Cells(6).Value.ToString _
                                   , Row.Cells(7).Value.ToString, Row.Cells(8).Value.ToString, Row.Cells(12).Value.ToString, Row.Cells(14).Value.ToString, Row.Cells(13).Value.ToString _
                                   , Row.Cells(18).Value.ToString, Row.Cells(5).Value.ToString)
                    i = i + 1
                End If
            Next

        Else
            For Each Row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(Row.Cells(0).Value) Then
                    Dim Free As String = ""
                    If Row.Cells(20).Value.ToString = "Free" Then Free = "Free :" & vbNewLine
                    ' This is the default layout. It also passes cell 11, which fills Field10.
                    dtTbl.Rows.Add(i, Free & Row.Cells(2).Value.ToString & vbTab & Row.Cells(3).Value.ToString _
                                    , Row.Cells(6).Value.ToString _
                                   , Row.Cells(7).Value.ToString, Row.Cells(8).Value.ToString, Row.Cells(12).Value.ToString, Row.Cells(14).Value.ToString, Row.Cells(15).Value.ToString _
                                   , Row.Cells(18).Value.ToString, Row.Cells(5).Value.ToString, Row.Cells(11).Value.ToString)
                    i = i + 1
                End If
            Next
        End If
        ' After a blank separator row, each tax-summary line goes into Field1 as its own row below
        ' the items.
        If VATBifur = True Then
            dtTbl.Rows.Add()
            For x As Integer = 0 To CntPer
                dtTbl.Rows.Add("", TotPer(x), "", "", "", "", "", "", "")
            Next
        End If

        ' The FormAtr value picks the report class. Any name not tested here, including "Maximum",
        ' falls through to crprintbillMore.
        If FormAtr = "Roll Small" Then
            rptDocument = New crprintbillRoll
        ElseIf FormAtr = "Roll Tiny" Then
            rptDocument = New crprintbillRollTiny
        ElseIf FormAtr = "Minimum" Then
            rptDocument = New crprintbillLess
        ElseIf FormAtr = "No VAT-Max" Then
            rptDocument = New crprintCashbillMore
        ElseIf FormAtr = "Maximum L.Scape" Then
            rptDocument = New CrprintbillMoreLand
        ElseIf FormAtr = "COT Small" Then
            rptDocument = New CrPrintBillCOTSmall
        ElseIf FormAtr = "COT Tiny" Then
            rptDocument = New CrPrintBillCOTTiny
        ElseIf FormAtr = "MRP Max" Then
            rptDocument = New crprintbillMRP
        ElseIf FormAtr = "MRP Detailed" Then
            rptDocument = New crprintbillDetail
        ElseIf FormAtr = "Detailed Max" Then
            rptDocument = New crprintbillNetAmount
        Else
            rptDocument = New crprintbillMore
        End If

        ' The parameters below have to match the parameter names defined in the chosen report
        ' class.
        rptDocument.SetDataSource(dtTbl)
        rptDocument.SetParameterValue("line1", BillH1)
        rptDocument.SetParameterValue("line2", BillH2)
        rptDocument.SetParameterValue("line3", BillH3)
        rptDocument.SetParameterValue("line4", BillH4)
        rptDocument.SetParameterValue("line5", BillH5)
        rptDocument.SetParameterValue("cur", cur)
        rptDocument.SetParameterValue("GstVat", strGstVat)
        rptDocument.SetParameterValue("TinType", lblTIN.Text.Trim)
        rptDocument.SetParameterValue("billtype", "PURCHASE ORDER")
        rptDocument.SetParameterValue("dateandtime", "Date : " & dtDate.Value.ToString("dd MMMM yyyy"))
        rptDocument.SetParameterValue("billno", "Entry Number : " & lblbillno.Text)
        rptDocument.SetParameterValue("BillBarNo", lblbillno.Text)
        rptDocument.SetParameterValue("patname", cmbname.Text.Trim)
        rptDocument.SetParameterValue("StateCode", cmbPOS.Text.Trim)
        rptDocument.SetParameterValue("DistCust", "Distributor")
        rptDocument.SetParameterValue("CashPaidCur", "")
        rptDocument.SetParameterValue("AmountPaid", "")
        rptDocument.SetParameterValue("BankPaidCur", "")
        rptDocument.SetParameterValue("BankPaid", "")
        rptDocument.SetParameterValue("AmountDueCur", "")
        rptDocument.SetParameterValue("AmountDue", "")
        rptDocument.SetParameterValue("Discount", "0.00")
        rptDocument.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
        rptDocument.SetParameterValue("terms", "")
        rptDocument.SetParameterValue("Signature", Sign)
        rptDocument.SetParameterValue("ph", txtcontact.Text)
        rptDocument.SetParameterValue("TIN", txtTIN.Text.Trim)
        rptDocument.SetParameterValue("doc", "")
        rptDocument.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbNewLine & cmbArea.Text.Trim)
        rptDocument.SetParameterValue("UserName", UserName)
        ' The compact layouts get blank rate, VAT and discount totals. The larger layouts take
        ' their totals from the first row of the footer grid.
        If FormAtr = "Minimum" Or FormAtr = "Roll Small" Or FormAtr = "Roll Tiny" Or FormAtr = "COT Small" Or FormAtr = "COT Tiny" Then
            rptDocument.SetParameterValue("TotalRate", "")
            rptDocument.SetParameterValue("TotalVAT", "")
            rptDocument.SetParameterValue("TotalDisc", "")
        ElseIf FormAtr = "Maximum" Or FormAtr = "Maximum L.Scape" Or FormAtr = "MRP Max" Or FormAtr = "Detailed Max" Then
            rptDocument.SetParameterValue("TotalRate", footer.Rows(0).Cells(9).Value)
            rptDocument.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            rptDocument.SetParameterValue("TotalVAT", footer.Rows(0).Cells(15).Value)
            rptDocument.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            ' TotalAmount is footer cell 8 less footer cell 12, with commas removed. For example,
            ' "5,000.00" and "250.00" give 4,750.00 when PRD is 2.
            rptDocument.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD))
        ElseIf FormAtr = "MRP Detailed" Then
            rptDocument.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            rptDocument.SetParameterValue("TotalVAT", footer.Rows(0).Cells(15).Value)
            rptDocument.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        Else
            rptDocument.SetParameterValue("TotalRate", footer.Rows(0).Cells(9).Value)
            rptDocument.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            rptDocument.SetParameterValue("TotalVAT", "")
            rptDocument.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        End If
        If FormAtr = "MRP Detailed" Then
            ' The MRP Detailed total adds the discount back in the same way as Ttl does for each
            ' row, so the footer matches the item lines.
            rptDocument.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")), PRD))
        Else
            rptDocument.SetParameterValue("total", footer.Rows(0).Cells(18).Value)
        End If
        rptDocument.SetParameterValue("GrdTotal", lblGrdTotal.Text)
        ' Commas are removed before SpellNumber receives the grand total.
        rptDocument.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
        rptDocument.SetParameterValue("ThisIsA", "This is a computer generated Purchase Order.")
        ' "A6" is mapped to the C6 envelope size. Any value that is not listed keeps the paper
        ' size set in the report.
        If Size = "A4" Then
            rptDocument.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf Size = "A5" Then
            rptDocument.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf Size = "A6" Then
            rptDocument.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf Size = "B5" Then
            rptDocument.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf Size = "Default" Then
            rptDocument.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        If Type = 1 Then
            If Prev = "No" Then
                ' Prints one uncollated copy, from page 0 up to the last page number that the
                ' format engine reports.
                rptDocument.PrintToPrinter(1, False, 0, rptDocument.FormatEngine.GetLastPageNumber(New ReportPageRequestContext))
            Else
                PrintBill.crvbill.ReportSource = rptDocument
                ' The preview is zoomed to 75 only for the landscape layout. PrintBill is disposed
                ' after its dialog closes.
                If FormAtr = "Maximum L.Scape" Then PrintBill.crvbill.Zoom(75)
                PrintBill.ShowDialog()
                PrintBill.Dispose()
            End If
        Else
            With FolderExport
                .Description = "Browse the Target location and press OK to export the Sales Order."
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file is named PURCHASEORDER_, then the entry number, then the
                    ' distributor name with commas, slashes, backslashes and dots removed. For
                    ' example, "A.B/C, Ltd" becomes "ABC Ltd". Nothing is written if the folder
                    ' dialog is cancelled.
                    rptDocument.ExportToDisk(CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat, .SelectedPath & "\PURCHASEORDER_" & lblbillno.Text.Trim & "_" & cmbname.Text.Trim.Replace(",", "").Replace("/", "").Replace("\", "").Replace(".", "") & ".pdf")
                End If
            End With
        End If
        ' Closing and disposing of the report runs on both the print path and the export path. It
        ' does not run on the "Roll Max" early exit, which creates no report.
        rptDocument.Close()
        rptDocument.Dispose()
    End Sub

End Class
