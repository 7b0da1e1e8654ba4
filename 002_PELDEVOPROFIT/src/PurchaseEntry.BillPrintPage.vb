' Prints one purchase bill onto a single page in one of four fixed layouts, chosen by strBillSize,
' by drawing text straight onto the page's Graphics. Data moves in a fixed order: the six heading
' strings, then the date, bill number, party name and GSTIN from the form's controls, then one
' line per row of dgbill, then totals from row 0 of the footer grid, txtRoundOff and lblGrdTotal,
' and last a signature line and strBillFooter. Each layout repeats the same steps with its own
' font size, right edge and row pitch. The handler only reads form state, and it never sets
' e.HasMorePages, so each bill is drawn in one PrintPage call.
Imports System.Drawing.Printing

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

#Region "Print Bill,Size S"
    ''' <summary>
    ''' Raised by PrintDocumentBill for each page it prints. Every value comes from controls at the
    ''' moment of printing, so the grids and labels must already hold the finished bill. Each layout
    ''' has its own centring width (280, 400, 580, 800). Right-aligned columns end at fixed x edges,
    ''' and the totals end at 280, 380, 550 or 780.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' X is the row loop counter, and the code also uses it after the loop. A VB For loop that
        ' runs to the end leaves X at Rows.Count, so the closing rule and the totals block are
        ' placed below the last grid row.
        Dim X As Integer
        Dim Y As Integer
        Dim YS As Integer
        Dim Z As Integer
        Dim A As String
        Dim YL As Integer
        Dim XL As Integer
        Dim YLS As Integer
        Dim ZL As Integer
        Dim AL As String
        Dim YM As Integer
        Dim XM As Integer
        Dim YMS As Integer
        Dim ZM As Integer
        Dim AM As String
        Dim size As SizeF
        ' Only the exact strings "S", "M" and "L" choose the first three layouts. Any other value
        ' falls through to the Else branch, which is the widest layout and the only one with HSN
        ' and Unit columns.
        If strBillSize = "S" Then
            ' Each heading is centred by subtracting its measured width from the layout width and
            ' halving the rest. For example, a heading that measures 100 wide starts at (280 -
            ' 100) / 2 = 90.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth heading sits 20 below the fifth instead of 15, which leaves a slightly
            ' larger gap before the bill details.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            ' The vbCrLf breaks make one DrawString produce three lines: a 12-hour time with
            ' AM/PM, the bill number, and then the name and GSTIN together. The block starts at
            ' 105, and the rule at 135 is placed just under its third line.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)
            ' Right-aligned columns take the column's right edge minus the measured text width as
            ' x, so values of any length end at the same edge (15 for #, 135 Qty, 185 Rate, 225
            ' tax, 280 Amount).
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' The tax column heading is built from strGstVat, so it shows whatever tax label the
            ' rest of the bill uses, followed by (%).
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            ' Each grid row gets a 15-unit slot below the headings at 150, so row X is drawn at
            ' 165 + X * 15: row 0 at 165, row 1 at 180, and so on.
            For X = 0 To dgbill.Rows.Count - 1
                ' A row whose first cell is Nothing prints nothing. Its slot still stays empty,
                ' because both the serial number X + 1 and the y position come from the grid
                ' index, not from a count of printed rows.
                If Not IsNothing(dgbill.Rows(X).Cells(0).Value) Then
                    e.Graphics.DrawString(X + 1, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 15 - e.Graphics.MeasureString((X + 1).ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (X * 15))
                    ' Particulars joins cells 2 and 3 with a space. Anything over 12 characters is
                    ' cut to its first 10 plus "..", so a 16-character name such as "Basmati Rice
                    ' 5kg" prints as "Basmati Ri..", exactly 12 characters.
                    A = dgbill.Rows(X).Cells(2).Value.ToString() & " " & dgbill.Rows(X).Cells(3).Value.ToString()
                    If (Len(A) > 12) Then A = Microsoft.VisualBasic.Left(A, 10) & ".."
                    e.Graphics.DrawString(A, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, 165 + (X * 15))
                    ' This small layout prints the quantity from cell 6 with cell 7 appended after
                    ' a space. The M and L layouts print cell 6 alone.
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(6).Value.ToString() & " " & dgbill.Rows(X).Cells(7).Value.ToString(), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(6).Value.ToString() & " " & dgbill.Rows(X).Cells(7).Value.ToString(), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (X * 15))
                    ' The rate is the line total (cell 17 plus cell 10) divided by the quantity in
                    ' cell 6. Commas are stripped first because Val stops at the first comma, so
                    ' Val("1,000") would give 1. Example: 1,000 + 180 = 1180 over quantity 10
                    ' gives 118, which FormatNumber shows with PRD digits after the decimal point.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (X * 15))
                    ' The tax rate is printed as the cell's text, without parsing or formatting.
                    ' It appears exactly as the grid holds it.
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (X * 15))
                    ' The amount is the same cell 17 plus cell 10 sum used as the rate's
                    ' numerator, so rate times quantity gives back this amount, apart from display
                    ' rounding.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (X * 15))
                End If
            Next
            ' By now X equals Rows.Count. With three rows, the last row is at 165 + 30 = 195, this
            ' rule is at 175 + 45 = 220, and YS below becomes 190 + 45 = 235.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + (X * 15))
            ' YS is the base of the totals block and Y is the running offset from it. Each
            ' optional line that prints adds Z, so the lines below it move down only when it
            ' appears. The block starts one line below the rule, so the two do not overlap.
            YS = 190 + (X * 15)
            Y = 0
            Z = 15
            ' Row 0 of the footer grid holds the bill totals: cell 10 is the discount, 12 the
            ' taxable value and 14 the total tax. A discount line prints only when it is greater
            ' than zero, so a zero or negative value adds no line.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
                Y = Y + Z
            End If
            ' The taxable value line always prints, even when it is zero, so later lines are
            ' always at least one step below YS.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
            Y = Y + Z

            ' The tax lines appear only when the total tax in cell 14 is positive. A zero-tax bill
            ' goes straight from the taxable value to the round-off and grand total.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                ' Only the exact string "VAT" prints a single tax line. Any other value of
                ' strGstVat prints the tax as two equal lines, CGST and SGST.
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
                    Y = Y + Z
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
                    ' CGST and SGST are each half of the footer's tax total, not separate stored
                    ' figures. A total of 180 prints as 90 and 90, and the two lines add one step
                    ' each to Y.
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
                    Y = Y + Z
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
                    Y = Y + Z
                End If
            End If
            ' Only a non-zero round-off gets a line. Zero adds none, and Y does not move.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
                Y = Y + Z
            End If
            ' The grand total is printed as the text of lblGrdTotal, not summed from the lines
            ' above it. The bill shows whatever that label holds when printing starts.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, YS + Y)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width, YS + Y)
            Y = Y + Z
            ' The closing rule sits one step under the grand total. The triple step that follows
            ' leaves two blank lines (45 units here) for a handwritten signature above the word
            ' Signature.
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, YS + Y)
            Y = Y + Z + Z + Z
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, YS + Y)
            Y = Y + Z
            ' The footer text starts one line under Signature at x = 20, in the same 8pt font as
            ' the body of this layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, YS + Y)
        ElseIf strBillSize = "M" Then
            ' The medium layout uses 10pt, centres headings across 400, and right-aligns columns
            ' at 20, 200, 260, 310 and 380.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)
            ' In this layout the bill details block starts at 125, the rule at 160 sits under its
            ' third line, and the column headings follow at 175.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            ' Rows keep the 15-unit pitch even at 10pt, so row X is drawn at 190 + X * 15.
            For X = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(X).Cells(0).Value) Then
                    e.Graphics.DrawString(X + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((X + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (X * 15))
                    AM = dgbill.Rows(X).Cells(2).Value.ToString() & " " & dgbill.Rows(X).Cells(3).Value.ToString()
                    ' Names longer than 20 characters are cut to 17 plus "..", giving at most 19
                    ' characters.
                    If (Len(AM) > 20) Then AM = Microsoft.VisualBasic.Left(AM, 17) & ".."
                    e.Graphics.DrawString(AM, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (X * 15))
                    ' Only the quantity from cell 6 is printed here, right-aligned at 200. The
                    ' unit in cell 7 is not shown in this layout.
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (X * 15))
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (X * 15))
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (X * 15))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (X * 15))
                End If
            Next
            ' The rule lands on the slot the next row would have used. With three rows, the rows
            ' are at 190, 205 and 220, and the rule is at 235.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + (X * 15))
            ' The totals start one step under the rule. With three rows, YM = 205 + 45 = 250. Y
            ' and Z then step through the optional lines the same way as in the small layout.
            YM = 205 + (X * 15)
            Y = 0
            Z = 15

            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
                Y = Y + Z
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
            Y = Y + Z
            ' With the discount and tax both present and a GST label, three rows put Discount at
            ' 250, Taxable Value at 265, CGST at 280 and SGST at 295, and the next line at 310.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
                    Y = Y + Z
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
                    Y = Y + Z
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
                    Y = Y + Z
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
                Y = Y + Z
            End If
            ' As in the small layout, the grand total is the label's text, right-aligned at 380
            ' and drawn in bold.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, YM + Y)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width, YM + Y)
            Y = Y + Z
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, YM + Y)
            ' The triple step leaves a 45-unit gap before Signature. The footer then follows one
            ' step lower.
            Y = Y + Z + Z + Z
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, YM + Y)
            Y = Y + Z
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, YM + Y)
        ElseIf strBillSize = "L" Then
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            ' The details block starts at 150, the rule at 190 and the column headings at 210. The
            ' extra space allows for the taller 12pt lines.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            ' Rows are 20 apart here, so row X is drawn at 225 + X * 20.
            For X = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(X).Cells(0).Value) Then
                    e.Graphics.DrawString(X + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((X + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (X * 20))
                    AL = dgbill.Rows(X).Cells(2).Value.ToString() & " " & dgbill.Rows(X).Cells(3).Value.ToString()
                    ' Names longer than 29 characters are cut to 27 plus "..", giving at most 29
                    ' characters.
                    If (Len(AL) > 29) Then AL = Microsoft.VisualBasic.Left(AL, 27) & ".."
                    e.Graphics.DrawString(AL, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (X * 20))
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (X * 20))
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (X * 20))
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(13).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (X * 20))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(X).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(10).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (X * 20))
                End If
            Next
            ' The rule again takes the slot after the last row. With three rows, the rule is at
            ' 285 and YL is 300.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + (X * 20))
            YL = 240 + (X * 20)
            Y = 0
            ' The totals step by 15 even though the rows here step by 20. With three rows and no
            ' discount, Taxable Value is at 300, CGST at 315, SGST at 330 and Grand Total at 345.
            Z = 15

            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
                Y = Y + Z
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
            Y = Y + Z
            ' The tax split follows the same rule as the other layouts: one full VAT line, or CGST
            ' and SGST at half the footer total each.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
                    Y = Y + Z
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
                    Y = Y + Z
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
                    Y = Y + Z
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
                Y = Y + Z
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YL + Y)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, YL + Y)
            Y = Y + Z
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, YL + Y)
            Y = Y + Z + Z + Z
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, YL + Y)
            Y = Y + Z
            ' The footer text here is drawn in 10pt while the rest of this layout uses 12pt, so it
            ' takes less width than the lines above it.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, YL + Y)
        Else
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)
            ' The rule is at 205 and the headings at 220. This layout adds HSN and Unit columns,
            ' which are left-aligned at fixed x 395 and 530, unlike the right-aligned number
            ' columns.
            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - e.Graphics.MeasureString(strGstVat & "(%)", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            ' Rows are 25 apart here, so row X is drawn at 240 + X * 25.
            For X = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(X).Cells(0).Value) Then
                    e.Graphics.DrawString(X + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - e.Graphics.MeasureString((X + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (X * 25))
                    AM = dgbill.Rows(X).Cells(2).Value.ToString() & " " & dgbill.Rows(X).Cells(3).Value.ToString()
                    ' Names longer than 45 characters are cut to 42 plus "...", three dots, giving
                    ' exactly 45 characters.
                    If (Len(AM) > 45) Then AM = Microsoft.VisualBasic.Left(AM, 42) & "..."
                    e.Graphics.DrawString(AM, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (X * 25))
                    ' HSN comes from cell 5 and is drawn in 11pt. It is left-aligned, so long
                    ' codes extend to the right toward the Qty column.
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(5).Value.ToString(), New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (X * 25))
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(6).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (X * 25))
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(7).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (X * 25))
                    ' This layout reads the line total from cells 18 and 12, where the other
                    ' layouts read cells 17 and 10. A change to the grid's column order must keep
                    ' both sets of indexes right. The rate is again the line total divided by the
                    ' quantity in cell 6.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(X).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(12).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(X).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(12).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(X).Cells(6).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (X * 25))
                    ' The tax rate here comes from cell 14, where the other layouts use cell 13.
                    ' Like them, it is printed as text, right-aligned at 690.
                    e.Graphics.DrawString(dgbill.Rows(X).Cells(14).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(X).Cells(14).Value.ToString(), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (X * 25))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(X).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(12).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(X).Cells(18).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(X).Cells(12).Value.ToString.Replace(",", ""))), PRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (X * 25))
                End If
            Next
            ' With three rows the rule is at 240 + 75 = 315. YLS below starts the totals 20 lower,
            ' at 335, instead of the 15 gap used elsewhere.
            e.Graphics.DrawString("_______________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + (X * 25))
            YLS = 260 + (X * 25)
            ' ZL is the running offset and XL the 20-unit step. They work the same way as Y and Z
            ' in the other layouts, but with the larger line spacing.
            ZL = 0
            XL = 20

            ' A discount line is added only when the footer discount is positive. It pushes every
            ' later totals line down by one 20-unit step.
            If Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(10).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
                ZL = ZL + XL
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
            ZL = ZL + XL

            ' With tax present and a GST label, two 20-unit lines are added. A footer tax of 180
            ' prints as CGST 90 and SGST 90.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
                    ZL = ZL + XL
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
                    ZL = ZL + XL
                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
                    e.Graphics.DrawString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber((Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
                    ZL = ZL + XL
                End If
            End If

            ' As elsewhere, only a non-zero round-off adds a line.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD), New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
                ZL = ZL + XL
            End If
            ' The grand total prints the label text right-aligned at 780. It is always the last
            ' figure before the closing rule.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, YLS + ZL)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, YLS + ZL)
            ZL = ZL + XL
            e.Graphics.DrawString("=======================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, YLS + ZL)
            ' The triple step leaves a 60-unit gap before Signature, which is wider than the other
            ' layouts because XL is 20.
            ZL = ZL + XL + XL + XL
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, YLS + ZL)
            ZL = ZL + XL
            ' The footer text starts at x 20, one step under Signature, in 11pt.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, YLS + ZL)
        End If
    End Sub
#End Region
End Class
