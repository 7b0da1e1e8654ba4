' Draws a purchase bill onto the print page in one of four layouts picked by strBillSize: S, M, L,
' or a wide layout for any other value. The PrintPage handler reads the form's live state, so all
' of it must hold the final bill before PrintDocumentBill starts printing: the dgbill item grid,
' row 0 of the footer grid, the date picker, bill number, party name, GSTIN, round-off box and
' grand-total label. Every layout runs the same sequence: centred heading lines, a detail block,
' column headings, one line per filled grid row, summary lines stacked by a running offset, then a
' signature and the footer text. Layouts differ in page width, font size, row spacing and name
' truncation. The wide layout also adds columns and reads different grid cells.
Imports MySql.Data.MySqlClient
Imports PELDEVO_PROFIT.ClsMain
Imports System.Drawing.Printing
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called by the print engine for each page of PrintDocumentBill. It never sets e.HasMorePages,
    ''' so the document ends after this one page and the whole bill must fit on it. All positions
    ''' are absolute y values in the Graphics page units. Every right-aligned value is placed at its
    ''' column's right edge minus its measured width.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocumentBill.PrintPage

        ' Declared outside the loops so its value after a For loop can position what follows. A
        ' For loop that finishes normally leaves i one past the last index, i.e. equal to
        ' dgbill.Rows.Count. That count, not the number of rows actually printed, sets where the
        ' separator and summary start.
        Dim i As Integer

        '*********************************************************************************************************
        '                                          BILL SIZE -- S
        '*********************************************************************************************************  

        If strBillSize = "S" Then
            ' Heading lines are centred across a 280-wide page: x = (280 - text width) / 2, so a
            ' heading 80 wide starts at x = 100. Headings one to five sit 15 apart from y = 10,
            ' while the sixth is pushed down to 90, leaving 5 of extra space above it.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            ' The detail block is one string broken by vbCrLf into three lines: date and time,
            ' bill number, then name with GSTIN. DrawString renders these stacked from y = 105.
            ' The date uses the full month name and a 12-hour clock with an AM/PM designator, and
            ' all form values are trimmed first.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)

            ' The underscore rule and the table below it start at y = 135, leaving room for the
            ' three-line detail block above.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)

        
            ' Column headings all sit at y = 150. Right-aligned columns use fixed right edges: #
            ' at 15, Qty at 135, Rate at 185, tax percent at 225 and Amount at 280. The item
            ' values below reuse exactly these edges, so moving a heading means moving the
            ' matching value too. Particulars is left-aligned at x = 20.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' The tax heading takes its name from strGstVat, so the same column reads VAT(%) when
            ' that setting is VAT.
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)

            '*******************************************************
            '         ITEMS
            '*******************************************************

            For i = 0 To dgbill.Rows.Count - 1
                ' Only rows whose first cell holds a value are printed. A skipped row still uses
                ' up its slot, because both the y position and the serial number come from the
                ' grid index i. A gap therefore leaves a blank line and the numbering jumps.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' The serial number is the grid index plus one, passed as an Integer and
                    ' converted to text implicitly. It is measured as text so it right-aligns
                    ' against x = 15; for example, 9 and 10 share a right edge. Item lines start
                    ' at y = 165 and step by 15 per grid row.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 15 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))

                    ' Particulars is cell 2 and cell 3 joined with a space. Every row that passes
                    ' the check above must have non-Nothing values in cells 2, 3, 6, 7, 10, 13 and
                    ' 17, because ToString is called on each of them directly.
                    Dim PName As String = dgbill.Rows(i).Cells(2).Value.ToString & " " & dgbill.Rows(i).Cells(3).Value.ToString

                    ' Names longer than 12 characters are cut to their first 10 plus two dots, so
                    ' the printed text is at most 12 characters. For example, Basmati Rice Premium
                    ' becomes Basmati Ri..
                    If Len(PName) > 12 Then PName = Microsoft.VisualBasic.Left(PName, 10) & ".."
                    e.Graphics.DrawString(PName, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, 165 + (i * 15))
                    ' In this small layout the Qty column shows cell 6 and cell 7 joined by a
                    ' space, right-aligned to x = 135. The M and L layouts print cell 6 alone.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString & " " & dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString & " " & dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' Rate is derived rather than read: (cell 17 + cell 10) / cell 6, each parsed
                    ' with Val after removing commas, then formatted with PRD decimal places. For
                    ' example, cell 17 = 1,800.00, cell 10 = 200 and cell 6 = 4 give 2000 / 4 =
                    ' 500, printed as 500.00 when PRD is 2. The commas must be stripped first
                    ' because Val stops at the first character it cannot read, so 1,800.00 would
                    ' otherwise parse as 1.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' The tax percent is printed exactly as stored in cell 13, with no
                    ' reformatting, right-aligned to x = 225.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                    ' Amount is the same sum the rate is built from, cell 17 + cell 10, formatted
                    ' with PRD decimals. With the figures above it prints 2000 with two decimals,
                    ' and digit grouping follows FormatNumber's regional defaults.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (i * 15))
                End If
            Next i

            ' After the loop i equals dgbill.Rows.Count, so the closing rule lands at 175 + count
            ' × 15. With three grid rows the last item sits at 195 and the rule at 220. Skipped
            ' rows are included in that count.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + (i * 15))

            ' yy is the top of the summary block, 15 below the closing rule; three grid rows give
            ' yy = 235.
            Dim yy As Integer = 190 + (i * 15)

            '****************************************************
            '   DISCOUNT.TOTAL.GST SUMMARY
            '****************************************************
            Dim cntA As Integer = 0
            ' cnt is the summary line height and cntA the running offset below yy. Each summary
            ' line is drawn at yy + cntA and then adds cnt, so optional lines that are skipped
            ' leave no gap. Example with yy = 235, a discount, split tax and a round-off: Discount
            ' 235, Taxable Value 250, CGST 265, SGST 280, Round Off 295, Grand Total 310 and the
            ' double rule at 325.
            Dim cnt As Integer = 15

            ' The discount line appears only when row 0, cell 10 of the footer grid is above zero,
            ' so a zero or negative value is left out. The footer grid must have at least one row
            ' with values in cells 10, 12 and 14, since each is read through ToString.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            ' Taxable Value, from footer cell 12, is always printed, even when it is zero. Its
            ' label carries cur in brackets like the other summary labels.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            ' Tax lines are printed only when the footer's tax total in cell 14 is above zero.
            ' With no tax, the block goes straight from Taxable Value to the round-off or the
            ' grand total.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then 'IF GST
                ' The comparison is an exact, case-sensitive string match, so only the value VAT
                ' takes this single-line branch. Any other strGstVat value splits the tax into
                ' CGST and SGST.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                Else
                    ' CGST is half of the footer tax total. A total of 180 prints 90.00 here and
                    ' 90.00 again for SGST when PRD is 2.
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt

                    ' SGST repeats the same halving, so both lines show the identical figure and
                    ' together equal the footer total before formatting. An odd total such as 181
                    ' shows 90.50 on each line.
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                End If
            End If

            ' Round-off is printed only when it is not zero, so a zero value in
            ' txtRoundOff is not shown.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                ' The test is <> 0 rather than > 0, so a negative round-off such as -0.40 prints
                ' as well as a positive one. The value is read from the form's text box, not from
                ' the footer grid.
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            ' The grand total is copied from lblGrdTotal's trimmed text as it stands. It is
            ' neither recomputed from the lines above nor reformatted with PRD, so it shows
            ' whatever format the label already holds.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            ' The closing double rule sits on the line after the grand total.
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, yy + cntA)

            ' Three line heights are added at once, leaving two blank lines of signing space under
            ' the double rule. In the running example the signature lands at 325 + 45 = 370.
            cntA = cntA + cnt + cnt + cnt

            ' Signature is right-aligned to the same x = 280 edge as the amounts.
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, yy + cntA)

            ' One more line height puts the footer text directly below the signature, at 385 in
            ' the running example.
            cntA = cntA + cnt

            ' strBillFooter is drawn left-aligned at x = 20 in a single DrawString call, so any
            ' line breaks it contains print as separate lines.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, yy + cntA)


            '*********************************************************************************************************
            '                                        BILL SIZE -- M
            '*********************************************************************************************************  

        ElseIf strBillSize = "M" Then
            ' The M layout centres 10-point headings across a 400-wide page. The first five
            ' headings keep the 15 spacing used by S despite the larger font, and the sixth drops
            ' to 95.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)
            ' Same three-line detail block as the S layout, in 10 point at y = 125.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            ' The rule at 160 and headings at 175 sit lower than in S to fit the taller detail
            ' text.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)

            ' Right edges here are # 20, Qty 200, Rate 260, tax percent 310 and Amount 380, with
            ' Particulars left-aligned at 25. Amounts align to 380 while headings centre on 400,
            ' which leaves a right margin of 20.
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)

            '*******************************************************
            '         ITEMS
            '*******************************************************

            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' Item lines start at y = 190 and still step by 15 per grid row.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))

                    Dim PName As String = dgbill.Rows(i).Cells(2).Value.ToString & " " & dgbill.Rows(i).Cells(3).Value.ToString

                    ' Names over 20 characters are cut to 17 plus two dots, so a truncated name
                    ' prints as 19 characters.
                    If Len(PName) > 20 Then PName = Microsoft.VisualBasic.Left(PName, 17) & ".."
                    e.Graphics.DrawString(PName, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (i * 15))
                    ' Unlike the S layout, Qty here is cell 6 alone, without the text from cell 7.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    ' Rate uses the same (cell 17 + cell 10) / cell 6 rule as the S layout,
                    ' right-aligned to x = 260.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (i * 15))
                End If
            Next i

            ' The closing rule is drawn at 190 + count × 15, which is the slot the next item would
            ' take; three grid rows put it at 235.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + (i * 15))

            ' The summary starts 15 below the rule, at 205 + count × 15, e.g. 250 for three grid
            ' rows.
            Dim yy As Integer = 205 + (i * 15)

            '****************************************************
            '   DISCOUNT.TOTAL.GST SUMMARY
            '****************************************************
            Dim cntA As Integer = 0
            ' The summary keeps a 15 line height, the same as in S.
            Dim cnt As Integer = 15

            ' From here the summary follows the same rules as the S layout, with values
            ' right-aligned to x = 380.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then 'IF GST
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                End If
            End If

            ' As in the S layout, a negative round-off also prints.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, yy + cntA)

            ' Three line heights again leave signing space, 45 in this layout.
            cntA = cntA + cnt + cnt + cnt

            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, yy + cntA)

            cntA = cntA + cnt

            ' The footer text prints in 10 point, matching the rest of this layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, yy + cntA)

            '*********************************************************************************************************
            '                                        BILL SIZE -- L
            '*********************************************************************************************************  

        ElseIf strBillSize = "L" Then
            ' The L layout centres 12-point headings across 580, placed 20 apart from y = 10, with
            ' the sixth at 120.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            ' The detail block is at 150 in 12 point; the rule follows at 190 and the column
            ' headings at 210.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)

            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)

            ' Right edges are # 20, Qty 335, Rate 415, tax percent 475 and Amount 550, with
            ' Particulars starting at 25.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)

            '*******************************************************
            '         ITEMS
            '*******************************************************

            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    ' Rows in the L layout step by 20 from y = 225, and the summary below also
                    ' steps by 20.
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))

                    Dim PName As String = dgbill.Rows(i).Cells(2).Value.ToString & " " & dgbill.Rows(i).Cells(3).Value.ToString

                    ' Names over 29 characters are cut to 27 plus two dots, keeping the printed
                    ' name at 29 characters.
                    If Len(PName) > 29 Then PName = Microsoft.VisualBasic.Left(PName, 27) & ".."
                    e.Graphics.DrawString(PName, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (i * 20))
                    ' Qty is cell 6 alone, right-aligned to 335.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    ' Rate follows the same (cell 17 + cell 10) / cell 6 rule as the S and M
                    ' layouts.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(13).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (i * 20))
                End If
            Next i

            ' The closing rule is at 225 + count × 20, the slot after the last grid row; three
            ' rows give 285.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + (i * 20))

            ' The summary starts 15 below the rule, at 240 + count × 20, e.g. 300 for three grid
            ' rows.
            Dim yy As Integer = 240 + (i * 20)

            '****************************************************
            '   DISCOUNT.TOTAL.GST SUMMARY
            '****************************************************
            Dim cntA As Integer = 0
            Dim cnt As Integer = 20

            ' Discount, taxable value, tax, round-off and grand total follow the S rules,
            ' right-aligned to 550.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then 'IF GST
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                End If
            End If

            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, yy + cntA)

            ' Three line heights of 20 give 60 of signing space.
            cntA = cntA + cnt + cnt + cnt

            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, yy + cntA)
            cntA = cntA + cnt
            ' The footer text here is drawn in 10 point, smaller than the 12-point body of this
            ' layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, yy + cntA)

            '*********************************************************************************************************
            '                                        BILL SIZE -- XL
            '*********************************************************************************************************  

        Else

            ' Any strBillSize other than S, M or L lands in this branch. It centres 12-point
            ' headings across 800 at the same heights as the L layout.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            ' The detail block is at 160, with the rule at 205 and the column headings at 220.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)

            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)

            ' This layout adds HSN and Unit columns, left-aligned at 395 and 530. The
            ' right-aligned columns have edges # 30, Qty 525, Rate 640, tax percent 690 and Amount
            ' 780, and Particulars starts at 35.
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)

            '*******************************************************
            '         ITEMS
            '*******************************************************

            Dim PName As String

            ' PName is declared once outside the loop and overwritten for each printed row. Item
            ' lines start at 240 and step by 25 per grid row.
            For i = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    e.Graphics.DrawString(i + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - e.Graphics.MeasureString((i + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))

                    PName = dgbill.Rows(i).Cells(2).Value.ToString & " " & dgbill.Rows(i).Cells(3).Value.ToString
                    ' Names over 45 characters are cut to 42 plus three dots, so a truncated name
                    ' is exactly 45 characters.
                    If Len(PName) > 45 Then PName = Microsoft.VisualBasic.Left(PName, 42) & "..."
                    e.Graphics.DrawString(PName, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (i * 25))
                    ' HSN is cell 5, printed in 11 point, one size smaller than the other item
                    ' text.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(5).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (i * 25))
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    ' Unit is cell 7 in its own column, left-aligned at 530, just after Qty's
                    ' right edge at 525.
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(7).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (i * 25))
                    ' This layout reads different cells from the other three: rate is (cell 18 +
                    ' cell 12) / cell 6, and the tax percent below is cell 14. A change to the
                    ' grid's column order has to be reflected in both sets of indices. For
                    ' example, cell 18 = 450, cell 12 = 50 and cell 6 = 2 print a rate of 250.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(i).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(12).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(i).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(12).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(i).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    e.Graphics.DrawString(dgbill.Rows(i).Cells(14).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(i).Cells(14).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                    ' Amount is cell 18 + cell 12, which is 500 in the example above.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(i).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(i).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(i).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (i * 25))
                End If
            Next i

            ' The closing rule is at 240 + count × 25, the slot after the last grid row; three
            ' grid rows give 315.
            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + (i * 25))

            ' The summary begins 20 below the rule, at 260 + count × 25. Its lines step by 20
            ' rather than the 25 used for items.
            Dim yy As Integer = 260 + (i * 25)

            '****************************************************
            '   DISCOUNT.TOTAL.GST SUMMARY
            '****************************************************
            Dim cntA As Integer = 0
            Dim cnt As Integer = 20

            ' The summary rules are those of the S layout, with labels at 20 and values
            ' right-aligned to 780.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then 'IF GST
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                    cntA = cntA + cnt
                End If
            End If

            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
                cntA = cntA + cnt
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, yy + cntA)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, yy + cntA)
            cntA = cntA + cnt

            e.Graphics.DrawString("=======================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, yy + cntA)

            ' Three line heights of 20 leave 60 of signing space before the signature.
            cntA = cntA + cnt + cnt + cnt

            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, yy + cntA)
            cntA = cntA + cnt
            ' The footer text is drawn in 11 point here, one size below the 12-point body.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, yy + cntA)


        End If

    End Sub

End Class
