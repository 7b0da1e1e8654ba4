' Builds and prints a debit note for the return purchase shown on the form. The printer routine
' reads the print settings from FORMATPRINT and can group the return's items by tax rate into
' summary lines. For the "Roll Max" format it hands the header values to PrintDocumentBill through
' the shared strBill* variables. Every other format fills a twelve-column DataTable from the
' dgbill grid, picks a Crystal Reports layout by format name, and sets parameters from form
' controls and the footer grid's totals. The report is then either printed directly or shown in
' the PrintBill preview form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    Private Sub printer()
        Dim dt As New DataTable
        Dim cnn As New SqlConnection
        Dim i As Integer = 1
        Dim head1, head2, head3, head4, head5, Sign, PrnPreview As String
        Dim RecordCmd As SqlCommand
        Dim cryRpt As ReportDocument
        Dim reader As SqlDataReader
        Dim fp, BillSize As String
        ' Holds the tax summary lines; each tax-rate group takes three or four slots, so there is
        ' room for 101 lines in all.
        Dim VAT(100) As String
        ' Index of the next free slot in VAT; after the loop it equals the number of lines
        ' written.
        Dim VATIncr As Integer = 0


        ' Connects to the SQLEXPRESS instance on ServerName, using the database named by DBName.
        cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        cnn.Open()
        RecordCmd = cnn.CreateCommand

        'Read FormatPrint
        RecordCmd.CommandText = "SELECT * FROM FORMATPRINT"
        ' Only the first row of FORMATPRINT is read, so the print settings are kept as a single
        ' row.
        reader = RecordCmd.ExecuteReader
        RecordCmd.Dispose()
        reader.Read()
        ''Header Printing
        If reader("HeaderInvoice") = 1 Then
            head1 = reader("H1").ToString
            head2 = reader("H2").ToString
            head3 = reader("H3").ToString
            head4 = reader("H4").ToString
            head5 = reader("H5").ToString
        Else
            head1 = ""
            head2 = ""
            head3 = ""
            head4 = ""
            head5 = ""
        End If
        fp = reader("Attributes").ToString
        ' "MRP Max" and "MRP Detailed" are renamed to "Maximum" here, so from this point on they
        ' follow the "Maximum" paths.
        If fp = "MRP Max" Or fp = "MRP Detailed" Then fp = "Maximum"

        Sign = reader("Signature").ToString
        BillSize = reader("BillSize").ToString
        PrnPreview = reader("PrintPreview").ToString
        reader.Close()

        If VATBifur = True Then

            ' Groups the return's items by tax rate; Sales is the taxable value, which is Amount
            ' with VAT and Cess taken off.
            RecordCmd.CommandText = "SELECT VATPercent, SUM(Amount-VAT-Cess) AS Sales, SUM(VAT) AS VAT FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber LIKE @PRNum GROUP BY VATPercent"
            RecordCmd.Parameters.AddWithValue("@PRNum", PRNum)
            reader = RecordCmd.ExecuteReader
            RecordCmd.Dispose()
            While reader.Read
                ' strGstVat and chkIntraState choose between VAT, split SGST/CGST and IGST wording
                ' for each rate group.
                If strGstVat = "VAT" Then
                    VAT(VATIncr) = "P/R @ " & reader("VATPercent") & "% : " & FormatNumber(reader("Sales"), PRD)
                    VAT(VATIncr + 1) = "VAT @ " & reader("VATPercent") & "% : " & FormatNumber(reader("VAT"), PRD)
                    VAT(VATIncr + 2) = ""
                    VATIncr += 3
                ElseIf chkIntraState.Checked = True Then
                    VAT(VATIncr) = "P/R @ " & reader("VATPercent") & "% : " & FormatNumber(reader("Sales"), PRD)
                    VAT(VATIncr + 1) = "SGST @ " & reader("VATPercent") / 2 & "% : " & FormatNumber(reader("VAT") / 2, PRD)
                    VAT(VATIncr + 2) = "CGST @ " & reader("VATPercent") / 2 & "% : " & FormatNumber(reader("VAT") / 2, PRD)
                    VAT(VATIncr + 3) = ""
                    VATIncr += 4
                Else
                    VAT(VATIncr) = "P/R @ " & reader("VATPercent") & "% : " & FormatNumber(reader("Sales"), PRD)
                    VAT(VATIncr + 1) = "IGST @ " & reader("VATPercent") & "% : " & FormatNumber(reader("VAT"), PRD)
                    VAT(VATIncr + 2) = ""
                    VATIncr += 3
                End If
            End While
            reader.Close()
        End If
        ' The connection is closed before any printing starts, so nothing after this point touches
        ' the database.
        cnn.Close()
        ' "Roll Max" skips the Crystal report entirely: it stores the headers, the lblhead title
        ' and the paper size in the strBill* values, calls PrintDocumentBill.Print, and leaves
        ' before the DataTable is built.
        If fp = "Roll Max" Then
            strBillType = fp
            strBillH1 = head1
            strBillH2 = head2
            strBillH3 = head3
            strBillH4 = head4
            strBillH5 = head5
            strBillH6 = lblhead.Text.Trim
            strBillFooter = ""
            strBillSize = BillSize

            PrintDocumentBill.Print()
            Exit Sub
        End If

        ' The generic columns are filled by position in the Rows.Add calls below; any values a
        ' call leaves out stay empty.
        With dt.Columns
            .Add("Field0")
            .Add("Field1")
            .Add("Field2")
            .Add("Field3")
            .Add("Field4")
            .Add("Field5")
            .Add("Field6")
            .Add("Field7")

            .Add("Field8")
            .Add("Field9")
            .Add("Field10")
            .Add("Field11")
        End With

        ' Roll layouts pack the name, rate, optional discount and VAT into one multi-line text
        ' cell (Field1) for each item.
        If fp = "Roll Small" Or fp = "Roll Tiny" Then
            For Each ro As DataGridViewRow In dgbill.Rows
                ' Rows whose first cell is empty, such as the grid's new-row placeholder, are
                ' skipped.
                If Not IsNothing(ro.Cells(0).Value) Then
                    Dim freeItem As String = ""
                    ' Here and in most layouts, cell 18 marks a free item; the "Detailed Max"
                    ' branch reads cell 20 instead.
                    If ro.Cells(18).Value.ToString = "Free" Then freeItem = "Free :" & vbCrLf
                    ' The discount line appears only when cell 10 parses to a non-zero value once
                    ' commas are removed; for example, "1,250.00" becomes 1250, while "0.00"
                    ' leaves the line out.
                    If Val(ro.Cells(10).Value.ToString.Replace(",", "")) <> 0 Then
                        dt.Rows.Add(i, freeItem & ro.Cells(2).Value.ToString & vbTab & ro.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & ro.Cells(8).Value.ToString & vbCrLf & "Discount(" & cur & ") : " & ro.Cells(10).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & ro.Cells(12).Value.ToString & "% : " & ro.Cells(13).Value.ToString, "", ro.Cells(6).Value.ToString, ro.Cells(7).Value.ToString, "", "", "", ro.Cells(16).Value.ToString, ro.Cells(5).Value.ToString)
                    Else
                        dt.Rows.Add(i, freeItem & ro.Cells(2).Value.ToString & vbTab & ro.Cells(3).Value.ToString & vbCrLf & "Rate(" & cur & ") : " & ro.Cells(8).Value.ToString & vbCrLf & "VAT(" & cur & ") @ " & ro.Cells(12).Value.ToString & "% : " & ro.Cells(13).Value.ToString, "", ro.Cells(6).Value.ToString, ro.Cells(7).Value.ToString, "", "", "", ro.Cells(16).Value.ToString, ro.Cells(5).Value.ToString)
                    End If
                    ' The serial number counts printed item rows only, so skipped blank rows leave
                    ' no gaps.
                    i += 1
                End If
            Next
        ElseIf fp = "Detailed Max" Then
            For Each ro As DataGridViewRow In dgbill.Rows
                If Not IsNothing(ro.Cells(0).Value) Then
                    Dim freeMam As String = ""
                    If ro.Cells(20).Value.ToString = "Free" Then freeMam = "Free :" & vbCrLf
                    dt.Rows.Add(i, freeMam & ro.Cells(2).Value.ToString & vbTab & ro.Cells(3).Value.ToString, ro.Cells(6).Value.ToString, ro.Cells(7).Value.ToString, ro.Cells(8).Value.ToString, ro.Cells(10).Value.ToString, ro.Cells(12).Value.ToString, ro.Cells(11).Value.ToString, ro.Cells(16).Value.ToString, ro.Cells(5).Value.ToString)
                    i += 1
                End If
            Next
            ' "Detailed Max" adds its tax lines inside this branch, and the later block excludes
            ' that format, so the lines are written only once.
            If VATBifur = True Then
                ' An empty row separates the items from the tax summary.
                dt.Rows.Add()
                For VATCnt As Integer = 0 To VATIncr

                    ' Each summary line goes into Field1, with the other fields left empty.
                    dt.Rows.Add("", VAT(VATCnt), "", "", "", "", "", "", "")

                Next
            End If
        ElseIf fp = "MRP Detailed" Then
            For Each ro As DataGridViewRow In dgbill.Rows
                If Not IsNothing(ro.Cells(0).Value) Then
                    Dim FreeItem As String = ""
                    If ro.Cells(18).Value.ToString = "Free" Then FreeItem = "Free :" & vbCrLf
                    dt.Rows.Add(i, FreeItem & ro.Cells(2).Value.ToString & vbTab & ro.Cells(3).Value.ToString, ro.Cells(6).Value.ToString, ro.Cells(7).Value.ToString, ro.Cells(8).Value.ToString, ro.Cells(10).Value.ToString, ro.Cells(12).Value.ToString, ro.Cells(13).Value.ToString, ro.Cells(16).Value.ToString, ro.Cells(5).Value.ToString)
                    i += 1
                End If
            Next
        Else
            For Each ro As DataGridViewRow In dgbill.Rows
                If Not IsNothing(ro.Cells(0).Value) Then
                    Dim freeItem As String = ""
                    If ro.Cells(18).Value.ToString = "Free" Then freeItem = "Free :" & vbCrLf
                    ' The default layout also passes cell 9 as an eleventh value (Field10).
                    dt.Rows.Add(i, freeItem & ro.Cells(2).Value.ToString & vbTab & ro.Cells(3).Value.ToString, ro.Cells(6).Value.ToString, ro.Cells(7).Value.ToString, ro.Cells(8).Value.ToString, ro.Cells(10).Value.ToString, ro.Cells(12).Value.ToString, ro.Cells(13).Value.ToString, ro.Cells(16).Value.ToString, ro.Cells(5).Value.ToString, ro.Cells(9).Value.ToString)
                    i += 1
                End If
            Next
        End If
        ' Appends the tax summary for every format except "Detailed Max", after a blank separator
        ' row.
        If VATBifur = True And fp <> "Detailed Max" Then
            dt.Rows.Add()
            For VATCnt As Integer = 0 To VATIncr

                dt.Rows.Add("", VAT(VATCnt), "", "", "", "", "", "", "")

            Next
        End If
        ' Chooses the Crystal layout class by format name; any name not matched here, including
        ' "Maximum", uses crprintbillMore.
        If fp = "Roll Small" Then
            cryRpt = New crprintbillRoll
        ElseIf fp = "Roll Tiny" Then
            cryRpt = New crprintbillRollTiny
        ElseIf fp = "Minimum" Then
            cryRpt = New crprintbillLess
        ElseIf fp = "No VAT-Max" Then
            cryRpt = New crprintCashbillMore
        ElseIf fp = "Maximum L.Scape" Then
            cryRpt = New CrprintbillMoreLand
        ElseIf fp = "COT Small" Then
            cryRpt = New CrPrintBillCOTSmall
        ElseIf fp = "COT Tiny" Then
            cryRpt = New CrPrintBillCOTTiny
        ElseIf fp = "MRP Max" Then
            cryRpt = New crprintbillMRP
        ElseIf fp = "MRP Detailed" Then
            cryRpt = New crprintbillDetail
        ElseIf fp = "Detailed Max" Then
            cryRpt = New crprintbillNetAmount
        Else
            cryRpt = New crprintbillMore
        End If
        ' The data source is bound first, and the parameters below are then set on the same report
        ' instance.
        cryRpt.SetDataSource(dt)
        cryRpt.SetParameterValue("line1", head1)
        cryRpt.SetParameterValue("line2", head2)
        cryRpt.SetParameterValue("line3", head3)
        cryRpt.SetParameterValue("line4", head4)
        cryRpt.SetParameterValue("line5", head5)
        cryRpt.SetParameterValue("cur", cur)
        cryRpt.SetParameterValue("GstVat", strGstVat)
        cryRpt.SetParameterValue("TinType", lblTIN.Text.Trim)
        ' The title is always "DEBIT NOTE", whatever the layout.
        cryRpt.SetParameterValue("billtype", "DEBIT NOTE")
        cryRpt.SetParameterValue("dateandtime", "Date : " & dtDate.Value.ToString("dd MMMM yyyy"))
        ' When a supplier bill number has been entered it is added as a reference; for example,
        ' entry 15 with "INV9" gives "Entry Number : 15(Ref:INV9)".
        If txtBillNumber.Text.Trim <> "" Then
            cryRpt.SetParameterValue("billno", "Entry Number : " & lblbillno.Text & "(Ref:" & txtBillNumber.Text.Trim & ")")
        Else
            cryRpt.SetParameterValue("billno", "Entry Number : " & lblbillno.Text)
        End If

        cryRpt.SetParameterValue("BillBarNo", lblbillno.Text)
        cryRpt.SetParameterValue("patname", cmbname.Text.Trim)
        cryRpt.SetParameterValue("StateCode", cmbPOS.Text.Trim)
        cryRpt.SetParameterValue("DistCust", "Distributor")

        cryRpt.SetParameterValue("CashPaidCur", "Cash(" & cur & ") :")
        ' Val reads the text with commas stripped, so non-numeric input prints as zero, formatted
        ' to PRD decimals.
        cryRpt.SetParameterValue("AmountPaid", FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD))
        cryRpt.SetParameterValue("BankPaidCur", "Bank(" & cur & ") :")
        cryRpt.SetParameterValue("BankPaid", FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD))
        ' Amount due, discount and terms are fixed to blank or zero on a debit note.
        cryRpt.SetParameterValue("AmountDueCur", "")
        cryRpt.SetParameterValue("AmountDue", "")
        cryRpt.SetParameterValue("Discount", "0.00")
        cryRpt.SetParameterValue("RoundOff", txtRoundOff.Text.Trim)
        cryRpt.SetParameterValue("terms", "")
        cryRpt.SetParameterValue("Signature", Sign)
        cryRpt.SetParameterValue("ph", txtcontact.Text)
        cryRpt.SetParameterValue("TIN", txtTIN.Text.Trim)
        cryRpt.SetParameterValue("doc", "")
        cryRpt.SetParameterValue("address", "Address : " & txtadd.Text.Trim & vbCrLf & cmbArea.Text.Trim)
        cryRpt.SetParameterValue("UserName", PublicModule.UserName)

        ' Compact roll, COT and minimum layouts get blank rate, VAT and discount totals.
        If fp = "Minimum" Or fp = "Roll Small" Or fp = "Roll Tiny" Or fp = "COT Small" Or fp = "COT Tiny" Then
            cryRpt.SetParameterValue("TotalRate", "")
            cryRpt.SetParameterValue("TotalVAT", "")
            cryRpt.SetParameterValue("TotalDisc", "")
        ElseIf fp = "Maximum" Or fp = "Maximum L.Scape" Or fp = "MRP Max" Or fp = "Detailed Max" Then
            cryRpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(10).Value)
            cryRpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(13).Value)
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
            ' TotalAmount is the footer's rate total minus its discount total; for example,
            ' 1,200.00 and 50.00 give 1150, formatted to PRD decimals.
            cryRpt.SetParameterValue("TotalAmount", FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD))
        ElseIf fp = "MRP Detailed" Then
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(10).Value)
            cryRpt.SetParameterValue("TotalVAT", footer.Rows(0).Cells(13).Value)
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        Else
            cryRpt.SetParameterValue("TotalRate", footer.Rows(0).Cells(8).Value)
            cryRpt.SetParameterValue("TotalDisc", footer.Rows(0).Cells(10).Value)
            cryRpt.SetParameterValue("TotalVAT", "")
            cryRpt.SetParameterValue("TotalQty", footer.Rows(0).Cells(6).Value)
        End If

        ' The overall total is taken from cell 16 of the footer row for every layout.
        cryRpt.SetParameterValue("total", footer.Rows(0).Cells(16).Value)

        cryRpt.SetParameterValue("GrdTotal", lblGrdTotal.Text)
        ' SpellNumber is given the grand total with commas removed, so it can parse the value.
        cryRpt.SetParameterValue("InWords", "In words : " & SpellNumber(lblGrdTotal.Text.Replace(",", "")))

        cryRpt.SetParameterValue("ThisIsA", "This is a computer generated debit note.")

        ' A6 is mapped to the C6 envelope size; a BillSize that matches none of these keeps the
        ' report's own paper size.
        If BillSize = "A4" Then
            cryRpt.PrintOptions.PaperSize = PaperSize.PaperA4
        ElseIf BillSize = "A5" Then
            cryRpt.PrintOptions.PaperSize = PaperSize.PaperA5
        ElseIf BillSize = "A6" Then
            cryRpt.PrintOptions.PaperSize = PaperSize.PaperEnvelopeC6
        ElseIf BillSize = "B5" Then
            cryRpt.PrintOptions.PaperSize = PaperSize.PaperB5
        ElseIf BillSize = "Default" Then
            cryRpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If


        ' "No" sends one uncollated copy of every page, from page 0 to the last page number,
        ' straight to the default printer.
        If PrnPreview = "No" Then
            cryRpt.PrintToPrinter(1, False, 0, cryRpt.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            ' Otherwise the report is shown modally in the PrintBill viewer, zoomed to 75% for the
            ' landscape layout.
            PrintBill.crvbill.ReportSource = cryRpt
            If fp = "Maximum L.Scape" Then PrintBill.crvbill.Zoom(75)
            PrintBill.ShowDialog()

            ' The preview form is disposed once its dialog is closed.
            PrintBill.Dispose()
        End If
        ' The report is closed and disposed on both the print and preview paths.
        cryRpt.Close()
        cryRpt.Dispose()

    End Sub


End Class
