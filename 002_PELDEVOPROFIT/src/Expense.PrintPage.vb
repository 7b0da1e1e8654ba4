' Draws a bill onto a print page in one of four fixed layouts chosen by strBillSize: "S", "M",
' "L", or a wide layout for any other value. Every layout runs the same sequence: six centred
' heading lines, a customer block, a row of column headings, one line per dgbill grid row, then a
' totals block built from footer.Rows(0), txtRoundOff and lblGrdTotal, ending with a Signature
' label and strBillFooter. Data moves one way, from form controls and shared fields onto
' e.Graphics, and nothing on the form is changed. The column heading and the cell index chosen at
' the top of the method are shared by all four layouts. Every x and y position is hard-coded
' separately in each layout, so a column change made in one layout does not carry over to the
' others.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintDocument:::Bill
    ''' </summary>
#Region "PrintDocument:::Bill"
    ''' <summary>
    ''' Runs when PrintDocumentBill raises PrintPage and draws the whole bill in this single call.
    ''' e.HasMorePages is never set, so the job ends after this page, and rows that fall below the
    ''' page's bottom edge are not carried onto a second page. Every value is read from the form and
    ''' shared fields at the moment of printing, so the grid, the footer grid, the round-off box and
    ''' the grand total label must be filled before printing or a preview starts.
    ''' </summary>
    Private Sub PrintDocumentBill_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentBill.PrintPage
        ' The heading text for the fifth data column is held here, and the next line holds the
        ' index of the grid cell printed under it. Both are set together just below and then
        ' reused unchanged by whichever layout branch runs.
        Dim dgBill_Discount As String
        Dim dgBill_P_Descount As Integer
        ' The header text and the cell index are chosen together. "Roll Max" puts strGstVat &
        ' "(%)" over cell 10; any other value puts the discount heading over cell 8. Changing one
        ' without the other prints a column under the wrong heading.
        If BillAtt = "Roll Max" Then
            dgBill_Discount = strGstVat & "(%)"
            dgBill_P_Descount = 10
        Else
            dgBill_Discount = "Discount(" & cur & ")"
            dgBill_P_Descount = 8
        End If
        ' In the narrow layout everything fits a 280-unit width in Calibri 8. Headings are centred
        ' as (280 − measured width) / 2, so a heading 100 units wide starts at x = 90, and one
        ' wider than 280 gets a negative x and partly falls off the left edge. The first five
        ' heading lines are 15 apart, and the sixth sits 20 below the fifth.
        If strBillSize = "S" Then
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, (280 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 8, FontStyle.Bold)).Width) / 2, 90)
            ' A single DrawString call, broken with vbNewLine, prints three lines: date and time,
            ' bill number, and name with GSTIN. The date uses a full month name and a 12-hour
            ' clock with an AM/PM designator, both taken from the current culture. The rule below
            ' is placed at y = 135, 30 below this block's starting y.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & "" & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 105)
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 135)
            ' All column headings share y = 150. The numeric columns are right-aligned by
            ' subtracting the measured text width from fixed right edges at 15, 135, 185, 225 and
            ' 280, while Particulars is left-aligned at x = 20. The row values below reuse these
            ' same right edges, so a heading and its values line up only while both keep the same
            ' edge.
            e.Graphics.DrawString("#", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 15 - e.Graphics.MeasureString("#", New Font("Calibri", 8, FontStyle.Regular)).Width, 150)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, 150)
            e.Graphics.DrawString("Qty", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 135 - e.Graphics.MeasureString("Qty", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Rate", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 185 - e.Graphics.MeasureString("Rate", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString(dgBill_Discount, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 225 - e.Graphics.MeasureString(dgBill_Discount, New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            e.Graphics.DrawString("Amount", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString("Amount", New Font("Calibri", 8, FontStyle.Bold)).Width, 150)
            Dim RI As Integer
            Dim QCO_Name As String
            ' Grid row RI is drawn at y = 165 + RI × 15. A row whose cell 0 is Nothing is skipped
            ' but keeps its slot, so a skipped row in the middle leaves a blank line. The serial
            ' number is also RI + 1, not a count of printed rows. For every printed row, cells 1,
            ' 2, 4, 5, 8, 12 and the cell chosen at the top must hold values, because ToString is
            ' called on each of them.
            For RI = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(RI).Cells(0).Value) Then
                    ' RI + 1 is converted to text implicitly for drawing and measured as (RI +
                    ' 1).ToString, so serial numbers of any digit count end at x = 15.
                    e.Graphics.DrawString(RI + 1, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 15 - e.Graphics.MeasureString((RI + 1).ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (RI * 15))
                    ' The item text is cell 1 and cell 2 joined by a space.
                    QCO_Name = dgbill.Rows(RI).Cells(1).Value.ToString + " " + dgbill.Rows(RI).Cells(2).Value.ToString
                    ' Text longer than 12 characters is cut to its first 10 plus "..", which is
                    ' exactly 12 characters. For example, a 15-character item prints as 10
                    ' characters followed by two dots. The limit counts characters, not drawn
                    ' width.
                    If Len(QCO_Name) > 12 Then
                        QCO_Name = Microsoft.VisualBasic.Left(QCO_Name, 10) & ".."
                    End If
                    e.Graphics.DrawString(QCO_Name, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, 165 + (RI * 15))
                    ' In this layout the Qty column shows cell 4 and cell 5 joined by a space,
                    ' right-aligned at 135. The M and L layouts print cell 4 alone, and the wide
                    ' layout prints cell 5 in its own Unit column.
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(4).Value.ToString + " " + dgbill.Rows(RI).Cells(5).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 135 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(4).Value.ToString + " " + dgbill.Rows(RI).Cells(5).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (RI * 15))
                    ' Rate is derived, not read from the grid: (cell 12 + cell 8) / cell 4, the
                    ' line's Amount with its Discount added back.
                    ' Commas are stripped first because Val stops at the first character it cannot
                    ' parse, so "1,250.00" would read as 1. Example: 900 + 100 over a quantity of
                    ' 4 prints 250.00. A zero or non-numeric quantity makes Val return 0, and
                    ' Double division by zero gives Infinity or NaN rather than an exception.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 185 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (RI * 15))
                    ' Shows either the tax percentage (cell 10) or the discount (cell 8), as
                    ' chosen at the top of the method. The cell text is printed as is, without
                    ' number formatting.
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 225 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (RI * 15))
                    ' Amount is cell 12 plus cell 8, reformatted to two decimals, rather than any
                    ' one grid cell printed as is. For 900 and 100 it prints 1000 with two
                    ' decimals. It shares its numerator with the Rate column, so Rate × Qty gives
                    ' back this Amount up to rounding.
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 8, FontStyle.Regular)).Width, 165 + (RI * 15))
                End If
            Next
            ' When the For loop ends, RI equals dgbill.Rows.Count, not the last index, so this
            ' rule sits at 175 + Count × 15. With 3 rows the last row is at 195 and the rule at
            ' 220, 25 below it. With no rows the loop body never runs, RI stays 0, and the rule
            ' lands at 175.
            e.Graphics.DrawString("_________________________________________________", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, 175 + (RI * 15))
            ' Biil_Top is where the totals block starts, 235 for 3 rows. Bill_Sum is the running
            ' offset inside that block, and each printed totals line adds Bill_Sum_N (15 here). An
            ' optional line that is not printed therefore closes up instead of leaving a gap.
            Dim Biil_Top As Integer = 190 + (RI * 15)
            Dim Bill_Sum As Integer = 0
            Dim Bill_Sum_N As Integer = 15
            ' footer.Rows(0) must exist, and its cells 8, 9 and 11 must be non-Nothing, or the
            ' print fails here. The discount line is printed only for a value above zero; a zero
            ' or negative discount prints no line.
            If Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) > 0 Then
                ' This bill-level Discount line uses the Discount label whatever BillAtt is. When
                ' the column heading shows the tax percentage instead, the footer discount still
                ' appears here if it is above zero.
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            ' The Taxable Value line always prints. If footer cell 9 holds no leading number, Val
            ' reads it as 0 and the line shows zero to two decimals.
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            ' Tax lines appear only when footer cell 11 is above zero. A strGstVat of exactly
            ' "VAT" prints one line with the full amount; any other value prints the amount split
            ' evenly into CGST and SGST.
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    ' The label here is built from strGstVat itself, which this branch has already
                    ' confirmed is "VAT".
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                Else
                    e.Graphics.DrawString("CGST" & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    ' CGST and SGST each print half of footer cell 11; for example, 180 gives
                    ' 90.00 on each line. The two halves are rounded to two decimals separately,
                    ' so a total with an odd last cent, such as 0.05, prints halves that do not
                    ' add back to it.
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                    e.Graphics.DrawString("SGST" & "(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                End If
            End If
            ' Any nonzero round-off is listed, positive or negative, since it is part of the grand
            ' total printed below.
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                ' The round-off comes from the txtRoundOff text box, not from the footer grid,
                ' with commas stripped for the same Val reason as the other figures. A negative
                ' value is printed as negative.
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            ' The grand total is the text of lblGrdTotal exactly as it appears on the form, with
            ' no Val or FormatNumber. Its format follows whatever that label holds, and it is not
            ' recomputed from the lines printed above it.
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold), Brushes.Black, 280 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 8, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N

            e.Graphics.DrawString("=================================================", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 5, Biil_Top + Bill_Sum)
            ' After the double rule the offset jumps three steps, 45 units in this layout, leaving
            ' blank space above Signature. Traced for 3 rows with a discount, a CGST/SGST split
            ' and a round-off: Discount at 235, Taxable 250, CGST 265, SGST 280, Round Off 295,
            ' Grand Total 310, rule 325, Signature 370, footer text 385.
            Bill_Sum = Bill_Sum + Bill_Sum_N + Bill_Sum_N + Bill_Sum_N
            ' Signature is right-aligned to 280, the same edge as the amounts above it.
            e.Graphics.DrawString("Signature", New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 280 - e.Graphics.MeasureString("Signature", New Font("Calibri", 8, FontStyle.Regular)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            ' The footer text is drawn at a point with no bounding rectangle, so it does not wrap.
            ' Only line breaks inside strBillFooter start new lines.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 8, FontStyle.Regular), Brushes.Black, 20, Biil_Top + Bill_Sum)


        ElseIf strBillSize = "M" Then

            ' The medium layout uses a 400-unit width and Calibri 10 and follows the same steps as
            ' the S layout. A 100-wide heading centres at x = 150. Headings are 15 apart, with the
            ' sixth 25 below the fifth, which pushes the customer block down to 125.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, (400 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 10, FontStyle.Bold)).Width) / 2, 95)
            ' The customer block starts at 125, its rule is at 160 and the column headings are at
            ' 175, each placed 15 to 35 units lower than in the S layout.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & "" & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 125)
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 160)
            ' The right edges here are 20, 200, 260, 310 and 380, with Particulars left-aligned at
            ' 25. Amounts end at 380, 20 units inside the 400 width used for centring headings.
            e.Graphics.DrawString("#", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 25, 175)
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 200 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString("Rate", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 260 - e.Graphics.MeasureString("Rate", New Font("Calibri", 10, FontStyle.Bold)).Width, 175)
            e.Graphics.DrawString(dgBill_Discount, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 310 - e.Graphics.MeasureString(dgBill_Discount, New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            e.Graphics.DrawString("Amount", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString("Amount", New Font("Calibri", 10, FontStyle.Regular)).Width, 175)
            Dim RI As Integer
            Dim QCO_Name As String
            ' Rows follow the S layout's skip and numbering rules, drawn at y = 190 + RI × 15.
            ' This layout keeps the 15-unit step even though the font grows to size 10.
            For RI = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(RI).Cells(0).Value) Then
                    e.Graphics.DrawString(RI + 1, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((RI + 1).ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (RI * 15))
                    QCO_Name = dgbill.Rows(RI).Cells(1).Value.ToString + " " + dgbill.Rows(RI).Cells(2).Value.ToString
                    ' Text longer than 20 characters is cut to 17 plus "..", giving 19 characters,
                    ' one under the limit. For example, a 25-character item prints as 19.
                    If Len(QCO_Name) > 20 Then
                        QCO_Name = Microsoft.VisualBasic.Left(QCO_Name, 17) & ".."
                    End If
                    e.Graphics.DrawString(QCO_Name, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 25, 190 + (RI * 15))
                    ' Qty here is cell 4 alone; cell 5 is not printed anywhere in this layout.
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 200 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (RI * 15))
                    ' Rate uses the same derivation as the S layout, (cell 12 + cell 8) / cell 4,
                    ' right-aligned at 260.
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 260 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (RI * 15))
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 310 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (RI * 15))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 10, FontStyle.Regular)).Width, 190 + (RI * 15))
                End If
            Next
            ' This rule uses the same base y as the rows, so it lands one 15-unit step below the
            ' last row. With 3 rows the last row is at 220, the rule at 235, and Biil_Top becomes
            ' 250.
            e.Graphics.DrawString("______________________________________________________", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, 190 + (RI * 15))
            Dim Biil_Top As Integer = 205 + (RI * 15)
            Dim Bill_Sum As Integer = 0
            Dim Bill_Sum_N As Integer = 15
            ' The totals block repeats the S layout's rules, with values right-aligned at 380 and
            ' a 15-unit step.
            If Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                Else
                    e.Graphics.DrawString("CGST" & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                    e.Graphics.DrawString("SGST" & "(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 380 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 10, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            e.Graphics.DrawString("======================================================", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 5, Biil_Top + Bill_Sum)
            ' Traced for 3 rows with no discount, no tax and no round-off: Taxable at 250, Grand
            ' Total 265, rule 280, Signature 325 after the 45-unit gap, footer text 340.
            Bill_Sum = Bill_Sum + Bill_Sum_N + Bill_Sum_N + Bill_Sum_N
            e.Graphics.DrawString("Signature", New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 380 - e.Graphics.MeasureString("Signature", New Font("Calibri", 10, FontStyle.Regular)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Biil_Top + Bill_Sum)

        ElseIf strBillSize = "L" Then
            ' The large layout uses a 580-unit width and Calibri 12. A 100-wide heading centres at
            ' x = 240. Heading lines are 20 apart, with the sixth 30 below the fifth, and the
            ' customer block starts at 150.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 30)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 50)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (580 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 120)
            ' The customer block starts at 150, its rule is at 190 and the headings are at 210.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & "" & vbNewLine & "In. Number   : " & lblbillno.Text.Trim & vbNewLine & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 150)
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 190)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 25, 210)
            ' The Qty heading is drawn and measured at size 10 while the other headings use 12, so
            ' it still ends exactly at its right edge of 335.
            e.Graphics.DrawString("Qty", New Font("Calibri", 10, FontStyle.Bold), Brushes.Black, 335 - e.Graphics.MeasureString("Qty", New Font("Calibri", 10, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 415 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 210)
            e.Graphics.DrawString(dgBill_Discount, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 475 - e.Graphics.MeasureString(dgBill_Discount, New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 210)
            Dim RI As Integer
            Dim QCO_Name As String
            ' Rows follow the same skip and numbering rules, drawn at y = 225 + RI × 20 to make
            ' room for the size-12 text.
            For RI = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(RI).Cells(0).Value) Then
                    e.Graphics.DrawString(RI + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 20 - e.Graphics.MeasureString((RI + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (RI * 20))
                    QCO_Name = dgbill.Rows(RI).Cells(1).Value.ToString + " " + dgbill.Rows(RI).Cells(2).Value.ToString
                    ' Text longer than 29 characters is cut to 27 plus "..", exactly 29, matching
                    ' the limit as in the S layout.
                    If Len(QCO_Name) > 29 Then
                        QCO_Name = Microsoft.VisualBasic.Left(QCO_Name, 27) & ".."
                    End If
                    e.Graphics.DrawString(QCO_Name, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 25, 225 + (RI * 20))
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 335 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (RI * 20))
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 415 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (RI * 20))
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 475 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (RI * 20))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular)).Width, 225 + (RI * 20))
                End If
            Next
            ' The rule lands one 20-unit step below the last row, and the totals start 15 below
            ' the rule. With 3 rows the last row is at 265, the rule at 285 and Biil_Top at 300.
            e.Graphics.DrawString("_________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 225 + (RI * 20))
            Dim Biil_Top As Integer = 240 + (RI * 20)
            Dim Bill_Sum As Integer = 0
            ' Totals lines here step by 15 while item rows step by 20, so the totals block is
            ' packed tighter than the rows above it.
            Dim Bill_Sum_N As Integer = 15
            If Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                Else
                    e.Graphics.DrawString("CGST" & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                    e.Graphics.DrawString("SGST" & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 550 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            e.Graphics.DrawString("=================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Biil_Top + Bill_Sum)
            ' The 45-unit gap before Signature is the same as in the S and M layouts, because
            ' Bill_Sum_N is 15 here as well.
            Bill_Sum = Bill_Sum + Bill_Sum_N + Bill_Sum_N + Bill_Sum_N
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 550 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            ' The footer text here is drawn at size 10, smaller than the size-12 body of this
            ' layout.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 10, FontStyle.Regular), Brushes.Black, 20, Biil_Top + Bill_Sum)

        Else
            ' Any strBillSize other than "S", "M" or "L" takes this widest layout, 800 units
            ' across in Calibri 12. A 100-wide heading centres at x = 350. Heading lines are 15
            ' apart, with the sixth 20 below the fifth.
            e.Graphics.DrawString(strBillH1, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH1, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 10)
            e.Graphics.DrawString(strBillH2, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH2, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 25)
            e.Graphics.DrawString(strBillH3, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH3, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 40)
            e.Graphics.DrawString(strBillH4, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH4, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 55)
            e.Graphics.DrawString(strBillH5, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH5, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 70)
            e.Graphics.DrawString(strBillH6, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, (800 - e.Graphics.MeasureString(strBillH6, New Font("Calibri", 12, FontStyle.Bold)).Width) / 2, 90)
            ' This layout labels the bill number "Entry No." where the other three print "In.
            ' Number". The block starts at 160, its rule is at 205 and the headings are at 220.
            e.Graphics.DrawString("Date & time   : " & dtDate.Value.ToString("dd MMMM yyyy hh:mm:ss tt") & "" & vbNewLine & "Entry No. : " & lblbillno.Text.Trim & vbNewLine & "Name : " & cmbname.Text.Trim & "  GSTIN : " & txtTIN.Text.Trim, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 160)
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 205)
            e.Graphics.DrawString("#", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 30 - e.Graphics.MeasureString("#", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Particulars", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 35, 220)
            ' Only this layout has HSN and Unit columns, both left-aligned, at 395 and 530. The
            ' right-aligned edges are 30, 525, 640, 690 and 780, with Particulars left-aligned at
            ' 35.
            e.Graphics.DrawString("HSN", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 395, 220)
            e.Graphics.DrawString("Qty", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 525 - e.Graphics.MeasureString("Qty", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString("Unit", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 530, 220)
            e.Graphics.DrawString("Rate", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 640 - e.Graphics.MeasureString("Rate", New Font("Calibri", 12, FontStyle.Bold)).Width, 220)
            e.Graphics.DrawString(dgBill_Discount, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 690 - e.Graphics.MeasureString(dgBill_Discount, New Font("Calibri", 12, FontStyle.Regular)).Width, 220)
            e.Graphics.DrawString("Amount", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString("Amount", New Font("Calibri", 12, FontStyle.Regular)).Width, 220)

            Dim RI As Integer
            Dim QCO_Name As String
            ' Rows follow the same skip and numbering rules, drawn at y = 240 + RI × 25, the
            ' widest row spacing of the four layouts.
            For RI = 0 To dgbill.Rows.Count - 1
                If Not IsNothing(dgbill.Rows(RI).Cells(0).Value) Then
                    e.Graphics.DrawString(RI + 1, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 30 - e.Graphics.MeasureString((RI + 1).ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (RI * 25))
                    QCO_Name = dgbill.Rows(RI).Cells(1).Value.ToString + " " + dgbill.Rows(RI).Cells(2).Value.ToString
                    ' Text longer than 45 characters is cut to 42 plus three dots, exactly 45; the
                    ' other layouts append two dots.
                    If Len(QCO_Name) > 45 Then
                        QCO_Name = Microsoft.VisualBasic.Left(QCO_Name, 42) & "..."
                    End If
                    e.Graphics.DrawString(QCO_Name, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 35, 240 + (RI * 25))
                    ' HSN prints cell 3 as is at size 11. Only this layout reads cell 3, so only
                    ' here must it be non-Nothing for every printed row.
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(3).Value.ToString, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 395, 240 + (RI * 25))
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 525 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(4).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (RI * 25))
                    ' Unit prints cell 5 as is, left-aligned at 530, 5 units right of the Qty
                    ' edge.
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(5).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 530, 240 + (RI * 25))
                    e.Graphics.DrawString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 640 - e.Graphics.MeasureString(FormatNumber(((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", ""))) / (Val(dgbill.Rows(RI).Cells(4).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (RI * 25))
                    e.Graphics.DrawString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 690 - e.Graphics.MeasureString(dgbill.Rows(RI).Cells(dgBill_P_Descount).Value.ToString, New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (RI * 25))
                    e.Graphics.DrawString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber((Val(dgbill.Rows(RI).Cells(12).Value.ToString.Replace(",", "")) + (Val(dgbill.Rows(RI).Cells(8).Value.ToString.Replace(",", "")))), 2), New Font("Calibri", 12, FontStyle.Regular)).Width, 240 + (RI * 25))
                End If
            Next
            ' The rule lands one 25-unit step below the last row. With 3 rows the last row is at
            ' 290, the rule at 315, and the totals start at 335.
            e.Graphics.DrawString("____________________________________________________________________________________________", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, 240 + (RI * 25))
            Dim Biil_Top As Integer = 260 + (RI * 25)
            Dim Bill_Sum As Integer = 0
            ' The totals step is 20 here, so the gap before Signature becomes 60 units.
            Dim Bill_Sum_N As Integer = 20
            If Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")) > 0 Then
                e.Graphics.DrawString("Discount(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Taxable Value(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            If Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) > 0 Then
                If strGstVat = "VAT" Then
                    e.Graphics.DrawString(strGstVat & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                Else
                    e.Graphics.DrawString("CGST" & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                    e.Graphics.DrawString("SGST" & "(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                    e.Graphics.DrawString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", "")) / 2, 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                    Bill_Sum = Bill_Sum + Bill_Sum_N
                End If
            End If
            If Val(txtRoundOff.Text.Trim.Replace(",", "")) <> 0 Then
                e.Graphics.DrawString("Round Off(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
                e.Graphics.DrawString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2), New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
                Bill_Sum = Bill_Sum + Bill_Sum_N
            End If
            e.Graphics.DrawString("Grand Total(" & cur & ") :", New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 20, Biil_Top + Bill_Sum)
            e.Graphics.DrawString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold), Brushes.Black, 780 - e.Graphics.MeasureString(lblGrdTotal.Text.Trim, New Font("Calibri", 12, FontStyle.Bold)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            e.Graphics.DrawString("============================================================================================", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 5, Biil_Top + Bill_Sum)
            ' Traced for 3 rows with strGstVat "VAT", tax above zero, no discount and no
            ' round-off: Taxable at 335, VAT 355, Grand Total 375, rule 395, Signature 455, footer
            ' text 475.
            Bill_Sum = Bill_Sum + Bill_Sum_N + Bill_Sum_N + Bill_Sum_N
            e.Graphics.DrawString("Signature", New Font("Calibri", 12, FontStyle.Regular), Brushes.Black, 780 - e.Graphics.MeasureString("Signature", New Font("Calibri", 12, FontStyle.Regular)).Width, Biil_Top + Bill_Sum)
            Bill_Sum = Bill_Sum + Bill_Sum_N
            ' The footer text here is drawn at size 11, between the 10 used in the L layout and
            ' the 12 used for this layout's body.
            e.Graphics.DrawString(strBillFooter, New Font("Calibri", 11, FontStyle.Regular), Brushes.Black, 20, Biil_Top + Bill_Sum)

        End If

    End Sub
#End Region

End Class
