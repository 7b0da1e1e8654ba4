' Prints the estimate shown on the form. The PrintPage handler reads the item grid dgbill, the
' first row of the totals grid footer, the heading strings strBillH1 to strBillH6, strBillFooter
' and several form controls. It draws a centred heading block, the bill details, column titles,
' one line per item and a totals block, placing each line at a fixed offset plus a step per row.
' intSheetRow is the state carried from one call to the next. In the wide layout a call that runs
' out of room stores the next item row there and sets HasMorePages, so the printing framework
' calls the handler again for the following page. The field is set back to zero once the totals
' have been drawn. Numbers are parsed from grid text with Val after their commas are removed, then
' reformatted to SRD decimal places with FormatNumber.
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    ' Next sheet-layout item row to print when a bill runs over onto another page.
    Private intSheetRow As Integer = 0

    ''' <summary>
    ''' Draws the estimate in one of four layouts picked by strBillSize. "S"
    ''' centres on a 280-unit width, "M" on 400 and "L" on 580. Any other value, including an empty
    ''' one, falls to the 800-wide layout, which adds HSN and Unit columns. Only that layout carries
    ''' rows that run past the page's bottom margin, and the totals after them, over to another page.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' The counters incr, Loop1, nlin and sizwidth are read again after their loops. When a VB
        ' For loop runs to its end, the counter holds one past the last index, so each layout uses
        ' it as Rows.Count when it places the closing rule and the totals.
        Dim incr, Loop1, x1 As Integer
        Dim prodp As String
        Dim yaxis, prwidth, grswidth As Integer
        Dim nlin, ynlin, npnlin, sizwidth, dc As Integer
        Dim Prt As String
        Dim tabct As Integer
        Dim Discount As String
        ' In "Roll Max" mode the fourth numeric column shows item cell 13 under a strGstVat "(%)"
        ' title. In any other mode it shows item cell 11 under a "Discount" title. dc keeps the
        ' chosen cell index for the row loops of all four layouts.
        If BillAtt = "Roll Max" Then
            Discount = strGstVat & "(%)"
            dc = 13
        Else
            Discount = "Discount(" & cur & ")"
            dc = 11
        End If
        If strBillSize = "S" Then
            ' Each heading is centred by taking its measured width from the 280-unit layout width
            ' and halving what is left. A heading that measures 100 units starts at x = 90. The
            ' first five headings are 15 units apart, and the sixth sits 20 below the fifth.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            ' The date uses a 12-hour clock with an AM/PM marker. The three detail lines are
            ' joined with vbCrLf and drawn by one DrawString call, so they stack at the font's
            ' line height from y = 105. The rule at 135 sits below that block.
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim + vbCrLf + "Name : " + cmbname.Text.Trim + "  GSTIN : " + txtTIN.Text.Trim, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)
            ' Column titles, and the numbers under them, are right-aligned. Each x position is the
            ' column's right edge (15, 135, 185, 225 or 280) minus the measured text width, so
            ' values of any length end flush on the same edge. Only "Particulars" is left-aligned,
            ' at x = 20.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - (e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width), 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - (e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width), 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - (e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width), 150)
            e.Graphics.DrawString(Discount, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - (e.Graphics.MeasureString(Discount, New Font("Calibri", 8, FontStyle.Bold)).Width), 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width), 150)
            ' One 8 pt regular font serves every item row. End Using disposes it once the loop has
            ' finished.
            Using rowFont As New Font("Calibri", 8, FontStyle.Regular)
            For incr = 0 To dgbill.Rows.Count - 1
                ' A grid row whose first cell holds no value is not drawn. Its y position still
                ' comes from its index, so it leaves its 15-unit slot blank. The printed numbers
                ' follow the grid index, with row incr shown as incr + 1.
                If IsNothing(dgbill.Rows(incr).Cells(0).Value) = False Then
                    e.Graphics.DrawString(incr + 1, rowFont, Brushes.Black, 15 - (e.Graphics.MeasureString((incr + 1).ToString, rowFont).Width), 165 + (incr * 15))
                    ' Particulars joins item cells 2 and 3 with a space. Text longer than 12
                    ' characters is cut to 10 and given "..", so a 15-character name prints as 12
                    ' characters.
                    prodp = dgbill.Rows(incr).Cells(2).Value.ToString & " " & dgbill.Rows(incr).Cells(3).Value.ToString
                    If Len(prodp) > 12 Then
                        prodp = Microsoft.VisualBasic.Left(prodp, 10) & ".."
                    End If
                    e.Graphics.DrawString(prodp, rowFont, Brushes.Black, 20, 165 + (incr * 15))
                    ' In this layout the Qty column shows item cell 6 and cell 7 together, with a
                    ' space between them, right-aligned at 135.
                    e.Graphics.DrawString(dgbill.Rows(incr).Cells(6).Value.ToString & " " & dgbill.Rows(incr).Cells(7).Value.ToString, rowFont, Brushes.Black, 135 - (e.Graphics.MeasureString(dgbill.Rows(incr).Cells(6).Value.ToString & " " & dgbill.Rows(incr).Cells(7).Value.ToString, rowFont).Width), 165 + (incr * 15))
                    ' Rate is not read from the grid; it is worked out. The row amount (cell 17
                    ' plus cell 11) is divided by the quantity in cell 6. Each value is parsed
                    ' with Val after its commas are removed, because Val stops at the first
                    ' character it cannot read and would turn "1,000" into 1. For cell 17
                    ' "1,000.00", cell 11 "50" and quantity 3, the rate is 1050 / 3, printed as
                    ' 350.00 when SRD is 2.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(incr).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(incr).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(incr).Cells(6).Value.ToString.Replace(",", ""))), SRD), rowFont, Brushes.Black, 185 - (e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(incr).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(incr).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(incr).Cells(6).Value.ToString.Replace(",", ""))), SRD), rowFont).Width), 165 + (incr * 15))
                    ' The dc column is drawn exactly as the grid text stands. It is not parsed or
                    ' reformatted with SRD.
                    e.Graphics.DrawString(dgbill.Rows(incr).Cells(dc).Value.ToString, rowFont, Brushes.Black, 225 - (e.Graphics.MeasureString(dgbill.Rows(incr).Cells(dc).Value.ToString, rowFont).Width), 165 + (incr * 15))
                    ' Amount is cell 17 plus cell 11, the same sum the Rate column divides. With
                    ' the figures above it is 1050, formatted to SRD decimal places.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(incr).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(incr).Cells(11).Value.ToString.Replace(",", ""))), SRD), rowFont, Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(incr).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(incr).Cells(11).Value.ToString.Replace(",", ""))), SRD), rowFont).Width), 165 + (incr * 15))
                End If
            Next
            End Using
            ' After the loop incr equals Rows.Count, so this rule sits 10 units below where one
            ' more item row would start. With four grid rows it is drawn at 235.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + (incr * 15))
            ' Totals start at 190 + 15 × Rows.Count, one step below the rule. Each printed totals
            ' line adds grswidth (15) to prwidth, and skipped lines add nothing, so later lines
            ' close up.
            yaxis = 190 + (incr * 15)
            prwidth = 0
            ' grswidth is the 15-unit step between totals lines, matched to the 8 pt font. prwidth
            ' adds up the steps taken so far.
            grswidth = 15
            ' All totals come from footer row 0: cell 11 holds the discount, cell 12 the taxable
            ' value and cell 14 the tax. The discount line appears only when its text parses above
            ' zero. Empty or non-numeric text gives 0 from Val, which drops the line and its step.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
                prwidth = prwidth + grswidth
            End If
            ' Taxable Value is printed whatever its value and always moves the offset down one
            ' step.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            ' Tax lines print only when cell 14 is positive. Under "VAT" the whole figure goes on
            ' one line. Under any other strGstVat value it is halved into a CGST line and an SGST
            ' line, so 180 prints as 90 on each and takes two steps instead of one.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                End If
            End If
            ' Only a non-zero round-off gets a line. A zero value in txtRoundOff is left out.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
                prwidth = prwidth + grswidth
            End If
            ' Grand Total shows lblGrdTotal's text trimmed. It is not parsed or reformatted with
            ' SRD, so it keeps whatever format the label already has.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - (e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            ' Worked case: four grid rows, no discount, a positive GST figure and no round-off.
            ' yaxis is 250, so Taxable Value prints at 250, CGST at 265, SGST at 280, Grand Total
            ' at 295 and this double rule at 310.
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, yaxis + prwidth)
            ' Three steps (45 units) of blank space separate the double rule from "Signature". In
            ' the worked case above, Signature lands at 355 and the footer one step lower at 370.
            prwidth = prwidth + grswidth + grswidth + grswidth
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - (e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            ' The footer is drawn from a point with no layout rectangle, so it breaks only where
            ' strBillFooter itself contains line breaks.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, yaxis + prwidth)
        ElseIf strBillSize = "M" Then
            ' The "M" layout follows the "S" structure with a 10 pt font centred on 400 units.
            ' Headings start at y 10, the details at 125, the rule at 160, column titles at 175
            ' and item rows at 190, stepping 15 units.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth heading sits 25 units below the fifth, one step more than the gap between
            ' the others.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim + vbCrLf + "Name : " + cmbname.Text.Trim + "  GSTIN : " + txtTIN.Text.Trim, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - (e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width), 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            ' Right edges in this layout are 20 for the row number, 200 for Qty, 260 for Rate, 310
            ' for the dc column and 380 for Amount. Particulars starts at x = 25.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - (e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width), 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - (e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width), 175)
            e.Graphics.DrawString(Discount, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - (e.Graphics.MeasureString(Discount, New Font("Calibri", 10, FontStyle.Regular)).Width), 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width), 175)
            For Loop1 = 0 To dgbill.Rows.Count - 1
                ' As in "S", a row with an empty first cell is skipped but keeps its 15-unit slot.
                ' Its grid index still sets the number printed for the rows after it.
                If IsNothing(dgbill.Rows(Loop1).Cells(0).Value) = False Then
                    e.Graphics.DrawString(Loop1 + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - (e.Graphics.MeasureString((Loop1 + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width), 190 + (Loop1 * 15))
                    prodp = dgbill.Rows(Loop1).Cells(2).Value.ToString & " " & dgbill.Rows(Loop1).Cells(3).Value.ToString
                    ' Names over 20 characters keep 17 and gain "..", so a 25-character name
                    ' prints as 19 characters.
                    If Len(prodp) > 20 Then
                        prodp = Microsoft.VisualBasic.Left(prodp, 17) & ".."
                    End If
                    e.Graphics.DrawString(prodp, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (Loop1 * 15))
                    ' Unlike "S", the Qty column here shows only cell 6. The text in cell 7 is not
                    ' printed.
                    e.Graphics.DrawString(dgbill.Rows(Loop1).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - (e.Graphics.MeasureString(dgbill.Rows(Loop1).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width), 190 + (Loop1 * 15))
                    ' Rate is (cell 17 + cell 11) / cell 6 and Amount is cell 17 + cell 11, both
                    ' worked out as in the "S" layout.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(Loop1).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(Loop1).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(Loop1).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - (e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(Loop1).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(Loop1).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(Loop1).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width), 190 + (Loop1 * 15))
                    e.Graphics.DrawString(dgbill.Rows(Loop1).Cells(dc).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - (e.Graphics.MeasureString(dgbill.Rows(Loop1).Cells(dc).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width), 190 + (Loop1 * 15))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(Loop1).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(Loop1).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(Loop1).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(Loop1).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width), 190 + (Loop1 * 15))
                End If
            Next
            ' Loop1 equals Rows.Count here, so the rule takes the slot right after the last row,
            ' at 190 + 15 × Count. The totals start one step lower, at 205 + 15 × Count. With four
            ' rows those are 250 and 265.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + (Loop1 * 15))
            yaxis = 205 + (Loop1 * 15)
            prwidth = 0
            ' The step stays at 15 for the 10 pt font. The totals lines follow the same rules as
            ' "S": discount only above zero, taxable value always, VAT on one line or GST split in
            ' half, round-off only when non-zero, and grand total as label text.
            grswidth = 15
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
                prwidth = prwidth + grswidth
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            ' A positive tax figure takes one step under "VAT" and two steps otherwise, which
            ' pushes every later line down to match.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
                    prwidth = prwidth + grswidth
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
                prwidth = prwidth + grswidth
            End If
            ' Grand Total and the lines after it are right-aligned on the 380 edge, the same edge
            ' used by the Amount column.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yaxis + prwidth)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - (e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, yaxis + prwidth)
            ' As in "S", Signature falls 45 units below the double rule and the footer 15 units
            ' below Signature.
            prwidth = prwidth + grswidth + grswidth + grswidth
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - (e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width), yaxis + prwidth)
            prwidth = prwidth + grswidth
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, yaxis + prwidth)

        ElseIf strBillSize = "L" Then
            ' The "L" layout uses a 12 pt font centred on 580 units. Headings are 20 units apart,
            ' with the sixth at 120. The details are at 150, the rule at 190, column titles at 210
            ' and item rows at 225, stepping 20 units.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "In. Number   : " + lblbillno.Text.Trim + vbCrLf + "Name : " + cmbname.Text.Trim + "  GSTIN : " + txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - (e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width), 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            ' The Qty title uses a 10 pt font while the other titles use 12 pt. Because it is
            ' right-aligned at 335, its right edge still meets the quantities below.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - (e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width), 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - (e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width), 210)
            e.Graphics.DrawString(Discount, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - (e.Graphics.MeasureString(Discount, New Font("Calibri", 12, FontStyle.Regular)).Width), 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width), 210)
            ' Rows with an empty first cell are skipped, and each keeps its 20-unit slot.
            For nlin = 0 To dgbill.Rows.Count - 1
                If IsNothing(dgbill.Rows(nlin).Cells(0).Value) = False Then
                    e.Graphics.DrawString(nlin + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - (e.Graphics.MeasureString((nlin + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 225 + (nlin * 20))
                    prodp = dgbill.Rows(nlin).Cells(2).Value.ToString & " " & dgbill.Rows(nlin).Cells(3).Value.ToString
                    ' Names longer than 29 characters keep 27 and gain "..", giving exactly 29
                    ' characters.
                    If Len(prodp) > 29 Then
                        prodp = Microsoft.VisualBasic.Left(prodp, 27) & ".."
                    End If
                    e.Graphics.DrawString(prodp, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (nlin * 20))
                    ' Numbers are right-aligned at 335 for Qty (cell 6 only), 415 for Rate, 475
                    ' for the dc column and 550 for Amount. Rate and Amount are worked out as in
                    ' the other layouts.
                    e.Graphics.DrawString(dgbill.Rows(nlin).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - (e.Graphics.MeasureString(dgbill.Rows(nlin).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 225 + (nlin * 20))
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(nlin).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(nlin).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(nlin).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - (e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(nlin).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(nlin).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(nlin).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width), 225 + (nlin * 20))
                    e.Graphics.DrawString(dgbill.Rows(nlin).Cells(dc).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - (e.Graphics.MeasureString(dgbill.Rows(nlin).Cells(dc).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 225 + (nlin * 20))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(nlin).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(nlin).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(nlin).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(nlin).Cells(11).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width), 225 + (nlin * 20))
                End If
            Next
            ' nlin equals Rows.Count after the loop, so this rule sits in the slot after the last
            ' row, at 225 + 20 × Count. With four rows it is at 305 and the totals start at 320.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + (nlin * 20))
            ' Totals start at 240 + 20 × Rows.Count, one 15-unit step below the closing rule, and
            ' step by 20 for the 12 pt font.
            ynlin = 240 + (nlin * 20)
            npnlin = 0
            ' The step grows to 20 to suit the 12 pt font. npnlin adds up the steps taken so far
            ' in this layout.
            grswidth = 20
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
                npnlin = npnlin + grswidth
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
            npnlin = npnlin + grswidth
            ' Tax lines follow the same VAT-or-halved-GST choice as the smaller layouts,
            ' right-aligned at 550.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
                    npnlin = npnlin + grswidth
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
                    npnlin = npnlin + grswidth
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
                    npnlin = npnlin + grswidth
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
                npnlin = npnlin + grswidth
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, ynlin + npnlin)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - (e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width), ynlin + npnlin)
            npnlin = npnlin + grswidth
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, ynlin + npnlin)
            ' Signature falls three 20-unit steps (60 units) below the double rule.
            npnlin = npnlin + grswidth + grswidth + grswidth
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - (e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width), ynlin + npnlin)
            npnlin = npnlin + grswidth
            ' The footer text here uses a 10 pt font, smaller than the 12 pt used for the rest of
            ' this layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, ynlin + npnlin)
        Else
            ' Each call runs this header and column-title code before the item loop, so every page
            ' repeats it. In this layout the bill number is labelled "Entry No." instead of "In.
            ' Number".
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            e.Graphics.DrawString("Date & time   : " + dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") + vbCrLf + "Entry No. : " + lblbillno.Text.Trim + vbCrLf + "Name : " + cmbname.Text.Trim + "  GSTIN : " + txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)
            ' Column positions: the row number ends at 30, Particulars starts at 35, HSN is
            ' left-aligned at 395 and Qty ends at 525. Unit is left-aligned at 530, just past the
            ' quantities. Rate ends at 640, the dc column at 690 and Amount at 780.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - (e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width), 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - (e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width), 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - (e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width), 220)
            e.Graphics.DrawString(Discount, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - (e.Graphics.MeasureString(Discount, New Font("Calibri", 12, FontStyle.Regular)).Width), 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width), 220)
            ' intFirst is the grid index of the first row on this page. It is 0 on the first call,
            ' or the row stored by the previous call when that call broke the page.
            Dim intFirst As Integer = intSheetRow
            ' The graphics state is saved so the translation below can be undone before the
            ' closing rule and totals. Those are placed in page coordinates.
            Dim gsRows = e.Graphics.Save()
            ' Rows are still drawn at 240 + 25 × grid index. Shifting the drawing up by 25 ×
            ' intFirst moves this page's first row to y = 240, just under the titles. With
            ' intFirst at 30, row 30 is drawn at 990 and lands at 240.
            e.Graphics.TranslateTransform(0, -(intFirst * 25))
            For sizwidth = intFirst To dgbill.Rows.Count - 1
                ' Before each row after the first on a page, the bottom of its slot is compared
                ' with the printable bottom. That bottom is 240 + 25 × (rows already on this page
                ' + 1). With MarginBounds.Bottom at 1000, the 30th row ends at 990 and fits, while
                ' the 31st would end at 1015, so a page holds 30 rows. The sizwidth > intFirst
                ' test makes every page take at least one row, so paging always moves forward even
                ' with a very small printable area.
                If sizwidth > intFirst AndAlso 240 + ((sizwidth - intFirst + 1) * 25) > e.MarginBounds.Bottom Then
                    ' The row that did not fit becomes the next page's first row. HasMorePages
                    ' asks the framework for another PrintPage call. The sub then returns before
                    ' the closing rule and totals, so those appear only on the last page.
                    intSheetRow = sizwidth : e.HasMorePages = True : Exit Sub
                End If
                ' Skipped rows still take a 25-unit slot and count toward the page's capacity,
                ' because their position comes from the index.
                If IsNothing(dgbill.Rows(sizwidth).Cells(0).Value) = False Then
                    ' Row numbers come from the grid index, so numbering continues across pages.
                    ' In the 30-row example the second page starts at 31.
                    e.Graphics.DrawString(sizwidth + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - (e.Graphics.MeasureString((sizwidth + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 240 + (sizwidth * 25))
                    Prt = dgbill.Rows(sizwidth).Cells(2).Value.ToString & " " & dgbill.Rows(sizwidth).Cells(3).Value.ToString
                    ' Names longer than 45 characters keep 42 and gain "...", giving 45 characters
                    ' in all.
                    If Len(Prt) > 45 Then
                        Prt = Microsoft.VisualBasic.Left(Prt, 42) & "..."
                    End If
                    e.Graphics.DrawString(Prt, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (sizwidth * 25))
                    ' HSN comes from item cell 5, drawn in 11 pt and left-aligned at 395.
                    e.Graphics.DrawString(dgbill.Rows(sizwidth).Cells(5).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (sizwidth * 25))
                    e.Graphics.DrawString(dgbill.Rows(sizwidth).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - (e.Graphics.MeasureString(dgbill.Rows(sizwidth).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 240 + (sizwidth * 25))
                    ' Unit comes from item cell 7, left-aligned at 530 beside the right-aligned
                    ' quantity.
                    e.Graphics.DrawString(dgbill.Rows(sizwidth).Cells(7).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (sizwidth * 25))
                    ' Rate is (cell 17 + cell 11) / cell 6, with commas removed before Val, as in
                    ' the other layouts.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(sizwidth).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(sizwidth).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(sizwidth).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - (e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(sizwidth).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(sizwidth).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(sizwidth).Cells(6).Value.ToString.Replace(",", ""))), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width), 240 + (sizwidth * 25))
                    e.Graphics.DrawString(dgbill.Rows(sizwidth).Cells(dc).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - (e.Graphics.MeasureString(dgbill.Rows(sizwidth).Cells(dc).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width), 240 + (sizwidth * 25))
                    ' Amount is cell 17 plus cell 11, formatted to SRD decimal places.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(sizwidth).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(sizwidth).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(sizwidth).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(sizwidth).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width), 240 + (sizwidth * 25))
                End If
            Next
            ' Restoring the saved state removes the translation. From here on, positions depend on
            ' how many rows were printed on this page, sizwidth - intFirst, where sizwidth equals
            ' Rows.Count because the loop ran to its end.
            e.Graphics.Restore(gsRows)
            ' The closing rule takes the slot after the last row on this page. After five rows on
            ' a page it is drawn at 365.
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + ((sizwidth - intFirst) * 25))
            ' Totals start at 260 + 25 × the rows printed on this page, 20 units below the closing rule.
            tabct = 260 + ((sizwidth - intFirst) * 25)
            ' Loop1 is reused here as the running offset of the totals lines, and x1 is their
            ' 20-unit step.
            Loop1 = 0
            x1 = 20
            ' Before any totals are drawn, their worst-case depth is checked. Discount, taxable
            ' value, CGST, SGST, round-off and grand total take six steps. The double rule plus
            ' three steps brings Signature to nine, and the footer starts at ten. So tabct + 10 ×
            ' 20, plus the footer's 11 pt height, is the lowest point the block can reach.
            If sizwidth > intFirst AndAlso tabct + (10 * x1) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                ' If the totals would run past the margin, they move to a page of their own, where
                ' intSheetRow equals Rows.Count. On that call the row loop draws nothing and
                ' sizwidth stays equal to intFirst. The rule goes at 240 and the totals at 260,
                ' and the test above is off because sizwidth > intFirst is false.
                intSheetRow = sizwidth : e.HasMorePages = True : Exit Sub
            End If
            ' The totals lines keep the same show-or-skip rules as the other layouts, with amounts
            ' right-aligned on the 780 edge.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
                Loop1 = Loop1 + x1
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
            Loop1 = Loop1 + x1
            ' A positive tax figure prints on one line under "VAT". Otherwise it is split in half
            ' across CGST and SGST, which adds one more 20-unit step.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
                    Loop1 = Loop1 + x1
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
                    Loop1 = Loop1 + x1
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
                    Loop1 = Loop1 + x1
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
                Loop1 = Loop1 + x1
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, tabct + Loop1)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - (e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width), tabct + Loop1)
            Loop1 = Loop1 + x1
            e.Graphics.DrawString("============================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, tabct + Loop1)
            ' Signature falls 60 units below the double rule, and the footer 20 units below
            ' Signature.
            Loop1 = Loop1 + x1 + x1 + x1
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - (e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width), tabct + Loop1)
            Loop1 = Loop1 + x1
            ' The footer uses an 11 pt font. The page-break test above measures it in that same
            ' font.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, tabct + Loop1)
            ' This line is reached only once the totals are drawn, so the next print of any bill
            ' starts again at grid row 0. HasMorePages is not set on this path, so the job ends
            ' with this page.
            intSheetRow = 0
        End If
    End Sub
End Class
