' Prints a bill through a PrintDocument. The PrintPage handler reads the item grid dgbill, the
' first row of the footer grid, and form controls: the date picker, bill number, name, GSTIN,
' round-off box and grand-total label. It draws them as GDI+ text at fixed coordinates.
' strBillSize picks one of four layouts that differ in width, font size and row spacing. Only the
' widest layout splits a long bill across pages: it keeps the next item row in intSheetRow between
' PrintPage calls and sets HasMorePages until the totals fit, then resets intSheetRow to 0 for the
' next print job.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class ReturnSales
    Inherits Form

    ' Next sheet-layout item row to print when a bill runs over onto another page.
    Private intSheetRow As Integer = 0

    ''' <summary>
    ''' Runs once for each printed page. Every string is placed with absolute coordinates in the
    ''' page's Graphics units. Headings are centred by subtracting the measured text width from the
    ''' layout width and halving the rest. Right-aligned values subtract their measured width from a
    ''' fixed right edge. Only the totals block depends on earlier output: its top, Sy, comes from
    ''' the loop counter j that the item loop leaves behind.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        Dim Vat As String
        Dim VatIndex As Integer

        ' BillAtt chooses what the fifth column shows. With "Roll Max" it is headed by strGstVat
        ' plus (%) and filled from item cell 13. Any other value heads it Discount with the
        ' currency text cur and fills it from cell 11. VatIndex carries this choice into every
        ' layout's item loop, so heading and values stay paired.
        If BillAtt = "Roll Max" Then
            Vat = strGstVat & "(%)" : VatIndex = 13
        Else
            Vat = "Discount(" & cur & ")" : VatIndex = 11
        End If

        ' Any strBillSize other than S, M or L falls to the final Else branch. That branch is
        ' therefore the default layout as well as the only one that continues onto further pages.
        If strBillSize = "S" Then
            '80mm printing
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            ' The sixth heading sits 20 below the fifth instead of 15, leaving a small gap before
            ' the bill details.
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            ' One DrawString call prints three lines because of the two vbCrLf breaks, which is
            ' why the next rule waits until 135. The tt specifier adds an AM/PM marker to the
            ' 12-hour clock.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)
            ' The rule is a run of underscores, so its printed length follows the font and the
            ' character count rather than the 280-unit width.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)
            ' Column headings share y = 150. Their right edges, 15, 135, 185, 225 and 280, are
            ' reused by the item values below, so an edge changed in one place must change in the
            ' other to keep figures under their headings.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString(Vat, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - e.Graphics.MeasureString(Vat, New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)

            Dim j As Integer
            ' Walks every grid row by index. j both numbers the line as j + 1 and sets its y as
            ' 165 + j * 15, so row 0 lands at 165 and row 4 at 225.
            For j = 0 To dgbill.Rows.Count - 1
                ' Rows whose first cell holds Nothing are skipped. Because y and the serial number
                ' come from j and not from a separate counter, a skipped row leaves a blank
                ' 15-unit gap, and the rows after it keep their grid-based numbers.
                If Not IsNothing(dgbill.Rows(j).Cells(0).Value) Then
                    ' DrawString receives the Integer j + 1 and relies on Visual Basic converting
                    ' it to String. The measure call converts it explicitly, and both produce the
                    ' same text, so the right alignment holds.
                    e.Graphics.DrawString(j + 1, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 15 - e.Graphics.MeasureString((j + 1).ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (j * 15))
                    Dim BProduct = dgbill.Rows(j).Cells(2).Value.ToString & " " & dgbill.Rows(j).Cells(3).Value.ToString
                    ' Keeps the name to at most 12 characters. Anything longer becomes its first
                    ' 10 characters plus two dots, so a 15-character name prints as 12 characters.
                    ' Shorter names pass unchanged.
                    If Len(BProduct) > 12 Then BProduct = Microsoft.VisualBasic.Left(BProduct, 10) & ".."
                    e.Graphics.DrawString(BProduct, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, 165 + (j * 15))
                    ' The small layout joins the quantity in cell 6 with the text of cell 7 in one
                    ' right-aligned field, since it has no separate column for cell 7.
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(6).Value.ToString & " " & dgbill.Rows(j).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(6).Value.ToString & " " & dgbill.Rows(j).Cells(7).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (j * 15))
                    ' Rate is computed, not read: (cell 17 + cell 11) / cell 6. With 900, 100 and
                    ' 4 it prints 250. Commas are stripped first because Val stops at the first
                    ' character it cannot read, so Val("1,250") would give 1. FormatNumber rounds
                    ' to SRD decimal places. The expression is built twice, once to draw and once
                    ' to measure for right alignment.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (j * 15))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (j * 15))
                    ' Amount is cell 17 plus cell 11 without the division. With the figures above
                    ' it prints 1000, which equals Rate times Qty up to rounding.
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (j * 15))
                End If
            Next
            ' After the For loop, j equals dgbill.Rows.Count, not the last index. With 3 rows the
            ' last item sits at 195, this rule at 220 and Sy one step below it at 235.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + (j * 15))

            ' Sy is the top of the totals block and d the running offset below it. Each line
            ' actually drawn adds f, so an optional line that is skipped leaves no gap.
            Dim Sy = 190 + (j * 15)
            Dim d = 0
            Dim f = 15
            ' Only a positive discount in footer cell 11 is printed. Zero, a negative value or
            ' text that Val reads as 0 hides the line.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            ' Taxable value from footer cell 12 has no condition, so it appears even when it is
            ' zero.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
            d += f

            ' Tax from footer cell 14 prints only when positive. When strGstVat is exactly "VAT",
            ' it takes one line with the full amount. Any other value gives two lines, CGST and
            ' SGST.
            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
                    d += f
                Else
                    ' CGST and SGST each show half of the same cell 14 total, so a tax of 180
                    ' prints as 90 and 90 on consecutive lines.
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
                    d += f

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
                    d += f
                End If
            End If

            ' Round-off prints whenever it is not zero, so a negative adjustment, such as -0.40
            ' from Val, is shown as well, matching what the grand total includes.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            ' The grand total is the label's text as it stands, already formatted. It is not
            ' recomputed from the lines above, so it shows whatever the form last put in
            ' lblGrdTotal.
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width, Sy + d)
            d += f
            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, Sy + d)
            ' Three steps of blank space, 45 units in this layout, leave room to sign above the
            ' Signature caption.
            d += f + f + f
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, Sy + d)
            d += f
            ' The footer text prints last at the left. With no discount, a GST amount and zero
            ' round-off, the offsets below Sy are: taxable 0, CGST 15, SGST 30, grand total 45,
            ' rule 60, Signature 105 and footer 120.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, Sy + d)

        ElseIf strBillSize = "M" Then
            ' The medium layout follows the small one on a 400-unit width with 10 pt text. Row
            ' spacing stays at 15, so lines sit closer relative to the larger font.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)

            ' The three detail lines start at 125 here, and the rule below waits until 160 to
            ' clear them at the larger font.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)
            ' Column edges for this layout are 20, 200, 260, 310 and 380. The item values below
            ' reuse the same numbers.
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(Vat, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - e.Graphics.MeasureString(Vat, New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)

            Dim j As Integer
            For j = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(j).Cells(0).Value) Then
                    e.Graphics.DrawString(j + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((j + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (j * 15))
                    Dim BProduct = dgbill.Rows(j).Cells(2).Value.ToString & " " & dgbill.Rows(j).Cells(3).Value.ToString
                    ' Names over 20 characters keep 17 and add two dots, 19 characters in all.
                    If Len(BProduct) > 20 Then BProduct = Microsoft.VisualBasic.Left(BProduct, 17) & ".."
                    e.Graphics.DrawString(BProduct, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (j * 15))
                    ' Unlike the small layout, Qty shows cell 6 alone, and cell 7 does not appear
                    ' anywhere in this layout.
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (j * 15))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (j * 15))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (j * 15))
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (j * 15))
                End If
            Next
            ' This rule is drawn at 190 + j * 15, exactly the slot the next item would take. The
            ' small layout draws its rule 10 units below its next slot instead.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + (j * 15))

            ' Totals begin one 15-unit step under the rule. With 3 rows the rule is at 235 and Sy
            ' at 250.
            Dim Sy = 205 + (j * 15)
            Dim d = 0
            Dim f = 15
            ' The totals keep the small layout's order and conditions, with every value
            ' right-aligned to 380.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
            d += f

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
                    d += f
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
                    d += f

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
                    d += f
                End If
            End If

            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width, Sy + d)
            d += f
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, Sy + d)
            d += f + f + f
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, Sy + d)
            d += f
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Sy + d)

        ElseIf strBillSize = "L" Then

            ' The large layout spans 580 units with 12 pt text and headings 20 apart. The sixth
            ' heading drops 30, leaving a wider gap.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)

            ' Details start at 150, and the rule follows at 190 to clear three 12 pt lines.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "In. Number   : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(Vat, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - e.Graphics.MeasureString(Vat, New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)

            Dim j As Integer
            ' Item rows step by 20 from 225, so row 3 prints at 285.
            For j = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(j).Cells(0).Value) Then
                    e.Graphics.DrawString(j + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((j + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (j * 20))
                    Dim BProduct = dgbill.Rows(j).Cells(2).Value.ToString & " " & dgbill.Rows(j).Cells(3).Value.ToString
                    ' Names over 29 characters keep 27 and add two dots, giving exactly 29.
                    If Len(BProduct) > 29 Then BProduct = Microsoft.VisualBasic.Left(BProduct, 27) & ".."
                    e.Graphics.DrawString(BProduct, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (j * 20))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (j * 20))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (j * 20))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (j * 20))
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (j * 20))
                End If
            Next
            ' As in the medium layout, the rule takes the next row slot at 225 + j * 20, and
            ' totals start 15 below it.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + (j * 20))

            ' Totals step by f = 20 as the items do, for their 12 pt font.
            Dim Sy = 240 + (j * 20)
            Dim d = 0
            Dim f = 20
            ' Values in this block are right-aligned to 550, inside the 580-unit width.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
            d += f

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then

                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f
                End If
            End If

            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
            d += f
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Sy + d)
            d += f + f + f
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Sy + d)
            d += f
            ' The footer text uses 10 pt while the rest of the block uses 12.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Sy + d)
        Else
            '210mm printing
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)

            ' Same three detail lines as the other layouts, but the bill number is captioned Entry
            ' No.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & vbCrLf & "Entry No. : " & lblbillno.Text.Trim & vbCrLf & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            ' HSN and Unit are left-aligned at fixed x positions 395 and 530. Numeric columns are
            ' right-aligned to 525, 640, 690 and 780.
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(Vat, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - e.Graphics.MeasureString(Vat, New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)

            Dim j As Integer
            ' intFirst is the first row for this page: 0 on the first page, or the row where the
            ' previous page stopped.
            Dim intFirst As Integer = intSheetRow
            ' Saves the Graphics state so the shift below applies only to item rows and can be
            ' undone before the rule and totals.
            Dim gsRows = e.Graphics.Save()
            ' Rows keep their absolute y of 240 + j * 25. Shifting the origin up by intFirst * 25
            ' moves row intFirst to 240 on this page. With intFirst = 30 the shift is 750, so row
            ' 30, drawn at 990, lands at 240.
            e.Graphics.TranslateTransform(0, -(intFirst * 25))
            ' Starting the loop at intFirst keeps rows printed on earlier pages from being drawn
            ' again.
            For j = intFirst To dgbill.Rows.Count - 1
                ' Breaks before a row whose bottom, 240 + (rows on this page + 1) * 25, would pass
                ' MarginBounds.Bottom. With a bottom of 1000, the row at offset 30 would end at
                ' 1015, so offsets 0 to 29, thirty rows, fit. The j > intFirst test makes each
                ' page draw at least its first row, so paging always advances.
                If j > intFirst AndAlso 240 + ((j - intFirst + 1) * 25) > e.MarginBounds.Bottom Then
                    ' Stores where to resume and asks for another page. PrintDocument then raises
                    ' PrintPage again, and this branch picks up at row j.
                    intSheetRow = j : e.HasMorePages = True : Exit Sub
                End If
                ' A skipped row still takes its 25-unit slot and counts toward the page-break
                ' test, because j alone sets the position.
                If Not IsNothing(dgbill.Rows(j).Cells(0).Value) Then
                    ' Serial numbers continue across pages because they come from j, not from the
                    ' row's place on the page.
                    e.Graphics.DrawString(j + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - e.Graphics.MeasureString((j + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (j * 25))
                    Dim BProduct = dgbill.Rows(j).Cells(2).Value.ToString & " " & dgbill.Rows(j).Cells(3).Value.ToString
                    ' Names over 45 characters keep 42 and add three dots, giving exactly 45.
                    If Len(BProduct) > 45 Then BProduct = Microsoft.VisualBasic.Left(BProduct, 42) & "..."
                    e.Graphics.DrawString(BProduct, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (j * 25))
                    ' HSN prints in 11 pt, one size below the other item fields.
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(5).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (j * 25))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(6).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (j * 25))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(7).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (j * 25))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", ""))) / Val(dgbill.Rows(j).Cells(6).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (j * 25))
                    e.Graphics.DrawString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(j).Cells(VatIndex).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (j * 25))
                    e.Graphics.DrawString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(dgbill.Rows(j).Cells(17).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(j).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (j * 25))
                End If
            Next
            ' Returns to page coordinates. Everything after this is placed by the count of rows on
            ' this page, not by absolute row numbers.
            e.Graphics.Restore(gsRows)
            ' After a full loop j equals Rows.Count, so j - intFirst is the number of row slots
            ' used on this page. The rule sits in the slot after the last of them.
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + ((j - intFirst) * 25))

            ' Totals start 20 below the rule. With 4 rows on the page the rule is at 340 and Sy at
            ' 360.
            Dim Sy = 260 + ((j - intFirst) * 25)
            Dim d = 0
            Dim f = 20
            ' Checks that the whole totals block fits before drawing any of it. 10 * f, 200 units,
            ' is the largest offset the block reaches: six value lines take 120, the rule sits at
            ' 120, the blank steps and Signature bring d to 180, and the footer starts at 200,
            ' plus its measured height. If it does not fit, the next page has no rows left, j >
            ' intFirst is false there, and the totals print right under the column titles.
            If j > intFirst AndAlso Sy + (10 * f) + e.Graphics.MeasureString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular)).Height > e.MarginBounds.Bottom Then
                intSheetRow = j : e.HasMorePages = True : Exit Sub
            End If
            ' From here the totals follow the same order and conditions as the other layouts,
            ' right-aligned to 780.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
            d += f

            If Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f
                Else
                    e.Graphics.DrawString("CGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f

                    e.Graphics.DrawString("SGST(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) / 2, SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                    d += f
                End If
            End If

            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD), New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
                d += f
            End If

            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Sy + d)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Sy + d)
            d += f
            e.Graphics.DrawString("============================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Sy + d)
            d += f + f + f
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Sy + d)
            d += f
            ' This 11 pt font must match the one measured in the fit check above, or the height
            ' reserved for the footer would not match what is drawn.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, Sy + d)
            ' Resets the row cursor once the totals are drawn, which happens only on the last
            ' page, so printing another bill starts again at row 0.
            intSheetRow = 0
        End If
    End Sub

End Class
