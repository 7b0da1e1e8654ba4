Partial Public Class OrderSales
    Inherits Form

    ' Next item row to print when a bill runs over onto another page.
    Private intSheetRow As Integer = 0

    ''' <summary>
    ''' Draws the bill, with the layout chosen by strBillSize. "S" centres on 280,
    ''' "M" on 400 and "L" on 580. Any other value, empty included, uses the 800-wide page layout.
    ''' A bill longer than the page goes on to another page, with the totals on the last one.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' Prints a sales bill one page at a time from the dgbill grid, the first row of the footer
        ' grid and several form controls, in one of four layouts chosen by strBillSize. Every
        ' layout follows the same order: centred header lines, a date, bill-number and customer
        ' block, column headings, item rows, a closing rule, then discount, taxable value, tax,
        ' round off, grand total, signature and footer text. The intSheetRow field carries the
        ' first grid row to print from one PrintPage call to the next. A call that runs out of
        ' room sets it and HasMorePages, then exits, and the call that draws the footer sets it
        ' back to 0. The branches differ in their x and y constants, font sizes, name-length
        ' limits and columns.
        Dim aa As String
        Dim col As Integer
        ' In single-line If form every statement joined by a colon belongs to its branch. "Roll
        ' Max" sets both the tax-percent header and column 13. Any other BillAtt sets both the
        ' discount header and column 11. Breaking this onto separate lines without a block If
        ' changes which assignments run.
        If BillAtt = "Roll Max" Then aa = strGstVat + "(%)" : col = 13 Else aa = "Discount(" + cur + ")" : col = 11

        ' Gpos is the y where the footer block begins. Each branch sets it from the number of rows
        ' drawn on the current page, so it holds a value only after that branch's item loop has
        ' finished without breaking to a new page.
        Dim Gpos As Integer
        ' i is the loop counter in every branch and is declared here, outside the loops, so it
        ' keeps its value when a loop ends. After a full pass it equals dgbill.Rows.Count. When
        ' intSheetRow already equals Rows.Count the loop body never runs and i stays at intFirst,
        ' which counts as zero rows on the page.
        Dim i As Integer

        ' Receipt-roll layout. All x positions are measured against a 280-unit width.
        ' Right-aligned text is drawn at its edge minus its measured width.
        If strBillSize = "S" Then
            'HEADER
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            ' Each header line is centred with x = (280 - width) / 2, so a 100-wide line starts at
            ' 90. Lines step 15 down, and H6 sits 20 below H5 to leave a gap.
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            'Header end

            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim() + vbCrLf + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)
            ' The three-line date, number and customer block starts at y 105. This rule at 135
            ' closes it before the column headings at 150.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)
            ' Serial numbers are right-aligned on x 15, so serials with more digits grow
            ' leftwards.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            ' Particulars is left-aligned at x 20, just right of the serial column that ends at
            ' 15, so item names start where this heading starts.
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            ' Qty, Rate, the middle column and Amount are right-aligned on 135, 185, 225 and 280,
            ' the same edges the row values use, so the figures line up under their headings.
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' This heading and the cell values printed under it both follow the col choice made at
            ' the top.
            e.Graphics.DrawString(aa, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - e.Graphics.MeasureString(aa, New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)


            ' The serial number and the y position both come from the grid index i, not from a
            ' count of printed rows. A skipped row therefore leaves a blank slot and a gap in the
            ' numbering.
            Dim intFirst As Integer = intSheetRow
            ' Saves the untranslated graphics state. The shift applied next only has to move the
            ' item rows, and Restore after the loop brings this state back so the closing rule and
            ' footer are placed at page-relative positions.
            Dim gsRows = e.Graphics.Save()
            ' Rows are drawn at 165 + i * 15 from the grid index, so shifting up by intFirst rows
            ' moves the first row of the page back to y 165. Example: a page that starts at row 55
            ' shifts up by 825, so row 55 lands at 165 + 825 - 825 = 165.
            e.Graphics.TranslateTransform(0, -(intFirst * 15))
            ' Starts at intSheetRow, which is 0 on the first page and, on later pages, the row
            ' where the previous page broke off. The header and column headings above are drawn on
            ' every page, continuation pages included.
            For i = intFirst To dgbill.Rows.Count - 1
                ' Breaks when the row about to be drawn would end below the bottom margin. The i >
                ' intFirst test means the first row of a page is always drawn, so printing still
                ' moves forward even when one row does not fit. Example: with MarginBounds.Bottom
                ' at 1000, offsets 0 to 54 pass (165 + 55 * 15 = 990) and offset 55 fails (1005),
                ' so a page holds 55 rows.
                If i > intFirst AndAlso 165 + ((i - intFirst + 1) * 15) > e.MarginBounds.Bottom Then
                    ' Row i is not drawn here; it becomes the first row of the next page. Setting
                    ' HasMorePages makes PrintDocument raise PrintPage again, and that call reads
                    ' intSheetRow back as its intFirst. Exiting here also skips the footer, which
                    ' is drawn only on the last page.
                    intSheetRow = i : e.HasMorePages = True : Exit Sub
                End If
                ' Only cell 0 is tested for Nothing. On every row that passes this test, cells 2,
                ' 3, 6, 7, 11, 17 and the col cell are read with .Value.ToString and must hold a
                ' value.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' The serial is i + 1, passed as an Integer that VB converts to text, and
                    ' measured from its string form so it right-aligns on 15. Grid row 55 prints
                    ' 56, whatever page it lands on.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 15 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' Particulars is cell 2, a space and cell 3, taken as one string for the
                    ' length limit below, so the joining space counts as one of the characters.
                    Dim c As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' Names over 12 characters are cut to 10 plus "..", so a printed name is never
                    ' longer than 12 characters.
                    If Len(c) > 12 Then c = Microsoft.VisualBasic.Left(c, 10) + ".."
                    ' Names are left-aligned at x 20 and not measured, so the 12-character cut
                    ' above is the only thing that keeps them clear of the Qty column.
                    e.Graphics.DrawString(c, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, 165 + (i * 15))
                    ' This layout prints quantity and unit (cell 7) together in one right-aligned
                    ' column. M and L print quantity only, and the page layout gives the unit its
                    ' own column.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString + " " + dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString + " " + dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' Rate is derived, not read: it is (cell 17 + cell 11) / cell 6. Commas are
                    ' stripped first because Val stops at the first character it cannot read, so
                    ' Val("1,200.00") gives 1. Example: cell 17 "1,200.00", cell 11 "50" and cell
                    ' 6 "5" give 1250 / 5 = 250, printed with SRD digits after the decimal point.
                    ' Val gives 0 for a blank or non-numeric quantity, and since the division is
                    ' on Doubles it does not throw.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' The col cell is printed as stored, without FormatNumber.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' In every layout Amount is cell 17 plus cell 11, whichever column col picks
                    ' for the middle column. With the numbers above it prints 1250, formatted with
                    ' SRD decimals.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                End If
            Next

            'line
            e.Graphics.Restore(gsRows)
            ' The graphics state was restored just above, so this rule uses page-relative y. Here
            ' i - intFirst is the number of rows on this page, not the number of rows on the whole
            ' bill.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + ((i - intFirst) * 15))
            ' End of line
            Gpos = 190 + ((i - intFirst) * 15)
            ' After the For loop i equals dgbill.Rows.Count, one past the last index. The closing
            ' rule falls one row step below the last slot and Gpos one step below the rule. Example:
            ' with 3 rows on the page the last item is at y 195, the rule at 220 and Gpos at 235. p is the
            ' running offset below Gpos and h is the step per footer line.
            Dim p As Integer = 0
            ' h is the step added to p after each footer line. It is 15 here, the same as the item
            ' rows at 8 pt.
            Dim h As Integer = 15
            ' Reserves room for the whole footer before drawing any of it. With every optional
            ' line shown, p reaches 10 * h before the footer text: six steps for discount, taxable
            ' value, CGST, SGST, round off and grand total, three blank steps after the double
            ' rule, and one after the signature. Adding the measured height of strBillFooter gives
            ' the lowest point the footer can reach; with Gpos 235 that is 235 + 150 plus the text
            ' height.
            If i > intFirst AndAlso Gpos + (10 * h) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                ' When the footer does not fit, intSheetRow is set to Rows.Count and a new page is
                ' started. On that page the loop has nothing to draw, i equals intFirst and this
                ' test is false, so the footer prints under the headings with Gpos at 190. Because
                ' the test needs at least one row on the page, a page with no rows always goes on
                ' to print the footer.
                intSheetRow = i : e.HasMorePages = True : Exit Sub
            End If

            'FOOTER
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' The discount is drawn only when cell 11 of footer row 0 is above zero. p grows
                ' only when a line is drawn, so a skipped line leaves no gap. footer must have at
                ' least one row.
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                ' The discount value comes from footer row 0, cell 11. Commas are stripped before
                ' Val and SRD decimals are applied after, and the value is right-aligned on 280
                ' like the Amount column.
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' The taxable value is always printed, even when it is zero.
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            ' Taxable value is footer cell 12, passed through the same Val and FormatNumber steps.
            ' A non-numeric cell prints as zero because Val returns 0 for it.
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
            p += h

            ' Tax is footer cell 14. The test is > 0, so a zero or negative value prints no tax
            ' line at all and p does not advance.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' Tax is printed only when footer cell 14 is above zero. "VAT" prints it as one
                ' line. Any other strGstVat splits it into CGST and SGST of half each, so 18.50
                ' prints as 9.25 twice.
                If strGstVat = "VAT" Then
                    ' The label is built from strGstVat itself, with the currency text cur in the
                    ' brackets.
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                Else
                    ' Each half is computed as a Double and formatted separately. Example: a cell
                    ' 14 of 18.51 gives 9.255 for both lines before FormatNumber rounds it to SRD
                    ' places.
                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                    ' SGST prints the same value as CGST, and p advances once for each of the two
                    ' lines.
                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                End If
            End If

            ' Only a non-zero round-off is printed; a zero value is left off the bill.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                ' Round off is read from the txtRoundOff box, not from the footer grid. The <> 0
                ' test means a negative value such as -0.40 prints as well.
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' Grand Total prints on every bill, after whichever optional lines came before it, so
            ' its y is Gpos plus one step for each line shown. Example: with discount and
            ' CGST/SGST shown and no round off, it sits at Gpos + 4 * h.
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            ' The grand total is printed from the label text as it stands, so its number format
            ' comes from lblGrdTotal and not from SRD.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width, Gpos + p)
            p += h
            ' The double rule closes the totals one step below the grand total.
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, Gpos + p)
            ' Three line steps of blank space are left above the signature.
            p += h + h + h
            ' Signature is right-aligned on 280, the same edge as the totals, three blank steps
            ' below the double rule.
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, Gpos + p)
            p += h
            ' The footer text is left-aligned at x 20 and is neither measured nor wrapped.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, Gpos + p)
            ' Resets the shared row pointer once the footer is printed, so the next print from
            ' this form starts again at grid row 0. Each early exit above leaves it pointing at
            ' the next row instead.
            intSheetRow = 0
            'End of BillSize S
            ''''''''''''''''''''''''''''''''''''_____M______'''''''''''''''''''''''''''''''''''''''''
        ElseIf strBillSize = "M" Then
            'Header
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            ' Medium roll: the same steps as S at 10 pt, centred on 400 with the right edge at
            ' 380.
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            ' H6 sits 25 below H5 here, against 20 in the S layout, which leaves more room before
            ' the details block at 125.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)
            'End of Header

            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim() + vbCrLf + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            ' This rule at 160 closes the details block that starts at 125.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)
            ' The # heading and the serials right-align on 20 in this layout, and Particulars
            ' starts at 25.
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            ' Headings right-align on 200, 260, 310 and 380, the same edges the row values use
            ' below.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(aa, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - e.Graphics.MeasureString(aa, New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)

            ' Same paging scheme as the S layout: intFirst is the first row for this page, and
            ' rows are shifted up by intFirst * 15 so that each page's first row sits at 190.
            Dim intFirst As Integer = intSheetRow
            Dim gsRows = e.Graphics.Save()
            e.Graphics.TranslateTransform(0, -(intFirst * 15))
            For i = intFirst To dgbill.Rows.Count - 1
                ' Row slots start at 190 and step 15. The test asks whether the bottom of the
                ' slot, 190 + (k + 1) * 15 for page offset k, passes the margin; the first row on
                ' a page is always drawn.
                If i > intFirst AndAlso 190 + ((i - intFirst + 1) * 15) > e.MarginBounds.Bottom Then
                    ' Same hand-over as in the S layout: row i opens the next page and the footer
                    ' is left for a later call.
                    intSheetRow = i : e.HasMorePages = True : Exit Sub
                End If
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    Dim c1 As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' Names over 20 characters are cut to 17 plus "..", 19 characters in all.
                    If Len(c1) > 20 Then c1 = Microsoft.VisualBasic.Left(c1, 17) + ".."
                    ' Names left-align at x 25 and are not measured, so they run toward the Qty
                    ' edge at 200.
                    e.Graphics.DrawString(c1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (i * 15))
                    ' Only the quantity is printed; this layout has no unit.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    ' Rate uses the same (cell 17 + cell 11) / cell 6 formula as the S layout and
                    ' is right-aligned on 260. Example: 1,200.00 plus 50 over a quantity of 5
                    ' again gives 250.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    ' The middle column is cell col, 13 for Roll Max and 11 otherwise, printed
                    ' unformatted and right-aligned on 310.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    ' Amount is cell 17 plus cell 11, right-aligned on 380; the footer values
                    ' below use the same right edge.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                End If
            Next
            'line
            e.Graphics.Restore(gsRows)
            ' Restore above removed the row shift, so this y counts only the rows drawn on this
            ' page. A totals-only page puts the rule at 190, just under the headings at 175.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + ((i - intFirst) * 15))
            ' End of line

            Gpos = 205 + ((i - intFirst) * 15)
            ' Here the closing rule is at 190 + 15 per row on the page and Gpos is 15 lower. Example:
            ' with 3 rows on the page the last item is at 220, the rule at 235 and Gpos at 250.
            Dim p As Integer = 0
            ' h stays 15 here even though the font is 10 pt, so footer lines step the same
            ' distance as item rows.
            Dim h As Integer = 15
            ' Same worst-case reserve as the S layout: ten steps of 15, plus strBillFooter
            ' measured at 10 pt, the size it is drawn at. Example: with Gpos 250, 250 + 150 plus
            ' the text height must stay within MarginBounds.Bottom.
            If i > intFirst AndAlso Gpos + (10 * h) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                ' When the footer would overflow, the next page carries only the header, the
                ' headings, the rule and the footer.
                intSheetRow = i : e.HasMorePages = True : Exit Sub
            End If

            'FOOTER
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' The discount label is at x 20 and its value is right-aligned on 380. The line
                ' prints only when footer cell 11 is above zero.
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If
            ' Taxable value, footer cell 12, takes the first footer slot when no discount line was
            ' drawn, so it lands at Gpos itself.
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
            p += h


            ' Tax can take zero, one or two footer steps here, which moves every line below it
            ' down by up to 30.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                Else
                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    ' Both half-value lines right-align on 380 and each takes one 15-unit step.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                End If
            End If

            ' Round off is tested on the trimmed text of txtRoundOff. Val reads a leading minus
            ' sign, so -0.40 counts as non-zero and prints.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' The grand total label and value share one y. The value is the text lblGrdTotal shows
            ' on the form, right-aligned on 380.
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width, Gpos + p)
            p += h
            ' The double rule closes the totals one step under the grand total; the signature
            ' follows three steps lower.
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, Gpos + p)
            p += h + h + h
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, Gpos + p)
            p += h
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Gpos + p)
            ' Clears the row pointer after the M footer is drawn, as the other layouts do.
            intSheetRow = 0

            'End of BillSize M
            ''''''''''''''''''''''''''''''_____Size L______
        ElseIf strBillSize = "L" Then
            'Header
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            ' Large roll: 12 pt bold header lines are centred on 580 and step 20, with a 30 gap
            ' before H6 at 120.
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)


            'End of Header

            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim() + vbCrLf + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)
            ' The three-line details block starts at 150, this rule at 190 closes it, and the
            ' headings follow at 210.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)
            ' The # heading and the serials right-align on 20, and Particulars starts at 25.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            ' The Qty heading is drawn and measured at 10 pt, while the headings around it are 12
            ' pt. It right-aligns on 335, like the quantities below it.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(aa, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - e.Graphics.MeasureString(aa, New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)

            ' Rows here step 20, so both the shift and the slot positions use 20 instead of 15.
            Dim intFirst As Integer = intSheetRow
            Dim gsRows = e.Graphics.Save()
            ' Example: a page starting at row 30 shifts up by 600, which puts row 30 at 225.
            e.Graphics.TranslateTransform(0, -(intFirst * 20))
            For i = intFirst To dgbill.Rows.Count - 1
                ' With MarginBounds.Bottom at 1000, offsets up to 37 fit (225 + 38 * 20 = 985) and
                ' offset 38 breaks (1005), so a page holds 38 rows.
                If i > intFirst AndAlso 225 + ((i - intFirst + 1) * 20) > e.MarginBounds.Bottom Then
                    intSheetRow = i : e.HasMorePages = True : Exit Sub
                End If
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' Serials right-align on 20 at 12 pt, each at 225 + i * 20 before the shift is
                    ' applied.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    Dim c1 As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' Names over 29 characters are cut to 27 plus "..", 29 characters in all.
                    If Len(c1) > 29 Then c1 = Microsoft.VisualBasic.Left(c1, 27) + ".."
                    ' Names left-align at x 25 and are not measured, so they run toward the Qty
                    ' edge at 335.
                    e.Graphics.DrawString(c1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (i * 20))
                    ' Quantity only, from cell 6, right-aligned on 335 at 12 pt.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    ' Rate is the same derived (cell 17 + cell 11) / cell 6 value, right-aligned
                    ' on 415.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    ' The cell col value prints unformatted and right-aligned on 475, and Amount
                    ' follows on 550.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                End If
            Next
            'line
            e.Graphics.Restore(gsRows)
            ' The rule sits at 225 plus one 20-unit step for each row on this page. A totals-only
            ' page draws it at 225, just under the headings at 210.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + ((i - intFirst) * 20))
            ' End of line

            Gpos = 240 + ((i - intFirst) * 20)
            ' Item rows and footer lines step 20 here. Example: with 3 rows on the page the last item is at
            ' 265, the rule at 285 and Gpos at 300.
            Dim p As Integer = 0
            ' h is 20 here to match the 12 pt totals, so the worst-case footer reserve becomes
            ' 200.
            Dim h As Integer = 20
            ' strBillFooter is measured at 10 pt, the size it is drawn at the end, while the
            ' totals above it use 12 pt. Example: with Gpos 300, 300 + 200 plus the text height
            ' must fit above MarginBounds.Bottom.
            If i > intFirst AndAlso Gpos + (10 * h) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                intSheetRow = i : e.HasMorePages = True : Exit Sub
            End If

            'FOOTER
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' Footer values right-align on 550, the same edge as the Amount column.
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
            p += h


            ' A positive cell 14 adds one 20-unit step for VAT, or two steps for the CGST and SGST
            ' pair.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                Else
                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                End If
            End If

            ' Round off comes from txtRoundOff, as in the other layouts, and prints only when it
            ' is non-zero.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' The grand total is the text of lblGrdTotal, right-aligned on 550 with its label at x
            ' 20.
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
            p += h
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Gpos + p)
            ' Three blank 20-unit steps, 60 in all, separate the double rule from the signature.
            p += h + h + h
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Gpos + p)
            p += h
            ' The footer text stays at 10 pt here, smaller than the rest of this layout, and
            ' starts at x 20 one step under the signature.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Gpos + p)
            ' Puts the row pointer back to 0 after the last page of an L bill.
            intSheetRow = 0
            'End of BILL SIZE L

        Else
            'Header
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            ' Centred on 800 with the right edge at 780. Header lines step 20 for the 12 pt font.
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            ' Default layout for any strBillSize other than S, M or L. Header lines use the same y
            ' values as the L layout but are centred on 800.
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            'End of Header

            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "Entry No. : " + lblbillno.Text.Trim() + vbCrLf + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)
            ' This layout labels the bill number "Entry No.", where the roll layouts use "In.
            ' Number".
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)
            ' Serials and the # heading right-align on 30, and Particulars starts at 35.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            ' Only this layout has HSN (cell 5) and Unit (cell 7) columns, both left-aligned at a
            ' fixed x.
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            ' The Unit heading is left-aligned at 530, just right of the Qty edge at 525, matching
            ' the unit text drawn under it.
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            ' The Rate, middle-column and Amount headings right-align on 640, 690 and 780.
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(aa, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - e.Graphics.MeasureString(aa, New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)

            ' Same paging scheme with a 25-unit row step, so rows start at 240 on every page.
            Dim intFirst As Integer = intSheetRow
            Dim gsRows = e.Graphics.Save()
            ' Example: a page starting at row 28 shifts up by 700, which puts row 28 at 240.
            e.Graphics.TranslateTransform(0, -(intFirst * 25))
            For i = intFirst To dgbill.Rows.Count - 1
                ' With MarginBounds.Bottom at 1000, offsets up to 29 fit (240 + 30 * 25 = 990) and
                ' offset 30 breaks (1015), so a page holds 30 rows.
                If i > intFirst AndAlso 240 + ((i - intFirst + 1) * 25) > e.MarginBounds.Bottom Then
                    intSheetRow = i : e.HasMorePages = True : Exit Sub
                End If
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' Serials right-align on 30 at 12 pt, at 240 + i * 25 before the shift is
                    ' applied.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    Dim c1 As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' Names over 45 characters are cut to 42 plus "...", 45 characters in all.
                    ' Particulars has room from x 35 up to the HSN column at 395.
                    If Len(c1) > 45 Then c1 = Microsoft.VisualBasic.Left(c1, 42) + "..."
                    e.Graphics.DrawString(c1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (i * 25))
                    ' HSN is cell 5, drawn at 11 pt and left-aligned at 395. It is read only in
                    ' this layout and, like the other cells, must hold a value.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(5).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (i * 25))
                    ' Quantity right-aligns on 525, and its unit starts 5 units further right at
                    ' 530.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (i * 25))
                    ' Rate keeps the shared formula, (cell 17 + cell 11) / cell 6, right-aligned
                    ' on 640.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    ' The col cell prints unformatted on 690, so its number style is whatever the
                    ' grid holds.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(col).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    ' Amount right-aligns on 780, the edge that every footer value below also
                    ' uses.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                End If
            Next
            'line
            e.Graphics.Restore(gsRows)
            ' The rule sits at 240 plus one 25-unit step for each row on this page. A totals-only
            ' page draws it at 240, under the headings at 220.
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + ((i - intFirst) * 25))
            ' End of line

            Gpos = 260 + ((i - intFirst) * 25)
            ' Rows step 25 and footer lines step 20. Example: with 3 rows on the page the last item is at 290,
            ' the rule at 315 and Gpos at 335.
            Dim p As Integer = 0
            ' h is 20 for the footer while rows step 25, so the totals are packed closer together
            ' than the item rows.
            Dim h As Integer = 20
            ' The reserve is 10 * 20 = 200, plus strBillFooter measured at 11 pt, the size it is
            ' drawn at. Example: with Gpos 335, 535 plus the text height must stay within
            ' MarginBounds.Bottom.
            If i > intFirst AndAlso Gpos + (10 * h) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                intSheetRow = i : e.HasMorePages = True : Exit Sub
            End If


            'FOOTER
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                ' Discount appears only when footer cell 11 is positive, with its value
                ' right-aligned on 780.
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' Taxable value, footer cell 12, lands at Gpos when no discount line came first, and
            ' at Gpos + 20 otherwise.
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
            p += h


            ' VAT gives one line, and any other strGstVat gives the CGST and SGST halves, each 20
            ' below the previous line.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                Else
                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                    p += h
                End If
            End If

            ' Round off comes from txtRoundOff and is shown for any non-zero value, negative
            ' values included.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
                p += h
            End If

            ' The grand total is the text from lblGrdTotal, right-aligned on 780 with its label at
            ' x 20.
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Gpos + p)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Gpos + p)
            p += h
            e.Graphics.DrawString("============================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Gpos + p)
            p += h + h + h
            ' Signature right-aligns on 780, 60 below the double rule.
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Gpos + p)
            p += h
            ' The footer text is drawn at 11 pt, left-aligned at x 20 and 20 below the signature;
            ' it is the last thing drawn on the bill.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, Gpos + p)
            ' Resetting the row pointer ends the job, so the next print starts at grid row 0.
            intSheetRow = 0
        End If

    End Sub
End Class
