Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MySql.Data.MySqlClient

Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

#Region "printing"

    ' Next item row to print when a bill runs over onto another page.
    Private intSheetRow As Integer = 0

    ''' <summary>
    ''' Draws the invoice for one of four layouts picked by strBillSize. A bill longer than the
    ''' page goes on to another page, with the totals on the last one. Every x
    ''' position is a hard-coded offset in page units, so changing a column edge means changing both
    ''' the header and the row code of that layout.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' AddBy and AddByColumn are set once at the start of every page. Whichever of the four
        ' layouts strBillSize selects then shares them, so the fifth heading and the cell read
        ' under it always match.
        Dim AddBy As Integer
        Dim AddByColumn As String

        ' The fifth column changes with BillAtt, and AddBy is the grid cell index read for it on
        ' every line. "Roll Max" shows the tax percent from cell 13; any other value shows the
        ' per-line discount from cell 11. The match is an exact string comparison.
        If BillAtt = "Roll Max" Then
            ' With strGstVat set to "VAT" this heading reads "VAT(%)". Any other tax label is used
            ' as it stands, followed by "(%)".
            AddByColumn = strGstVat & "(%)"
            ' In the layout FrAcNumDisplayer writes, cell 13 holds the item's VATPercent, already
            ' formatted with SRD decimals.
            AddBy = 13
        Else
            ' The heading embeds the currency text in cur, so its measured width, and with it the
            ' right-aligned x, changes with that text.
            AddByColumn = "Discount(" & cur & ")"
            ' In FrAcNumDisplayer's layout, cell 11 is the per-line Discount amount. It is the
            ' same cell that is added back into Rate and Amount below, so this column shows one
            ' term of that sum.
            AddBy = 11
        End If
        'STANDARDBILL58mm(Small) STARTES HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
        If strBillSize = "S" Then
            ' cnt is declared outside the For so its final value survives the loop. The closing
            ' rule, StartBill and the summary page check all read it after the loop ends.
            Dim cnt As Integer
            ' Holds the particulars text of the current row. It is rebuilt, and possibly
            ' shortened, on every pass.
            Dim billproduct As String

            ' Centring on a 280-unit width: x = (280 − text width) / 2. A header 100 units wide
            ' starts at x = 90. A header wider than 280 gets a negative x and is clipped on the
            ' left.
            e.Graphics.DrawString(strBillH1, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            ' Header lines step down 15 units, from 10 to 70. The header lines and the customer
            ' block are drawn before the row loop with no test of intSheetRow, so every
            ' continuation page repeats them in full.
            e.Graphics.DrawString(strBillH2, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth header line sits 20 units below the fifth instead of 15, which leaves a
            ' small gap before the customer block.
            e.Graphics.DrawString(strBillH6, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)

            ' The customer block is one string with vbNewLine breaks, so its height depends on the
            ' font's line height. The rule at y 165 assumes the five lines fit between 105 and 165
            ' at 8 pt. The hh and tt patterns print a 12-hour clock with an AM/PM marker, and the
            ' month name follows the current culture.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & _
                                   "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim & vbNewLine & "Phone : " & txtcontact.Text.Trim & vbNewLine & "Address : " & txtadd.Text.Trim,
                                   (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 5, 105)
            ' The rule sits 60 units below the start of the customer block. An address holding
            ' extra line breaks adds lines to the block, which can then run onto this rule and the
            ' column heads at 180.
            e.Graphics.DrawString("_________________________________________________", (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 5, 165)

            ' The serial-number heading is right-aligned to x 15, the same edge as the numbers
            ' drawn in each row.
            e.Graphics.DrawString("#", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 15 - e.Graphics.MeasureString("#", (New Font("Calibri", 8, FontStyle.Regular))).Width, 180)
            ' Particulars starts at x 20, where each row's product text is drawn. Its width is
            ' bounded only by the character limit below, not by the Qty edge at 135.
            e.Graphics.DrawString("Particulars", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, 180)
            ' Qty, Rate, the fifth column and Amount are right-aligned: x = right edge − measured
            ' width. Header and row values therefore share the right edges 135, 185, 225 and 280.
            e.Graphics.DrawString("Qty", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", (New Font("Calibri", 8, FontStyle.Bold))).Width, 180)
            ' Rate ends at x 185, 50 units right of the Qty edge.
            e.Graphics.DrawString("Rate", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", (New Font("Calibri", 8, FontStyle.Bold))).Width, 180)
            ' The fifth heading ends at 225, leaving 40 units after Rate. A longer AddByColumn
            ' text grows leftward toward the Rate column.
            e.Graphics.DrawString(AddByColumn, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 225 - e.Graphics.MeasureString(AddByColumn, (New Font("Calibri", 8, FontStyle.Bold))).Width, 180)
            ' Amount ends at 280, the same width the header lines are centred on.
            e.Graphics.DrawString("Amount", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", (New Font("Calibri", 8, FontStyle.Bold))).Width, 180)

            ' The y position and the printed serial number both come from the grid index cnt, not
            ' from a count of printed rows. A row skipped by the check below still uses up its
            ' 15-unit slot and its number.
            Dim intFirst As Integer = intSheetRow
            ' Save records the graphics state before the shift, so the translation applies only to
            ' item rows. After the loop, Restore brings back plain page coordinates for the
            ' closing rule and the totals, which work out their own page position from cnt -
            ' intFirst.
            Dim gsRows = e.Graphics.Save()
            ' Shifting up by intFirst * 15 turns each row's absolute y into a page y. On a page
            ' that starts at row 60, that row is drawn at 195 + 900 and lands at 195, the first
            ' slot under the headings.
            e.Graphics.TranslateTransform(0, -(intFirst * 15))
            ' The loop resumes at intSheetRow, the row where the previous page stopped. On the
            ' first page it starts at 0.
            For cnt = intFirst To dgbill.Rows.Count - 1
                ' The test uses the page-relative bottom of the next slot, in the same units as
                ' MarginBounds. With intFirst 0 and a margin bottom of 1100, row 59 passes (195 +
                ' 60*15 = 1095) and row 60 breaks (1110), so the first page holds rows 0 to 59.
                ' The cnt > intFirst guard puts at least one row on every page, so a very short
                ' page cannot stall the job.
                If cnt > intFirst AndAlso 195 + ((cnt - intFirst + 1) * 15) > e.MarginBounds.Bottom Then
                    ' Returning with HasMorePages True makes the print document raise this event
                    ' again. That call redraws the header and resumes at row cnt. The totals are
                    ' drawn only on the page where the rows run out.
                    intSheetRow = cnt : e.HasMorePages = True : Exit Sub
                End If
                ' Only cell 0 is tested for Nothing. Cells 2, 3, 6, 7, 11, 17 and AddBy are then
                ' read with ToString, so they must also be filled on any row whose cell 0 is set,
                ' or a NullReferenceException stops the print.
                If Not IsNothing(dgbill.Rows(cnt).Cells(0).Value) Then
                    ' The serial number is cnt + 1, so grid row 0 prints as 1 whatever number cell
                    ' 0 holds.
                    e.Graphics.DrawString(cnt + 1, (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 15 - e.Graphics.MeasureString((cnt + 1).ToString, (New Font("Calibri", 8, FontStyle.Regular))).Width, 195 + (cnt * 15))
                    ' In the layout FrAcNumDisplayer writes, cells 2 and 3 hold Category and
                    ' ItemSpec, so an item prints as its category followed by its specification.
                    billproduct = dgbill.Rows(cnt).Cells(2).Value.ToString + " " + dgbill.Rows(cnt).Cells(3).Value.ToString
                    ' Names longer than 12 characters are cut to 10 plus "..", so no printed name
                    ' exceeds 12 characters. The limit is in characters, not measured width, so
                    ' wide glyphs can still reach the Qty column.
                    If Len(billproduct) > 12 Then
                        ' For example, "Rice Basmati 5kg" (16 characters) prints as "Rice
                        ' Basma..".
                        billproduct = Strings.Left(billproduct, 10) & ".."
                    End If
                    ' Product text is left-aligned at x 20, under the Particulars heading.
                    e.Graphics.DrawString(billproduct, (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 20, 195 + (cnt * 15))
                    ' Only this smallest layout prints quantity and unit together in one column
                    ' (cells 6 and 7). The wider layouts print the quantity alone.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(6).Value.ToString + " " + dgbill.Rows(cnt).Cells(7).Value.ToString, (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(6).Value.ToString + " " + dgbill.Rows(cnt).Cells(7).Value.ToString, (New Font("Calibri", 8, FontStyle.Regular))).Width, 195 + (cnt * 15))

                    ' The Rate is the line total divided by the quantity, not a stored price. For
                    ' example, cell 17 = 90, cell 11 = 10 and quantity 4 give (90 + 10) / 4 = 25,
                    ' printed as 25.00 when SRD is 2. The quantity cell must hold a nonzero number
                    ' or the divisor is 0.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Regular))).Width, 195 + (cnt * 15))

                    ' The fifth column prints the cell text unchanged, so it shows the grid's own
                    ' formatting. FrAcNumDisplayer formats both cell 11 and cell 13 with SRD
                    ' decimals.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 8, FontStyle.Regular))).Width, 195 + (cnt * 15))

                    ' The Amount column is cell 17 plus cell 11, the same sum used as the
                    ' numerator of Rate. If one of the two cells changes meaning, both columns
                    ' change together.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Regular))).Width, 195 + (cnt * 15))

                End If
            Next
            ' A VB For loop leaves its counter one past the last index, so cnt equals
            ' dgbill.Rows.Count here. With 3 grid rows the last possible line sits at 195 + 2*15 =
            ' 225, and this rule is drawn at 210 + 3*15 = 255.
            e.Graphics.Restore(gsRows)
            ' This rule is drawn after Restore, so its y is a page position. On a continuation
            ' page that starts at row 60 of a 100-row grid, it sits at 210 + 40*15 = 810.
            e.Graphics.DrawString("_________________________________________________", (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 5, 210 + ((cnt - intFirst) * 15))
            ' From here on every summary line sits at StartBill + cntbill, and cntbill grows by
            ' AddSpace only when a line is actually drawn. Optional lines therefore close up
            ' without leaving gaps.
            Dim StartBill As Integer = 210 + ((cnt - intFirst) * 15)
            ' cntbill is the running offset below StartBill. Every summary line that is drawn adds
            ' AddSpace before the next one.
            Dim cntbill As Integer = 0
            ' The summary step is 15 units, the same as the item row step on this layout.
            Dim AddSpace As Integer = 15
            ' Thirteen steps is the most the summary can use: Discount, Taxable Value, CGST and
            ' SGST, Add. Discount, Round Off, Grand Total, the double rule, You Saved, Due, two
            ' blank steps and Signature. The footer text's measured height is added after that.
            ' With StartBill 810 and a footer 14 high, 810 + 195 + 14 = 1019 fits under a margin
            ' bottom of 1100.
            If cnt > intFirst AndAlso StartBill + (13 * AddSpace) + e.Graphics.MeasureString(strBillFooter, (New Font("Calibri", 8, FontStyle.Regular))).Height > e.MarginBounds.Bottom Then
                ' When the totals do not fit, intSheetRow becomes Rows.Count. On the next page the
                ' loop runs zero times and cnt stays equal to intFirst, so the guard fails. The
                ' totals are then drawn straight under the headings, at StartBill 210.
                intSheetRow = cnt : e.HasMorePages = True : Exit Sub
            End If

            ' Val stops at the first character it cannot parse, so thousands separators are
            ' stripped first. "1,250.50" becomes 1250.5; without the Replace it would read as 1. A
            ' blank or non-numeric cell reads as 0, which hides this line.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' Footer cell 11 is the discount total FrAcNumDisplayer writes. The label starts
                ' at x 20 and the value is right-aligned to 280, like every summary value on this
                ' layout.
                e.Graphics.DrawString("Discount(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                ' The offset grows only inside the If, so when there is no discount, Taxable Value
                ' takes this slot.
                cntbill = cntbill + AddSpace
            End If

            ' Taxable Value is printed on every bill, even when it is zero. Footer cell 12 holds
            ' the total Amount less Cess and VAT.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace

            ' Tax lines appear only when the tax total is above zero. A zero or negative value
            ' prints neither VAT nor CGST/SGST and adds no vertical space.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' The match is exact and case-sensitive, so a value such as "vat" takes the
                ' CGST/SGST path.
                If strGstVat = "VAT" Then
                    ' The label is built from strGstVat itself, then the currency text in cur.
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                Else

                    ' CGST and SGST each take a step, so the GST path uses 30 units of height
                    ' against 15 for VAT.
                    e.Graphics.DrawString("CGST(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    ' GST is printed as two equal halves of the single tax figure in cell 14, e.g.
                    ' 36.50 prints as CGST 18.25 and SGST 18.25. Any strGstVat value other than
                    ' exactly "VAT" takes this split path.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                    ' SGST repeats the same half as CGST. Each half is rounded to SRD places on
                    ' its own, so when the total's last decimal is odd, the two printed halves add
                    ' up to a value one unit off in the last place.
                    e.Graphics.DrawString("SGST(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace

                End If
            End If

            ' The redeemed amount comes from lblRedeem rather than the footer grid and prints only
            ' when it is above zero.
            If Val(lblRedeem.Text.Trim.Replace(",", "")) > 0 Then
                ' The value is read from lblRedeem's text with separators removed. A blank label
                ' reads as 0 and hides the line.
                e.Graphics.DrawString("Add. Discount(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Any nonzero round-off is listed, positive or negative, since it is part of the
            ' grand total shown below.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                ' The label and value use the same x rules as the other summary lines. The line
                ' takes a step only when it is drawn.
                e.Graphics.DrawString("Round Off(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Grand Total always prints. It follows directly after whichever optional lines were
            ' drawn above it.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            ' The grand total is printed as the label's own text, not reformatted with SRD, so its
            ' decimals and separators follow whatever set lblGrdTotal.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The double rule closes the totals block. Savings, Due, Signature and the footer text
            ' all sit below it.
            e.Graphics.DrawString("=================================================", (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 5, StartBill + cntbill)
            cntbill = cntbill + AddSpace


            ' BoolSavedAmount alone decides this line. No check of the value is made.
            If BoolSavedAmount = True Then
                ' In FrAcNumDisplayer's layout, footer cell 9 is the MRP × Qty total and cell 17
                ' is the Amount total, so the saving is list value less billed value. An MRP total
                ' of 1,200 against an Amount of 1,050 prints 150.00 when SRD is 2.
                e.Graphics.DrawString("You Saved " & cur & " :", (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                ' Savings is cell 9 minus cell 17 of the footer row. It prints whenever
                ' BoolSavedAmount is True, including when the difference is zero or negative.
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 8, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Due is the earlier pending balance plus this bill minus cash and bank payments. For
            ' example, 200 + 1,150.00 − (1000 + 100) = 250. It prints only when the result is
            ' positive and printAmountDue is True. Commas are stripped from the grand total label
            ' because Val would otherwise stop at them.
            If DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))) > 0 And printAmountDue = True Then
                ' Due is drawn in the regular weight, unlike the bold totals above it.
                e.Graphics.DrawString("Due(" & cur & ") :", (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 8, FontStyle.Regular))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Two empty steps are left above "Signature" as space to sign, then the footer text
            ' follows one step lower.
            cntbill = cntbill + AddSpace + AddSpace
            ' Signature is right-aligned to 280, the amount edge of this layout, two blank steps
            ' below the last line drawn.
            e.Graphics.DrawString("Signature", (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", (New Font("Calibri", 8, FontStyle.Regular))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' strBillFooter is drawn as one string at x = 20 with no wrapping width, so long text
            ' runs past the paper edge.
            e.Graphics.DrawString(strBillFooter, (New Font("Calibri", 8, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
            ' Only the page that reaches the totals gets here, because every earlier page leaves
            ' through Exit Sub. Resetting to 0 lets the next print or preview start again from the
            ' first row.
            intSheetRow = 0

            'STANDARDBILL58mm(Small) ENDS HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
            'STANDARDBILL80mm(Medium) STARTES HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
        ElseIf strBillSize = "M" Then
            ' As in the small layout, cnt lives outside the loop because the rule and StartBill
            ' read its value after the loop.
            Dim cnt As Integer
            Dim billproduct As String

            e.Graphics.DrawString(strBillH1, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth header sits 25 units below the fifth here, against 20 on the small layout.
            e.Graphics.DrawString(strBillH6, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)

            ' The customer block starts at 125 in 10 pt regular. The rule at 195 leaves 70 units
            ' for its five lines.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & _
                                   "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim & vbNewLine & "Phone : " & txtcontact.Text.Trim & vbNewLine & "Address : " & txtadd.Text.Trim _
                                   , (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 5, 125)
            ' Separates the customer block from the column heads at 210.
            e.Graphics.DrawString("______________________________________________________", (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 5, 195)

            ' Serial numbers are right-aligned to x 20 here, and Particulars starts at 25.
            e.Graphics.DrawString("#", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20 - e.Graphics.MeasureString("#", (New Font("Calibri", 10, FontStyle.Regular))).Width, 210)
            e.Graphics.DrawString("Particulars", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 25, 210)
            ' Column right edges on this layout are Qty 200, Rate 260, fifth column 310 and Amount
            ' 380. The row values use the same edges.
            e.Graphics.DrawString("Qty", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", (New Font("Calibri", 10, FontStyle.Bold))).Width, 210)
            e.Graphics.DrawString("Rate", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", (New Font("Calibri", 10, FontStyle.Bold))).Width, 210)
            e.Graphics.DrawString(AddByColumn, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 310 - e.Graphics.MeasureString(AddByColumn, (New Font("Calibri", 10, FontStyle.Regular))).Width, 210)
            ' Amount ends at 380, 20 short of the 400 width used for centring the header lines.
            e.Graphics.DrawString("Amount", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", (New Font("Calibri", 10, FontStyle.Regular))).Width, 210)

            ' As in the small layout, y = 225 + cnt * 15 uses the grid index, so skipped rows
            ' leave blank slots.
            Dim intFirst As Integer = intSheetRow
            ' This is the same Save and translate scheme as the small layout, with the same
            ' 15-unit row step even though the text here is 10 pt.
            Dim gsRows = e.Graphics.Save()
            ' On a page that starts at row 40 the shift is −600, which brings that row from 225 +
            ' 600 back to 225.
            e.Graphics.TranslateTransform(0, -(intFirst * 15))
            For cnt = intFirst To dgbill.Rows.Count - 1
                ' With a margin bottom of 1100 and intFirst 0, row 57 passes (225 + 58*15 = 1095)
                ' and row 58 breaks (1110), so 58 rows fit on the first page.
                If cnt > intFirst AndAlso 225 + ((cnt - intFirst + 1) * 15) > e.MarginBounds.Bottom Then
                    ' Same hand-off as the small layout: the next call redraws the header and
                    ' resumes at row cnt.
                    intSheetRow = cnt : e.HasMorePages = True : Exit Sub
                End If
                ' Only cell 0 is tested, so cells 2, 3, 6, 11, 17 and AddBy must also hold values
                ' on any row drawn here.
                If Not IsNothing(dgbill.Rows(cnt).Cells(0).Value) Then

                    ' The serial number is cnt + 1, right-aligned to x 20 at 10 pt.
                    e.Graphics.DrawString(cnt + 1, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 20 - e.Graphics.MeasureString((cnt + 1).ToString, (New Font("Calibri", 10, FontStyle.Regular))).Width, 225 + (cnt * 15))

                    ' Particulars joins cells 2 and 3 with a space, as on the small layout.
                    billproduct = dgbill.Rows(cnt).Cells(2).Value.ToString + " " + dgbill.Rows(cnt).Cells(3).Value.ToString
                    ' Names over 20 characters become 17 plus "..", 19 characters in all.
                    If Len(billproduct) > 20 Then
                        ' For example, "Basmati Rice Premium 5kg" (24 characters) prints as
                        ' "Basmati Rice Prem..".
                        billproduct = Strings.Left(billproduct, 17) & ".."
                    End If
                    ' Product text is left-aligned at x 25, under the Particulars heading.
                    e.Graphics.DrawString(billproduct, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 25, 225 + (cnt * 15))
                    ' Unlike the small layout, the quantity prints without its unit, as the cell
                    ' text right-aligned to 200.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 10, FontStyle.Regular))).Width, 225 + (cnt * 15))

                    ' Rate is (cell 17 + cell 11) / cell 6, as on the small layout. Values of 90
                    ' and 10 over a quantity of 4 give 25.00 with SRD 2, right-aligned to 260. A
                    ' zero or blank quantity makes the divisor 0.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Regular))).Width, 225 + (cnt * 15))

                    ' The fifth column prints the cell text as stored, right-aligned to 310.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 10, FontStyle.Regular))).Width, 225 + (cnt * 15))

                    ' Amount is cell 17 + cell 11, right-aligned to 380. It is the same sum used
                    ' as the numerator of Rate.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Regular))).Width, 225 + (cnt * 15))

                End If
            Next

            ' cnt equals Rows.Count here. With 3 rows the rule lands at 240 + 45 = 285.
            e.Graphics.Restore(gsRows)
            ' The rule is drawn after Restore, so it is placed by page position. For a 100-row
            ' grid on a page starting at row 58, it lands at 240 + 42*15 = 870.
            e.Graphics.DrawString("______________________________________________________", (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 5, 240 + ((cnt - intFirst) * 15))
            ' As on the small layout, the totals begin at the same y as the closing rule.
            Dim StartBill As Integer = 240 + ((cnt - intFirst) * 15)
            Dim cntbill As Integer = 0
            Dim AddSpace As Integer = 15
            ' Reserves 13 steps of 15 plus the footer height, measured at the 10 pt it is drawn
            ' in. Totals that do not fit move to a fresh page, where the loop runs zero times and
            ' they start at 240.
            If cnt > intFirst AndAlso StartBill + (13 * AddSpace) + e.Graphics.MeasureString(strBillFooter, (New Font("Calibri", 10, FontStyle.Regular))).Height > e.MarginBounds.Bottom Then
                intSheetRow = cnt : e.HasMorePages = True : Exit Sub
            End If


            ' footer.Rows(0) must exist here as in the small layout. Commas are removed before Val
            ' for the same reason.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' Footer cell 11 is the discount total. As with every summary value on this
                ' layout, it is right-aligned to 380.
                e.Graphics.DrawString("Discount(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Taxable Value comes from footer cell 12 and is printed on every bill.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace

            ' The tax lines appear only when the footer tax total is above zero.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' An exact match on "VAT" prints one line. Any other strGstVat splits the total
                ' into CGST and SGST.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    ' Same even CGST/SGST split of cell 14 as the other layouts.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                    e.Graphics.DrawString("SGST(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                End If
            End If

            ' The Add. Discount line comes from lblRedeem and appears only when that value is
            ' above zero.
            If Val(lblRedeem.Text.Trim.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Add. Discount(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Any nonzero round-off is listed, positive or negative.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Grand Total prints the label text as it stands, right-aligned to 380.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The double rule closes the totals. The lines below it are savings, due, signature
            ' and footer.
            e.Graphics.DrawString("======================================================", (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 5, StartBill + cntbill)
            cntbill = cntbill + AddSpace


            ' When BoolSavedAmount is True, the saving printed is footer cell 9 less cell 17.
            If BoolSavedAmount = True Then
                e.Graphics.DrawString("You Saved " & cur & " :", (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 10, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Same due formula as the small layout: pending + grand total − (cash + bank), shown
            ' only when positive and printAmountDue is True.
            If DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))) > 0 And printAmountDue = True Then
                ' Due is drawn in the regular weight, unlike the bold totals.
                e.Graphics.DrawString("Due(" & cur & ") :", (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 10, FontStyle.Regular))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Two empty 15-unit steps, 30 units in all, are left before Signature.
            cntbill = cntbill + AddSpace + AddSpace
            ' On this layout "Signature" is right-aligned to 330, not to the 380 used by the
            ' amounts above it.
            e.Graphics.DrawString("Signature", (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 330 - e.Graphics.MeasureString("Signature", (New Font("Calibri", 10, FontStyle.Regular))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The footer is one unwrapped string at x 20 in 10 pt, the same size the page check
            ' measured.
            e.Graphics.DrawString(strBillFooter, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
            ' Only the last page reaches this line. It resets intSheetRow so the next print starts
            ' at row 0.
            intSheetRow = 0

            'STANDARDBILL80mm(Medium) ENDS HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
            'STANDARDBILL110mm(Large) STARTE HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
        ElseIf strBillSize = "L" Then
            ' cnt is kept outside the loop as in the other layouts, because the closing rule and
            ' StartBill need its final value.
            Dim cnt As Integer
            Dim billproduct As String

            ' This layout centres on a 580-unit width at 12 pt bold. Header lines step 20 units
            ' here instead of 15.
            e.Graphics.DrawString(strBillH1, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            ' The sixth header is 30 units below the fifth, at 120 against 90.
            e.Graphics.DrawString(strBillH6, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)

            ' The customer block starts at 150 in 12 pt. The rule at 230 leaves 80 units for its
            ' five lines.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & _
                                   "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim & vbNewLine & "Phone : " & txtcontact.Text.Trim & vbNewLine & "Address : " & txtadd.Text.Trim,
                                    (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 150)
            e.Graphics.DrawString("_________________________________________________________________", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 230)

            ' Column heads sit at y 250. The serial column is right-aligned to 20 and Particulars
            ' starts at 25.
            e.Graphics.DrawString("#", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20 - e.Graphics.MeasureString("#", (New Font("Calibri", 12, FontStyle.Regular))).Width, 250)
            e.Graphics.DrawString("Particulars", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 25, 250)
            ' Right edges on this layout are Qty 335, Rate 415, fifth column 475 and Amount 550.
            e.Graphics.DrawString("Qty", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", (New Font("Calibri", 12, FontStyle.Bold))).Width, 250)
            e.Graphics.DrawString("Rate", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", (New Font("Calibri", 12, FontStyle.Bold))).Width, 250)
            e.Graphics.DrawString(AddByColumn, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 475 - e.Graphics.MeasureString(AddByColumn, (New Font("Calibri", 12, FontStyle.Regular))).Width, 250)
            e.Graphics.DrawString("Amount", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", (New Font("Calibri", 12, FontStyle.Regular))).Width, 250)

            ' intFirst fixes this page's first row for both the translation and the break test.
            Dim intFirst As Integer = intSheetRow
            ' The graphics state is saved before the 20-unit translation, so Restore can undo it
            ' for the totals.
            Dim gsRows = e.Graphics.Save()
            ' Rows step 20 here, so the shift is intFirst * 20. A page that starts at row 40 moves
            ' up 800.
            e.Graphics.TranslateTransform(0, -(intFirst * 20))
            ' The loop resumes at the row where the previous page stopped.
            For cnt = intFirst To dgbill.Rows.Count - 1
                ' With a margin bottom of 1100 and intFirst 0, row 40 passes (265 + 41*20 = 1085)
                ' and row 41 breaks (1105), so 41 rows fit on the first page.
                If cnt > intFirst AndAlso 265 + ((cnt - intFirst + 1) * 20) > e.MarginBounds.Bottom Then
                    ' Same hand-off as the other layouts: the header is redrawn on the next call
                    ' and the rows resume at cnt.
                    intSheetRow = cnt : e.HasMorePages = True : Exit Sub
                End If
                ' Only cell 0 is tested. The other cells read below must be filled on any row
                ' drawn.
                If Not IsNothing(dgbill.Rows(cnt).Cells(0).Value) Then
                    ' The serial number is cnt + 1, right-aligned to x 20 at 12 pt.
                    e.Graphics.DrawString(cnt + 1, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 20 - e.Graphics.MeasureString((cnt + 1).ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 265 + (cnt * 20))

                    ' Particulars joins cells 2 and 3, as on the other layouts.
                    billproduct = dgbill.Rows(cnt).Cells(2).Value.ToString + " " + dgbill.Rows(cnt).Cells(3).Value.ToString
                    ' Names over 29 characters become 27 plus "..", 29 characters in all.
                    If Len(billproduct) > 29 Then
                        ' For example, a 35-character name keeps its first 27 characters and gains
                        ' "..".
                        billproduct = Strings.Left(billproduct, 27) & ".."
                    End If
                    ' Product text starts at x 25.
                    e.Graphics.DrawString(billproduct, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 25, 265 + (cnt * 20))
                    ' The quantity prints alone from cell 6, right-aligned to 335.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 265 + (cnt * 20))

                    ' Rate is (cell 17 + cell 11) / cell 6, right-aligned to 415. A zero quantity
                    ' gives a zero divisor.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, 265 + (cnt * 20))

                    ' The fifth column prints as stored, right-aligned to 475.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 265 + (cnt * 20))

                    ' Amount is cell 17 + cell 11, right-aligned to 550.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, 265 + (cnt * 20))
                End If
            Next

            ' The closing rule uses the same base as the item rows (265 + 20 per row printed on
            ' this page) and cnt equals Rows.Count here. It therefore falls on the slot one past
            ' the last grid row.
            e.Graphics.Restore(gsRows)
            ' With 10 rows on a single page, this rule lands at 265 + 10*20 = 465.
            e.Graphics.DrawString("_________________________________________________________________", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 265 + ((cnt - intFirst) * 20))
            ' Totals start 15 units below that rule.
            Dim StartBill As Integer = 280 + ((cnt - intFirst) * 20)
            ' cntbill grows only when a summary line is drawn, so lines left out leave no gap.
            Dim cntbill As Integer = 0
            ' Summary lines step by 15 even though the text is 12 pt, so the spacing is tighter
            ' than the item rows.
            Dim AddSpace As Integer = 15
            ' Reserves 13 steps of 15 plus the footer measured at 10 pt, the size this layout
            ' draws it with.
            If cnt > intFirst AndAlso StartBill + (13 * AddSpace) + e.Graphics.MeasureString(strBillFooter, (New Font("Calibri", 10, FontStyle.Regular))).Height > e.MarginBounds.Bottom Then
                ' When the totals do not fit, they move to the next page, where the loop runs zero
                ' times and StartBill is 280.
                intSheetRow = cnt : e.HasMorePages = True : Exit Sub
            End If


            ' The discount total from footer cell 11 prints only when it is above zero,
            ' right-aligned to 550.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Taxable Value from footer cell 12 prints on every bill.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace

            ' The tax lines appear only for a tax total above zero.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' An exact match on "VAT" prints one line. Anything else prints the CGST and SGST
                ' halves.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    ' Same even CGST/SGST split of cell 14 as the other layouts.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                    e.Graphics.DrawString("SGST(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                End If
            End If

            ' The Add. Discount line comes from lblRedeem and appears only when that value is
            ' above zero.
            If Val(lblRedeem.Text.Trim.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Add. Discount(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Any nonzero round-off is listed.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Grand Total prints the label text unchanged, right-aligned to 550.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The double rule ends the totals block.
            e.Graphics.DrawString("=================================================================", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, StartBill + cntbill)
            cntbill = cntbill + AddSpace

            ' The savings line is footer cell 9 less cell 17. It is shown whenever BoolSavedAmount
            ' is True.
            If BoolSavedAmount = True Then
                e.Graphics.DrawString("You Saved " & cur & " :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Same due formula as the other layouts.
            If DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))) > 0 And printAmountDue = True Then
                ' Due is drawn in the regular weight.
                e.Graphics.DrawString("Due(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Two blank 15-unit steps are left above Signature.
            cntbill = cntbill + AddSpace + AddSpace
            ' Here Signature is right-aligned to 550, the same edge as the amounts, unlike the
            ' medium layout.
            e.Graphics.DrawString("Signature", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", (New Font("Calibri", 12, FontStyle.Regular))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The footer text on this layout uses 10 pt, smaller than the 12 pt used for the rest
            ' of the bill.
            e.Graphics.DrawString(strBillFooter, (New Font("Calibri", 10, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
            ' Only the last page reaches this line. It resets intSheetRow for the next print.
            intSheetRow = 0
            'STANDARDBILL110mm(Large) ENDS HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
            'STANDARDBILL210mm(A4) STARTE HERE/////////////////////////////////////////////////////////////////////////////////////////////////////
        Else
            ' Any strBillSize other than exactly "S", "M" or "L" lands in this layout, including
            ' an empty or lowercase value. cnt is kept outside the loop as before.
            Dim cnt As Integer
            Dim billproduct As String

            ' Headers are centred on an 800-unit width at 12 pt bold, yet the lines step only 15
            ' units, as on the small layout.
            e.Graphics.DrawString(strBillH1, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth header sits at 90, 20 units below the fifth.
            e.Graphics.DrawString(strBillH6, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)

            ' The customer block starts at 160 in 12 pt. The rule at 230 leaves 70 units for its
            ' five lines.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & _
                                   "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim & vbNewLine & "Phone : " & txtcontact.Text.Trim & vbNewLine & "Address : " & txtadd.Text.Trim,
                                   (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 160)
            ' This rule separates the customer block from the column heads at 265.
            e.Graphics.DrawString("____________________________________________________________________________________________", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 230)

            ' Only this layout adds separate HSN (cell 5) and Unit (cell 7) columns. HSN and Unit
            ' are left-aligned at fixed x positions, while the numeric columns are right-aligned.
            e.Graphics.DrawString("#", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 30 - e.Graphics.MeasureString("#", (New Font("Calibri", 12, FontStyle.Regular))).Width, 265)
            ' Particulars starts at 35, and the serial column is right-aligned to 30. The heads
            ' sit 35 units below the rule.
            e.Graphics.DrawString("Particulars", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 35, 265)
            ' HSN is left-aligned at 395. The HSN codes in the rows start at the same x.
            e.Graphics.DrawString("HSN", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 395, 265)
            ' Qty ends at 525, and Unit starts at 530, so the two read as a pair.
            e.Graphics.DrawString("Qty", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", (New Font("Calibri", 12, FontStyle.Bold))).Width, 265)
            e.Graphics.DrawString("Unit", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 530, 265)
            ' The remaining right edges are Rate 640, fifth column 690 and Amount 780.
            e.Graphics.DrawString("Rate", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", (New Font("Calibri", 12, FontStyle.Bold))).Width, 265)
            e.Graphics.DrawString(AddByColumn, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 690 - e.Graphics.MeasureString(AddByColumn, (New Font("Calibri", 12, FontStyle.Regular))).Width, 265)
            ' Amount ends at 780, 20 short of the 800 centring width.
            e.Graphics.DrawString("Amount", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", (New Font("Calibri", 12, FontStyle.Regular))).Width, 265)

            ' Item rows step by 25 here. Skipped rows still use up their slot because y depends on
            ' the grid index.
            Dim intFirst As Integer = intSheetRow
            ' Save comes before the 25-unit translation, so Restore can undo it for the totals.
            Dim gsRows = e.Graphics.Save()
            ' Rows step 25 here. A page that starts at row 30 shifts up 750.
            e.Graphics.TranslateTransform(0, -(intFirst * 25))
            ' The loop resumes at the row where the previous page stopped.
            For cnt = intFirst To dgbill.Rows.Count - 1
                ' With a margin bottom of 1100 and intFirst 0, row 31 passes (285 + 32*25 = 1085)
                ' and row 32 breaks (1110), so 32 rows fit on the first page.
                If cnt > intFirst AndAlso 285 + ((cnt - intFirst + 1) * 25) > e.MarginBounds.Bottom Then
                    ' Same hand-off as the other layouts: the next call redraws the header and
                    ' resumes at row cnt.
                    intSheetRow = cnt : e.HasMorePages = True : Exit Sub
                End If
                ' Only cell 0 is tested. On this layout cells 5 and 7 are read as well, so they
                ' must also hold values.
                If Not IsNothing(dgbill.Rows(cnt).Cells(0).Value) Then
                    ' The serial number is cnt + 1, right-aligned to x 30.
                    e.Graphics.DrawString(cnt + 1, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 30 - e.Graphics.MeasureString((cnt + 1).ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 285 + (cnt * 25))

                    ' Particulars joins cells 2 and 3, as on the other layouts.
                    billproduct = dgbill.Rows(cnt).Cells(2).Value.ToString + " " + dgbill.Rows(cnt).Cells(3).Value.ToString
                    ' Names over 45 characters become 42 plus "...", 45 characters in all. This is
                    ' the only layout that uses three dots.
                    If Len(billproduct) > 45 Then
                        ' For example, a 50-character name keeps its first 42 characters and gains
                        ' "...".
                        billproduct = Strings.Left(billproduct, 42) & "..."
                    End If
                    ' Product text starts at x 35.
                    e.Graphics.DrawString(billproduct, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 35, 285 + (cnt * 25))
                    ' The HSN code is drawn at 11 pt, one size smaller than the rest of the row.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(5).Value.ToString, (New Font("Calibri", 11, FontStyle.Regular)), Brushes.Black, 395, 285 + (cnt * 25))
                    ' The quantity from cell 6 is right-aligned to 525.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(6).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 285 + (cnt * 25))
                    ' The unit from cell 7 starts at 530, just past the quantity's right edge.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(7).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 530, 285 + (cnt * 25))

                    ' Rate is (cell 17 + cell 11) / cell 6, right-aligned to 640.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(cnt).Cells(6).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, 285 + (cnt * 25))

                    ' The fifth column prints as stored, right-aligned to 690.
                    e.Graphics.DrawString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(cnt).Cells(AddBy).Value.ToString, (New Font("Calibri", 12, FontStyle.Regular))).Width, 285 + (cnt * 25))

                    ' Amount is cell 17 + cell 11, right-aligned to 780.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(cnt).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(cnt).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, 285 + (cnt * 25))

                End If
            Next

            ' cnt equals Rows.Count after the loop, so the rule sits at 285 + 25 times the rows
            ' printed on this page (cnt - intFirst). With 3 rows that is 360.
            e.Graphics.Restore(gsRows)
            ' For a 50-row grid on a page that starts at row 32, this rule lands at 285 + 18*25 =
            ' 735.
            e.Graphics.DrawString("____________________________________________________________________________________________", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, 285 + ((cnt - intFirst) * 25))
            ' Totals start 20 units below that rule, and each summary line steps
            ' by the 20-unit AddSpace.
            Dim StartBill As Integer = 305 + ((cnt - intFirst) * 25)
            ' cntbill grows only when a summary line is drawn.
            Dim cntbill As Integer = 0
            ' This is the only layout whose summary step is 20, matching its larger page.
            Dim AddSpace As Integer = 20
            ' Reserves 13 × 20 = 260 units plus the footer measured at 11 pt, the size it is drawn
            ' in. With StartBill 755 and a footer 18 high, the total is 1033, which fits under
            ' 1100.
            If cnt > intFirst AndAlso StartBill + (13 * AddSpace) + e.Graphics.MeasureString(strBillFooter, (New Font("Calibri", 11, FontStyle.Regular))).Height > e.MarginBounds.Bottom Then
                ' Totals that do not fit move to the next page, where the loop runs zero times and
                ' StartBill is 305.
                intSheetRow = cnt : e.HasMorePages = True : Exit Sub
            End If


            ' The discount total from footer cell 11 prints only when it is above zero,
            ' right-aligned to 780.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Taxable Value from footer cell 12 prints on every bill.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace

            ' The tax lines appear only for a tax total above zero.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' An exact match on "VAT" prints one line. Anything else prints the CGST and SGST
                ' halves.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                Else
                    ' CGST and SGST use two 20-unit steps, 40 units in all.
                    e.Graphics.DrawString("CGST(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    ' Same even CGST/SGST split of cell 14 as the other layouts.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                    e.Graphics.DrawString("SGST(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                    cntbill = cntbill + AddSpace
                End If
            End If

            ' The Add. Discount line comes from lblRedeem and appears only when that value is
            ' above zero.
            If Val(lblRedeem.Text.Trim.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Add. Discount(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(lblRedeem.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Any nonzero round-off is listed.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Grand Total prints the label text unchanged, right-aligned to 780.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The double rule ends the totals block.
            e.Graphics.DrawString("============================================================================================", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 5, StartBill + cntbill)
            cntbill = cntbill + AddSpace

            ' The savings line is footer cell 9 less cell 17. It is shown whenever BoolSavedAmount
            ' is True.
            If BoolSavedAmount = True Then
                e.Graphics.DrawString("You Saved " & cur & " :", (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")) - Val(footer.Rows(0).Cells(17).Value.ToString.Replace(",", "")), SRD), (New Font("Calibri", 12, FontStyle.Bold))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' Same due formula as the other layouts.
            If DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))) > 0 And printAmountDue = True Then
                ' Due is drawn in the regular weight.
                e.Graphics.DrawString("Due(" & cur & ") :", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
                e.Graphics.DrawString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(DuePending + Val(lblGrdTotal.Text.Replace(",", "")) - (Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", ""))), SRD), (New Font("Calibri", 12, FontStyle.Regular))).Width, (StartBill + cntbill))
                cntbill = cntbill + AddSpace
            End If

            ' The signature gap is two 20-unit steps here, 40 units in all, against 30 on the roll
            ' layouts.
            cntbill = cntbill + AddSpace + AddSpace
            ' Signature is right-aligned to 780, the amount edge.
            e.Graphics.DrawString("Signature", (New Font("Calibri", 12, FontStyle.Regular)), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", (New Font("Calibri", 12, FontStyle.Regular))).Width, (StartBill + cntbill))
            cntbill = cntbill + AddSpace
            ' The footer text on A4 uses 11 pt, one size below the 12 pt body text.
            e.Graphics.DrawString(strBillFooter, (New Font("Calibri", 11, FontStyle.Regular)), Brushes.Black, 20, StartBill + cntbill)
            ' Only the last page reaches this line. It resets intSheetRow for the next print.
            intSheetRow = 0

        End If
        'STANDARDBILL210mm(A4) ENDS HERE/////////////////////////////////////////////////////////////////////////////////////////////////////

    End Sub
#End Region


End Class
