' Prints the purchase entry shown on the form. The first FORMATPRINT row supplies the header
' lines, layout name, signature, paper size and preview choice, and PURCHASEITEMS optionally
' supplies per-rate tax summaries. The dgbill grid rows are then turned into a twelve-column
' DataTable shaped for the chosen layout. That table and many form values go into a Crystal
' Reports document picked by layout name, which is either printed straight away or shown in the
' PrintBill viewer. The Roll Max layout leaves early and prints through PrintDocumentBill, using
' form-level fields instead of a report.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When printStock is True, the Stock layout is used whatever layout is saved, and the
    ''' StateCode parameter is not set.
    ''' </summary>
    Private Sub printer(ByVal printStock As Boolean)
        Dim billType As String
        Dim dt As New DataTable
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand
        ' Serial number for printed item rows; it only advances for rows that are actually added,
        ' so skipped grid rows leave no gaps.
        Dim x As Integer = 1
        Dim strBillH1, strBillH2, strBillH3, strBillH4, strBillH5 As String
        ' Connects to the SQLEXPRESS named instance on ServerName, using the database DBName.
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()

        cmd = cn.CreateCommand
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        Dim dr = cmd.ExecuteReader
        Dim pv As String
        cmd.Dispose()
        ' Only the first FORMATPRINT row is read; it holds every print setting used below.
        dr.Read()
        ' A HeaderInvoice value of 1 prints the five stored header lines; any other value leaves
        ' all five blank.
        If dr("HeaderInvoice") = 1 Then
            strBillH1 = dr("H1").ToString
            strBillH2 = dr("H2").ToString
            strBillH3 = dr("H3").ToString
            strBillH4 = dr("H4").ToString
            strBillH5 = dr("H5").ToString
        Else
            strBillH1 = ""
            strBillH2 = ""
            strBillH3 = ""
            strBillH4 = ""
            strBillH5 = ""
        End If
        billType = dr("Attributes").ToString
        ' The order of these two steps matters: the saved "MRP Max" is renamed first, and
        ' printStock then overrides whatever layout resulted.
        If billType = "MRP Max" Then billType = "Maximum"
        If printStock = True Then billType = "Stock"
        Dim strBillSignature As String = dr("Signature").ToString
        Dim strBillSize As String = dr("BillSize").ToString
        pv = dr("PrintPreview").ToString
        dr.Close()
        ' Buffer for tax summary lines. Each VAT rate group adds three entries, or four for
        ' intra-state GST, and the last entry of each group is a blank spacer line.
        Dim strTax(100) As String
        Dim strTaxCount As Integer = 0

        ' The summary is grouped by VATPercent, so each distinct rate in this purchase yields one
        ' block of lines.
        If VATBifur = True Then
            cmd.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber GROUP BY VATPercent"
            ' A Nothing purchasenum is passed as an empty string, and the pattern has no
            ' wildcards, so only rows whose PurchaseNumber equals it match.
            cmd.Parameters.AddWithValue("@PurchaseNumber", If(purchasenum, ""))
            dr = cmd.ExecuteReader
            cmd.Dispose()
            Do While dr.Read()
                If strGstVat = "VAT" Then
                    strTax(strTaxCount) = "PURCHASE @ " & dr("VATPercent") & "% : " & FormatNumber(dr("Sales"), PRD)
                    strTax(strTaxCount + 1) = "VAT @ " & dr("VATPercent") & "% : " & FormatNumber(dr("VAT"), PRD)
                    strTax(strTaxCount + 2) = ""
                    strTaxCount = strTaxCount + 3
                Else
                    ' Intra-state GST splits both the rate and the tax in half. For example, with
                    ' PRD of 2, an 18% group with VAT 36 gives "SGST @ 9% : 18.00" and "CGST @ 9%
                    ' : 18.00".
                    If chkIntraState.Checked = True Then
                        strTax(strTaxCount) = "PURCHASE @ " & dr("VATPercent") & "% : " & FormatNumber(dr("Sales"), PRD)
                        strTax(strTaxCount + 1) = "SGST @ " & dr("VATPercent") / 2 & "% : " & FormatNumber(dr("VAT") / 2, PRD)
                        strTax(strTaxCount + 2) = "CGST @ " & dr("VATPercent") / 2 & "% : " & FormatNumber(dr("VAT") / 2, PRD)
                        strTax(strTaxCount + 3) = ""
                        strTaxCount = strTaxCount + 4
                    Else
                        strTax(strTaxCount) = "PURCHASE @ " & dr("VATPercent") & "% : " & FormatNumber(dr("Sales"), PRD)
                        strTax(strTaxCount + 1) = "IGST @ " & dr("VATPercent") & "% : " & FormatNumber(dr("VAT"), PRD)
                        strTax(strTaxCount + 2) = ""
                        strTaxCount = strTaxCount + 3
                    End If
                End If
            Loop
            dr.Close()
        End If
        cn.Close()

        ' Roll Max does not use a Crystal report: the header lines, heading, size and layout go
        ' into form-level fields, PrintDocumentBill prints, and the early Return skips all the
        ' table and report work below.
        If billType = "Roll Max" Then
            strBillType = billType
            Me.strBillH1 = strBillH1
            Me.strBillH2 = strBillH2
            Me.strBillH3 = strBillH3
            Me.strBillH4 = strBillH4
            Me.strBillH5 = strBillH5
            strBillH6 = lblhead.Text.Trim
            strBillFooter = ""
            Me.strBillSize = strBillSize
            PrintDocumentBill.Print()
            Return
        End If

        ' The column names are generic; each layout decides what every position means, and rows
        ' that supply fewer values leave the remaining columns empty.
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
        ' Both roll layouts pack name, rate, discount and VAT into one multi-line text cell, so
        ' the narrow report needs fewer columns.
        If billType = "Roll Small" Or billType = "Roll Tiny" Then
            For Each row As DataGridViewRow In dgbill.Rows
                ' Rows whose first cell is empty, such as the grid's blank new-entry row, are
                ' skipped.
                If Not IsNothing(row.Cells(0).Value) Then
                    Dim free As String = ""
                    ' Free items get a "Free :" line placed before the item name; this prefix is
                    ' added the same way in every layout.
                    If row.Cells(21).Value.ToString = "Free" Then free = "Free :" & vbNewLine
                    ' The Discount line appears only when the discount cell is nonzero after
                    ' commas are removed. For example, "1,250" is read as 1250 and shown, while
                    ' "0.00" drops the line.
                    If Not Val(row.Cells(12).Value.ToString.Replace(",", "")) = 0 Then
                        dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString & vbNewLine & "Rate(" & cur & ") : " & row.Cells(8).Value.ToString & vbNewLine & "Discount(" & cur & ") : " & row.Cells(12).Value.ToString & vbNewLine & "VAT(" & cur & ") @ " & row.Cells(14).Value.ToString & "% : " & row.Cells(15).Value.ToString, "", row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, "", "", "", row.Cells(18).Value.ToString, row.Cells(5).Value.ToString)
                    Else
                        dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString & vbNewLine & "Rate(" & cur & ") : " & row.Cells(8).Value.ToString & vbNewLine & "VAT(" & cur & ") @ " & row.Cells(14).Value.ToString & "% : " & row.Cells(15).Value.ToString, "", row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, "", "", "", row.Cells(18).Value.ToString, row.Cells(5).Value.ToString)
                    End If
                    x = x + 1
                End If
            Next
        ElseIf billType = "MRP Detailed" Then
            For Each row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(row.Cells(0).Value) Then
                    Dim free As String = ""
                    If row.Cells(21).Value.ToString = "Free" Then free = "Free :" & vbNewLine
                    ' The pre-discount line total is cell 18 plus the discount in cell 12, and the
                    ' unit value is that total divided by the quantity in cell 6. For example,
                    ' 1,000 + 50 = 1050 over 10 units gives 105.00.
                    Dim tot As Double = Val(row.Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(row.Cells(12).Value.ToString.Trim.Replace(",", ""))
                    dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, FormatNumber(tot / Val(row.Cells(6).Value.ToString.Trim.Replace(",", "")), PRD), row.Cells(12).Value.ToString, row.Cells(14).Value.ToString, row.Cells(15).Value.ToString, FormatNumber(tot, PRD), row.Cells(5).Value.ToString)
                    x = x + 1
                End If
            Next
        ElseIf billType = "Detailed Max" Then
            For Each row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(row.Cells(0).Value) Then
                    Dim free As String = ""
                    If row.Cells(21).Value.ToString = "Free" Then free = "Free :" & vbNewLine
                    dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString, row.Cells(12).Value.ToString, row.Cells(14).Value.ToString, row.Cells(13).Value.ToString, row.Cells(18).Value.ToString, row.Cells(5).Value.ToString)
                    x = x + 1
                End If
            Next

            ' Detailed Max appends its tax summary here, after one empty separator row; the
            ' general block further down excludes this layout so the summary is not added twice.
            If VATBifur = True Then
                dt.Rows.Add()
                For strTaxRowCount As Integer = 0 To strTaxCount
                    dt.Rows.Add("", strTax(strTaxRowCount), "", "", "", "", "", "", "")
                Next
            End If
        ElseIf billType = "Stock" Then
            For Each row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(row.Cells(0).Value) Then
                    Dim free As String = ""
                    Dim rate, total, mrp, mrptotal As Double
                    ' Purchase and MRP totals are unit value times the quantity in cell 6. For
                    ' example, rate 12.5 × 4 = 50 and MRP 15 × 4 = 60.
                    rate = Val(row.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    total = Val(row.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    mrp = Val(row.Cells(9).Value.ToString.Trim.Replace(",", ""))
                    mrptotal = Val(row.Cells(9).Value.ToString.Trim.Replace(",", "")) * Val(row.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    ' For free items the purchase rate and total are zeroed, but the MRP values
                    ' stay, so the stock value is still shown.
                    If row.Cells(21).Value.ToString = "Free" Then
                        free = "Free :" & vbNewLine
                        rate = 0
                        total = 0
                    End If

                    dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(13).Value.ToString, FormatNumber(rate, PRD), FormatNumber(total, PRD), FormatNumber(mrp, PRD), FormatNumber(mrptotal, PRD), row.Cells(4).Value.ToString, row.Cells(22).Value.ToString)
                    x = x + 1
                End If
            Next
        Else
            ' Default layout for every other name, including Maximum and Minimum; it adds cell 11
            ' as an extra column.
            For Each row As DataGridViewRow In dgbill.Rows
                If Not IsNothing(row.Cells(0).Value) Then
                    Dim free As String = ""
                    If row.Cells(21).Value.ToString = "Free" Then free = "Free :" & vbNewLine
                    dt.Rows.Add(x, free & row.Cells(2).Value.ToString & vbTab & row.Cells(3).Value.ToString, row.Cells(6).Value.ToString, row.Cells(7).Value.ToString, row.Cells(8).Value.ToString, row.Cells(12).Value.ToString, row.Cells(14).Value.ToString, row.Cells(15).Value.ToString, row.Cells(18).Value.ToString, row.Cells(5).Value.ToString, row.Cells(11).Value.ToString)
                    x = x + 1
                End If
            Next
        End If

        ' The Stock layout never gets a tax summary, and Detailed Max already has one, so only the
        ' remaining layouts get the blank row plus tax lines here.
        If (VATBifur = True And billType <> "Stock" And billType <> "Detailed Max") Then
            dt.Rows.Add()
            For strTaxRowCount As Integer = 0 To strTaxCount
                dt.Rows.Add("", strTax(strTaxRowCount), "", "", "", "", "", "", "")
            Next
        End If

        ' Any layout name not listed here falls back to crprintbillMore.
        Dim cryRpt As ReportDocument
        If billType = "Roll Small" Then
            cryRpt = New crprintbillRoll
        ElseIf billType = "Roll Tiny" Then
            cryRpt = New crprintbillRollTiny
        ElseIf billType = "Minimum" Then
            cryRpt = New crprintbillLess
        ElseIf billType = "No VAT-Max" Then
            cryRpt = New crprintCashbillMore
        ElseIf billType = "Maximum L.Scape" Then
            cryRpt = New CrprintbillMoreLand
        ElseIf billType = "COT Small" Then
            cryRpt = New CrPrintBillCOTSmall
        ElseIf billType = "COT Tiny" Then
            cryRpt = New CrPrintBillCOTTiny
        ElseIf billType = "MRP Max" Then
            cryRpt = New crprintbillMRP
        ElseIf billType = "MRP Detailed" Then
            cryRpt = New crprintbillDetail
        ElseIf billType = "Detailed Max" Then
            cryRpt = New crprintbillNetAmount
        ElseIf billType = "Stock" Then
            cryRpt = New crprintStockControlForm
        Else
            cryRpt = New crprintbillMore
        End If
        cryRpt.SetDataSource(dt)

        ' The header lines are the local values read above, which are blank when HeaderInvoice is
        ' off.
        cryRpt.SetParameterValue("line1", strBillH1)
        cryRpt.SetParameterValue("line2", strBillH2)
        cryRpt.SetParameterValue("line3", strBillH3)
        cryRpt.SetParameterValue("line4", strBillH4)
        cryRpt.SetParameterValue("line5", strBillH5)
        cryRpt.SetParameterValue("cur", cur)
        cryRpt.SetParameterValue("GstVat", strGstVat)
        cryRpt.SetParameterValue("TinType", lblTIN.Text.Trim)
        cryRpt.SetParameterValue("billtype", "PURCHASE ENTRY")
        cryRpt.SetParameterValue("dateandtime", "Date : " & dtDate.Value.ToString("dd MMMM yyyy"))
        ' The bill number text joins the available references. For example, entry 12 with invoice
        ' INV9 and no reference gives "Entry No. : 12 | Inv. # : INV9".
        Dim date1 As String = "Entry No. : " & lblbillno.Text
        If txtBillNumber.Text.Trim <> "" Then date1 = date1 & " | Inv. # : " & txtBillNumber.Text.Trim
        If txtRef.Text.Trim <> "" Then date1 = date1 & " | Ref. #. : " & txtRef.Text.Trim
        cryRpt.SetParameterValue("billno", date1)
        cryRpt.SetParameterValue("BillBarNo", lblbillno.Text)
        cryRpt.SetParameterValue("patname", cmbname.Text.Trim)
        ' StateCode is set only for normal bills; stock prints leave it unset.
        If Not printStock Then cryRpt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
        cryRpt.SetParameterValue("DistCust", "Distributor")
        cryRpt.SetParameterValue("CashPaidCur", "Cash(" & cur & ") :")
        cryRpt.SetParameterValue("AmountPaid", FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD))
        cryRpt.SetParameterValue("BankPaidCur", "Bank(" & cur & ") :")
        cryRpt.SetParameterValue("BankPaid", FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD))
        cryRpt.SetParameterValue("AmountDueCur", "")
        cryRpt.SetParameterValue("AmountDue", "")
        cryRpt.SetParameterValue("Discount", "0.00")
        cryRpt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
        cryRpt.SetParameterValue("terms", "")
        cryRpt.SetParameterValue("Signature", strBillSignature)
        cryRpt.SetParameterValue("ph", txtcontact.Text)
        cryRpt.SetParameterValue("TIN", txtTIN.Text.Trim)
        cryRpt.SetParameterValue("doc", "")
        cryRpt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbNewLine & cmbArea.Text.Trim)
        cryRpt.SetParameterValue("UserName", UserName)
        ' The compact layouts blank out the column totals, while the wider layouts take them from
        ' the first row of the footer grid.
        If billType = "Minimum" Or billType = "Roll Small" Or billType = "Roll Tiny" Or billType = "COT Small" Or billType = "COT Tiny" Then
            cryRpt.SetParameterValue("TotalRate", "")
            cryRpt.SetParameterValue("TotalVAT", "")
            cryRpt.SetParameterValue("TotalDisc", "")
        ElseIf billType = "Maximum" Or billType = "Maximum L.Scape" Or billType = "MRP Max" Or billType = "Detailed Max" Then
            cryRpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(9).Value)
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            cryRpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(15).Value)
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            ' TotalAmount is footer cell 8 minus the discount in cell 12. For example, "1,200.00"
            ' − "50.00" gives 1,150.00.
            cryRpt.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD))
        ElseIf billType = "MRP Detailed" Then
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            cryRpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(15).Value)
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        Else
            cryRpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(9).Value)
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(12).Value)
            cryRpt.SetParameterValue("TotalVAT", "")
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        End If

        If billType = "MRP Detailed" Then
            ' MRP Detailed adds the discount back to its total, matching the pre-discount line
            ' totals computed for that layout.
            cryRpt.SetParameterValue("total", FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")), PRD))
        Else
            cryRpt.SetParameterValue("total", footer.Rows(0).Cells(18).Value)
        End If

        ' The stock form takes its grand total from footer cell 20; every other layout uses the
        ' grand total label shown on the form.
        If billType = "Stock" Then
            cryRpt.SetParameterValue("GrdTotal", footer.Rows(0).Cells(20).Value)
        Else
            cryRpt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
        End If

        ' Commas are removed before spelling out, so "1,150.00" is passed to SpellNumber as
        ' "1150.00".
        cryRpt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))
        cryRpt.SetParameterValue("ThisIsA", "This is a computer generated purchase entry.")

        ' A6 is mapped to the C6 envelope size; any unlisted size leaves the report's own paper
        ' setting unchanged.
        If strBillSize = "A4" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf strBillSize = "A5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf strBillSize = "A6" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf strBillSize = "B5" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf strBillSize = "Default" Then
            cryRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        ' PrintPreview "No" prints one uncollated copy of every page, from 0 to the last page
        ' number, without showing anything; any other value opens the modal viewer.
        If pv = "No" Then
            cryRpt.PrintToPrinter(1, False, 0, cryRpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            PrintBill.crvbill.ReportSource = cryRpt
            ' The landscape layout is zoomed to 75% so the wider page fits in the viewer.
            If billType = "Maximum L.Scape" Then PrintBill.crvbill.Zoom(75)
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If
        ' The report is closed and disposed after printing or after the viewer closes, because
        ' both paths finish before this point.
        cryRpt.Close()
        cryRpt.Dispose()
    End Sub
End Class
