' Draws a bill on the printed page, using only the form's current state, whenever
' PrintDocumentBill raises PrintPage. strBillSize chooses one of four fixed layouts: "S", "M",
' "L", or any other value. The layouts differ in page width, font size, row spacing and columns.
' Each layout runs the same path: six centred header lines, a date, number and party block, column
' headings, item rows from dgbill, then totals from footer row 0, txtRoundOff and lblGrdTotal, and
' finally a signature line and strBillFooter. The handler only reads these controls and fields and
' never changes them, so they must be filled before printing starts.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports MySql.Data
Imports System.Math

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Positions are hard-coded page coordinates. Text is either drawn from a fixed left x, or
    ''' right-aligned by subtracting its MeasureString width from a column's right edge.
    ''' e.HasMorePages is never set, so each print job is this single page.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' Narrow layout: centring and right edges use a 280-wide page, all text is 8 point
        ' Calibri, and both item rows and footer lines are 15 apart.
        If strBillSize = "S" Then
            ' Centring puts the text's left edge at half the leftover width. A heading 100 wide
            ' starts at (280 - 100) / 2 = 90.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)

            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)

            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)


            ' The sixth header line sits 20 below the fifth instead of 15, which leaves a slightly
            ' larger gap before the details block.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)


            ' A single DrawString prints three lines split by vbNewLine: the date in 12-hour form
            ' with AM/PM and a full month name, the number from lblbillno, and then the name and
            ' GSTIN on one line. The divider below starts 30 lower to clear it.
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbNewLine + "In. Number   : " + lblbillno.Text.Trim() + vbNewLine + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 5, 105)

            ' The divider is a run of underscores whose visible length depends on the font, so it
            ' has to be kept in step with the page width by hand.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 5, 135)
            ' Column rules here: "#" ends at x 15, Particulars starts at 20, Qty ends at 135, Rate
            ' at 185, tax percent at 225 and Amount at 280. The row loop below uses the same
            ' edges.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, 150)

            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)

            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' The tax column heading is built from strGstVat, so it reads, for example, "VAT(%)"
            ' or whatever text that field holds.
            e.Graphics.DrawString(strGstVat + "(%)", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 225 - e.Graphics.MeasureString(strGstVat + "(%)", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' i is declared outside the loop so that its value after Next, which is
            ' dgbill.Rows.Count, can place the closing divider and the footer below every grid
            ' slot.
            Dim i As Integer
            ' Rows whose cell 0 is Nothing are skipped but still take up their slot, because y is
            ' computed from i and not from a count of printed rows. With no rows at all, i stays
            ' 0.
            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' The serial number is the grid index plus one, so a skipped row also leaves a
                    ' gap in the numbering. The Integer is converted to text implicitly for
                    ' DrawString.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 15 - e.Graphics.MeasureString((i + 1).ToString(), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + i * 15)
                    ' Any row that has a value in cell 0 must also have non-Nothing values in
                    ' cells 2, 3, 6, 7, 11, 13 and 17. Otherwise the .ToString calls in this block
                    ' throw and the page is not drawn.
                    Dim PrnPaticular As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString

                    ' Long names are cut to fit the 20–135 column. A 15-character name becomes its
                    ' first 10 characters plus "..", which is 12 characters. Names of exactly 12
                    ' or fewer pass through unchanged.
                    If Len(PrnPaticular) > 12 Then
                        PrnPaticular = Microsoft.VisualBasic.Left(PrnPaticular, 10) + ".."
                    End If
                    e.Graphics.DrawString(PrnPaticular, New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 20, 165 + i * 15)


                    ' In this layout the Qty column shows cell 6 and cell 7 joined by a space,
                    ' right-aligned so that the text ends at 135.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString + " " + dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString + " " + dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + i * 15)
                    ' The rate is the row amount divided by the quantity in cell 6. Commas are
                    ' stripped first so that Val can read grouped numbers like "1,250.50". For
                    ' example, cell 17 = 200 and cell 11 = 36 with quantity 4 gives 236 / 4 = 59,
                    ' formatted to PRD decimals.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + i * 15)
                    ' The tax percent from cell 13 is printed exactly as the grid holds it,
                    ' without FormatNumber.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + i * 15)
                    ' The row amount is cell 17 + cell 11 after comma stripping, which is the same
                    ' numerator as the rate: 200 + 36 prints as 236 at PRD decimals.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + i * 15)

                End If
            Next
            ' After the loop, i equals the row count, so this divider follows the last slot. Three
            ' rows give y = 175 + 3 * 15 = 220.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 5, 175 + i * 15)

            'Footer
            Dim j As Integer = 190 + i * 15
            ' Footer lines start at j. TotalAmt is a running offset that grows by TotalInc only
            ' after a line is actually drawn, so optional lines that are skipped leave no blank
            ' gaps.
            Dim TotalAmt As Integer = 0
            Dim TotalInc As Integer = 15
            ' The discount line appears only when cell 11 of footer row 0 is above zero. footer
            ' must have at least one row with values in cells 11, 12 and 14, or these reads throw.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            ' The taxable value from footer cell 12 is printed unconditionally, even when it is
            ' zero.
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' The tax lines are printed only when the total tax in footer cell 14 is positive. A
            ' zero or negative value prints nothing.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' An exact, case-sensitive match on "VAT" prints one combined tax line. Any other
                ' strGstVat value falls through to the two-line CGST/SGST split.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)

                    TotalAmt += TotalInc
                Else

                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    ' The split prints half of cell 14 on each line. A tax of 36 shows CGST 18 and
                    ' SGST 18. An odd last digit is divided as a Double, so 36.05 gives 18.025
                    ' before FormatNumber rounds it to PRD decimals.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                    ' SGST repeats the same half as CGST, so the two printed lines always add back
                    ' to the value in cell 14, apart from display rounding.
                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                End If
            End If
            ' Only a non-zero round-off gets a line. Zero or unreadable text in
            ' txtRoundOff prints nothing here, and the grand total below is still printed as it
            ' stands.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                ' Val keeps the sign, so a negative round-off prints as a negative amount on this
                ' line.
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            ' The grand total is copied from lblGrdTotal as text. It is not recomputed from the
            ' lines above and not reformatted with PRD, so it shows whatever format that label
            ' already has.
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim(), New Font("Calibri", 8, FontStyle.Bold), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim(), New Font("Calibri", 8, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc

            ' The double rule marks the end of the totals block.
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 5, j + TotalAmt)


            ' These three steps leave 45 of blank space for a handwritten signature. With three
            ' rows, GST tax and a round-off, j = 235 gives: taxable 235, CGST 250, SGST 265,
            ' round-off 280, grand total 295, rule 310, and the signature at 355.
            TotalAmt += TotalInc
            TotalAmt += TotalInc
            TotalAmt += TotalInc

            ' The signature label is right-aligned to the Amount edge so that it sits under the
            ' totals.
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' The footer text goes one step below the signature and is drawn with no width limit,
            ' so a long strBillFooter simply runs past the right edge.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Drawing.Brushes.Black, 20, j + TotalAmt)
        ElseIf strBillSize = "M" Then

            ' Medium layout: a 400-wide page with 10 point text. Rows and footer lines are still
            ' 15 apart, even though the font is larger.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)

            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)

            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)


            ' The sixth header line is placed 25 below the fifth, which is a larger gap than in
            ' the narrow layout.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)


            ' The three-line details block starts at 125, and the divider follows 35 lower.
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbNewLine + "In. Number   : " + lblbillno.Text.Trim() + vbNewLine + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 5, 125)

            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 5, 160)
            ' Column rules here: "#" ends at 20, Particulars starts at 25, Qty ends at 200, Rate
            ' at 260, tax percent at 310 and Amount at 380.
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 25, 175)

            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)

            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(strGstVat + "(%)", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 310 - e.Graphics.MeasureString(strGstVat + "(%)", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)

            Dim i As Integer
            ' The loop follows the same skipping and slot rules as the narrow layout, with rows
            ' starting at y 190.
            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString(), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + i * 15)
                    Dim PrnPaticular As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' The cut-off for Particulars is 20 characters. A longer name keeps its first
                    ' 17 characters plus "..", which is 19 characters.
                    If Len(PrnPaticular) > 20 Then
                        PrnPaticular = Microsoft.VisualBasic.Left(PrnPaticular, 17) + ".."
                    End If
                    e.Graphics.DrawString(PrnPaticular, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 25, 190 + i * 15)


                    ' Unlike the narrow layout, Qty shows only cell 6, without the text from cell
                    ' 7.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + i * 15)
                    ' The rate uses the same formula as the narrow layout: (cell 17 + cell 11) /
                    ' cell 6, with commas removed.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + i * 15)
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + i * 15)
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + i * 15)

                End If
            Next
            ' This divider uses the same y formula as the rows, so it falls in the slot after the
            ' last grid index. With 3 rows it is at 190 + 45 = 235.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 5, 190 + i * 15)

            'Footer
            Dim j As Integer = 205 + i * 15
            ' Footer lines start at j = 205 + i * 15, one step below that divider, and the offset
            ' rules are the same as in the narrow layout.
            Dim TotalAmt As Integer = 0
            Dim TotalInc As Integer = 15
            ' The discount line is drawn only when cell 11 is positive, exactly as in the narrow
            ' layout, with amounts ending at 380.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' Tax lines appear only for a positive cell 14. They show either a single VAT line or
            ' half of the value on each of CGST and SGST.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)

                    TotalAmt += TotalInc
                Else
                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                End If
            End If
            ' The round-off line, its sign and its skip-on-zero behaviour work as in the narrow
            ' layout.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            ' The grand total is the label text as it stands, right-aligned to 380.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim(), New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim(), New Font("Calibri", 10, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 5, j + TotalAmt)
            ' Three empty steps leave 45 of space between the double rule and the signature label.
            TotalAmt += TotalInc
            TotalAmt += TotalInc
            TotalAmt += TotalInc
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' strBillFooter is printed at 10 point, one step below the signature.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 20, j + TotalAmt)

        ElseIf strBillSize = "L" Then
            ' Large layout: a 580-wide page with 12 point text. Header lines are 20 apart and item
            ' rows 20 apart, but footer lines keep steps of 15.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)

            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)

            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)


            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)


            ' The details block starts at 150, and the divider follows at 190.
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbNewLine + "In. Number   : " + lblbillno.Text.Trim() + vbNewLine + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 150)

            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 190)
            ' Column rules here: "#" ends at 20, Particulars starts at 25, Qty ends at 335, Rate
            ' at 415, tax percent at 475 and Amount at 550.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 25, 210)

            ' The Qty heading is set in 10 point, while the other headings on this line use 12.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Drawing.Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)

            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(strGstVat + "(%)", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 475 - e.Graphics.MeasureString(strGstVat + "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)

            Dim i As Integer
            ' Rows start at 225 and step by 20 per grid index, including the slots of skipped
            ' rows.
            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then

                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + i * 20)
                    Dim PrnPaticular As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' The cut-off is 29 characters. A longer name keeps its first 27 characters
                    ' plus "..", so the result is exactly 29.
                    If Len(PrnPaticular) > 29 Then
                        PrnPaticular = Microsoft.VisualBasic.Left(PrnPaticular, 27) + ".."
                    End If
                    e.Graphics.DrawString(PrnPaticular, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 25, 225 + i * 20)


                    ' As in the medium layout, only the quantity from cell 6 is shown, without
                    ' cell 7.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + i * 20)
                    ' Same rate rule: 200 + 36 over a quantity of 4 prints 59 at PRD decimals.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + i * 20)
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + i * 20)
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + i * 20)

                End If
            Next
            ' With 3 rows, the divider is at 225 + 3 * 20 = 285, the slot after the last row.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 225 + i * 20)

            'Footer
            Dim j As Integer = 240 + i * 20
            ' j = 240 + i * 20 starts the footer 15 below the divider, and TotalAmt builds the
            ' offsets from there.
            Dim TotalAmt As Integer = 0
            ' Footer lines here use steps of 15, while item rows above use 20, so the totals block
            ' is tighter than the item list.
            Dim TotalInc As Integer = 15
            ' The discount line, amount right-aligned to 550, appears only when footer cell 11 is
            ' positive.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' The tax block needs a positive cell 14. "VAT" prints the whole amount; any other
            ' strGstVat prints half on each of two lines.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)

                    TotalAmt += TotalInc

                Else

                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                End If
            End If
            ' The round-off line is printed only for a non-zero value, with the same sign handling
            ' as the other layouts.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            ' The grand total text comes from lblGrdTotal unchanged, ending at 550.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim(), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim(), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, j + TotalAmt)
            ' This step and the two after it leave 45 of blank space below the double rule for
            ' signing.
            TotalAmt += TotalInc
            TotalAmt += TotalInc
            TotalAmt += TotalInc

            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' The footer text is drawn at 10 point, smaller than the rest of this layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Drawing.Brushes.Black, 20, j + TotalAmt)
        Else
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 25)

            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 55)

            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)


            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)


            ' The details block starts at 160, leaving room after the last header line at 90.
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbNewLine + "In. Number   : " + lblbillno.Text.Trim() + vbNewLine + "Name : " + cmbname.Text.Trim() + "  GSTIN : " + txtTIN.Text.Trim(), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 160)


            ' The underscore divider is longer here to span the 800-wide page.
            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 205)

            ' Column rules here: "#" ends at 30, Particulars starts at 35, HSN starts at 395, Qty
            ' ends at 525, Unit starts at 530, Rate ends at 640, tax percent at 690 and Amount at
            ' 780.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 35, 220)
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(strGstVat + "(%)", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 690 - e.Graphics.MeasureString(strGstVat + "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)

            Dim i As Integer
            For i = 0 To dgbill.Rows.Count - 1
                ' The same skip rule applies: a Nothing in cell 0 drops the row but keeps its
                ' 25-high slot.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then

                    ' Row y is 240 + i * 25, so the third grid row (i = 2) prints at 290.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 30 - e.Graphics.MeasureString((i + 1).ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + i * 25)
                    Dim PrnPaticular As String = dgbill.Rows(i).Cells(2).Value.ToString + " " + dgbill.Rows(i).Cells(3).Value.ToString
                    ' The cut-off is 45 characters, and three dots are used here. A longer name
                    ' becomes its first 42 characters plus "...", exactly 45.
                    If Len(PrnPaticular) > 45 Then
                        PrnPaticular = Microsoft.VisualBasic.Left(PrnPaticular, 42) + "..."
                    End If
                    e.Graphics.DrawString(PrnPaticular, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 35, 240 + i * 25)
                    ' HSN text comes from cell 5 and is printed left-aligned at 395 in 11 point,
                    ' one size smaller than the row.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(5).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Drawing.Brushes.Black, 395, 240 + i * 25)
                    ' The quantity from cell 6 is right-aligned to 525, and the unit from cell 7
                    ' starts just after it at 530.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + i * 25)
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 530, 240 + i * 25)
                    ' This layout reads cells 16 and 10 for the rate, one index below the 17 and
                    ' 11 used by the other three layouts. With cell 16 = 500, cell 10 = 90 and
                    ' quantity 5, it prints 118.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(16).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(16).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + i * 25)
                    ' The tax percent here comes from cell 12, again one below the cell 13 used
                    ' elsewhere.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(12).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(12).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + i * 25)
                    ' The amount here is cell 16 + cell 10, the rate's numerator.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(16).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(16).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + i * 25)

                End If
            Next
            ' With 3 rows, the closing divider is at 240 + 75 = 315.
            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, 240 + i * 25)

            'Footer
            Dim j As Integer = 260 + i * 25
            ' The footer starts 20 below the divider, at j = 260 + i * 25.
            Dim TotalAmt As Integer = 0
            ' Footer lines in this layout are 20 apart, so the three spacing steps after the
            ' double rule leave 60 of blank space.
            Dim TotalInc As Integer = 20
            ' The discount line appears only when footer cell 11 is positive. Its amount ends at
            ' 780.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Taxable Value(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' The tax lines follow the same rules as the other layouts: nothing unless cell 14 is
            ' positive, then VAT whole or CGST/SGST halves.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat + "(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)

                    TotalAmt += TotalInc
                Else

                    e.Graphics.DrawString("CGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                    e.Graphics.DrawString("SGST(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                    TotalAmt += TotalInc

                End If
            End If
            ' A non-zero round-off adds one line and pushes the grand total down by 20.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
                TotalAmt += TotalInc
            End If
            e.Graphics.DrawString("Grand Total(" + cur + ") :", New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 20, j + TotalAmt)
            ' The grand total is the label text right-aligned to 780, with no recalculation.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim(), New Font("Calibri", 12, FontStyle.Bold), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim(), New Font("Calibri", 12, FontStyle.Bold)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            e.Graphics.DrawString("=======================================================================================", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 5, j + TotalAmt)
            TotalAmt += TotalInc
            TotalAmt += TotalInc
            ' After this third step, the signature sits 80 below the double rule: one step taken
            ' after the rule plus three empty steps of 20.
            TotalAmt += TotalInc

            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Drawing.Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, j + TotalAmt)
            TotalAmt += TotalInc
            ' strBillFooter is drawn at 11 point, starting at x 20, one line below the signature.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Drawing.Brushes.Black, 20, j + TotalAmt)

        End If
    End Sub
End Class
