' Exports the GSTR1 section grids to a new Excel workbook through Office interop, and opens an
' invoice form from the B2CL grid. The Excel handler builds one sheet each for b2b, b2cl, b2cs and
' hsn, all with the same layout: a blue title row, a blue label row, a totals row copied from row
' 0 of the matching footer grid, column headers in row 4, and data rows from the main grid
' starting at row 5. It creates three named styles on the workbook first, and every sheet then
' applies them by name. The B2CL click handler checks TransPerm and passes the invoice number to
' InvoiceTax through FrAcNum before showing that form.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class GSTR1
    Inherits System.Windows.Forms.Form

    Private Sub cmdExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdExcel.Click
        Dim myBlueStyle As Microsoft.Office.Interop.Excel.Style
        Dim myNavajoStyle As Microsoft.Office.Interop.Excel.Style
        Dim myCellStyle As Microsoft.Office.Interop.Excel.Style
        ' New Application starts an Excel instance that stays hidden until Visible is set at the
        ' end, so the user only sees the finished workbook.
        Dim myExcel As New Microsoft.Office.Interop.Excel.Application
        Dim myWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim myWorkSheet, myWorkSheet2, myWorkSheet3, myWorkSheet4 As Microsoft.Office.Interop.Excel.Worksheet
        Dim i As Integer
        ' The fresh workbook's active sheet is reused as the b2b sheet rather than adding a new
        ' one.
        myWorkBook = myExcel.Workbooks.Add
        myWorkSheet = myWorkBook.ActiveSheet
        myWorkSheet.Name = "b2b"

        ' The styles are added to the workbook, not to a sheet, so every later sheet can use them
        ' through the strings "cellStyle", "cellBlueStyle" and "cellNavajoStyle"; each .style
        ' assignment below must match one of these names exactly.
        myCellStyle = myExcel.Application.ActiveWorkbook.Styles.Add("cellStyle")
        myCellStyle.Font.Name = "Times New Roman"
        myCellStyle.Font.Size = "11"

        myBlueStyle = myExcel.Application.ActiveWorkbook.Styles.Add("cellBlueStyle")
        ' RGB packs red, green and blue into the single integer that Interior.Color takes.
        myBlueStyle.Interior.Color = RGB(0, 112, 192)
        myBlueStyle.Font.Color = Color.FromArgb(255, 255, 192)
        myBlueStyle.Font.Name = "Times New Roman"
        myBlueStyle.Font.Size = "11"
        myBlueStyle.Font.Bold = True

        myNavajoStyle = myExcel.Application.ActiveWorkbook.Styles.Add("cellNavajoStyle")
        myNavajoStyle.Interior.Color = RGB(248, 203, 173)
        myNavajoStyle.Font.Name = "Times New Roman"
        myNavajoStyle.Font.Size = "11"

        ' The base style is put on every cell first, so the blue and cellNavajoStyle assignments
        ' below override only the cells they touch.
        myWorkSheet.Cells.Style = "cellStyle"
        myWorkSheet.Cells(1, 1) = "Summary For B2B(4)"
        myWorkSheet.Cells(1, 1).style = "cellBlueStyle"
        ' Empty strings are written only so these cells get the blue fill, which makes the title
        ' and label rows a continuous band.
        myWorkSheet.Cells(1, 2) = ""
        myWorkSheet.Cells(1, 2).style = "cellBlueStyle"

        myWorkSheet.Cells(2, 1) = "No. of Recipients"
        myWorkSheet.Cells(2, 1).style = "cellBlueStyle"
        ' Each total comes from row 0 of the footer grid, at the same index as the sheet column it
        ' lands in; that row and cell must exist and hold a value, since .ToString on Nothing
        ' throws and this handler catches nothing.
        myWorkSheet.Cells(3, 1) = ftrB2B.Rows(0).Cells(1).Value.ToString
        myWorkSheet.Cells(2, 3) = "No. of Invoices"
        myWorkSheet.Cells(2, 3).style = "cellBlueStyle"
        myWorkSheet.Cells(3, 3) = ftrB2B.Rows(0).Cells(3).Value.ToString
        myWorkSheet.Cells(2, 4) = ""
        myWorkSheet.Cells(2, 4).style = "cellBlueStyle"

        myWorkSheet.Cells(2, 5) = "Total Invoice Value"
        myWorkSheet.Cells(2, 5).style = "cellBlueStyle"
        myWorkSheet.Cells(3, 5) = ftrB2B.Rows(0).Cells(5).Value.ToString
        myWorkSheet.Cells(2, 6) = ""
        myWorkSheet.Cells(2, 6).style = "cellBlueStyle"

        myWorkSheet.Cells(2, 7) = ""
        myWorkSheet.Cells(2, 7).style = "cellBlueStyle"
        myWorkSheet.Cells(2, 8) = ""
        myWorkSheet.Cells(2, 8).style = "cellBlueStyle"
        myWorkSheet.Cells(2, 9) = ""
        myWorkSheet.Cells(2, 9).style = "cellBlueStyle"
        myWorkSheet.Cells(2, 10) = ""
        myWorkSheet.Cells(2, 10).style = "cellBlueStyle"

        myWorkSheet.Cells(2, 11) = "Total Taxable Value"
        myWorkSheet.Cells(2, 11).style = "cellBlueStyle"
        myWorkSheet.Cells(3, 11) = ftrB2B.Rows(0).Cells(11).Value.ToString

        myWorkSheet.Cells(2, 12) = "Total Cess"
        myWorkSheet.Cells(2, 12).style = "cellBlueStyle"
        myWorkSheet.Cells(3, 12) = ftrB2B.Rows(0).Cells(12).Value.ToString

        ' Sheet column i takes grid column i, so grid column 0 is never exported here.
        For i = 1 To 12
            myWorkSheet.Cells(4, i) = dgB2B.Columns(i).HeaderText
            myWorkSheet.Cells(4, i).style = "cellNavajoStyle"
            myWorkSheet.Cells(4, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        Next

        For k = 0 To dgB2B.Rows.Count - 1
            For i = 1 To 12
                ' Columns 5 and 10 to 12 are right-aligned and 4 and 7 centred; every other column
                ' (1, 2, 3, 6, 8, 9) gets the text format "@".
                If i = 5 Or i > 9 Then
                    myWorkSheet.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                ElseIf i = 7 Or i = 4 Then
                    myWorkSheet.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                Else
                    ' The text format is set before the value is written, which makes Excel keep
                    ' the value as typed (for example leading zeros) instead of converting it to a
                    ' number; setting it afterwards would not undo a conversion.
                    myWorkSheet.Cells(k + 5, i).NumberFormat = "@"
                End If
                ' Grid row k goes to sheet row k + 5, so the first data row (k = 0) lands on row
                ' 5, just under the headers.
                myWorkSheet.Cells(k + 5, i) = dgB2B.Rows(k).Cells(i).Value
            Next
        Next
        ' AutoFit runs after all rows are written, so the widths fit the longest value in each
        ' column.
        myWorkSheet.Columns.AutoFit()

        ' Sheets.Add with no arguments inserts the new sheet before the active sheet and makes it
        ' active, so the four sheets end up ordered hsn, b2cs, b2cl, b2b from the left.
        myWorkSheet2 = myWorkBook.Sheets.Add(, , , )
        myWorkSheet2.Name = "b2cl"
        myWorkSheet2.Cells.Style = "cellStyle"
        myWorkSheet2.Cells(1, 1) = "Summary For B2CL(5)"
        myWorkSheet2.Cells(1, 1).style = "cellBlueStyle"

        myWorkSheet2.Cells(2, 1) = "No. of Invoices"
        myWorkSheet2.Cells(2, 1).style = "cellBlueStyle"
        ' B2CL totals come from footer cells 1, 3, 6 and 7 and go into the same sheet columns.
        myWorkSheet2.Cells(3, 1) = ftrB2CL.Rows(0).Cells(1).Value.ToString
        myWorkSheet2.Cells(2, 2) = ""
        myWorkSheet2.Cells(2, 2).style = "cellBlueStyle"

        myWorkSheet2.Cells(2, 3) = "Total Inv Value"
        myWorkSheet2.Cells(2, 3).style = "cellBlueStyle"
        myWorkSheet2.Cells(3, 3) = ftrB2CL.Rows(0).Cells(3).Value.ToString

        myWorkSheet2.Cells(2, 4) = ""
        myWorkSheet2.Cells(2, 4).style = "cellBlueStyle"
        myWorkSheet2.Cells(2, 5) = ""
        myWorkSheet2.Cells(2, 5).style = "cellBlueStyle"
        myWorkSheet2.Cells(2, 6) = "Total Taxable Value"
        myWorkSheet2.Cells(2, 6).style = "cellBlueStyle"
        myWorkSheet2.Cells(3, 6) = ftrB2CL.Rows(0).Cells(6).Value.ToString
        myWorkSheet2.Cells(2, 7) = "Total Cess"
        myWorkSheet2.Cells(2, 7).style = "cellBlueStyle"
        myWorkSheet2.Cells(3, 7) = ftrB2CL.Rows(0).Cells(7).Value.ToString
        myWorkSheet2.Cells(2, 8) = ""
        myWorkSheet2.Cells(2, 8).style = "cellBlueStyle"


        For i = 1 To 8
            myWorkSheet2.Cells(4, i) = dgB2CL.Columns(i).HeaderText
            myWorkSheet2.Cells(4, i).style = "cellNavajoStyle"
            myWorkSheet2.Cells(4, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        Next

        For k = 0 To dgB2CL.Rows.Count - 1
            For i = 1 To 8
                ' Here columns 3, 5, 6 and 7 are right-aligned, column 2 is centred, and columns
                ' 1, 4 and 8 are kept as text.
                If i = 3 Or i = 5 Or i = 6 Or i = 7 Then
                    myWorkSheet2.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                ElseIf i = 2 Then
                    myWorkSheet2.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                Else
                    myWorkSheet2.Cells(k + 5, i).NumberFormat = "@"
                End If
                myWorkSheet2.Cells(k + 5, i) = dgB2CL.Rows(k).Cells(i).Value
            Next
        Next
        myWorkSheet2.Columns.AutoFit()

        myWorkSheet3 = myWorkBook.Sheets.Add(, , , )
        myWorkSheet3.Name = "b2cs"
        myWorkSheet3.Cells.Style = "cellStyle"
        myWorkSheet3.Cells(1, 1) = "Summary For B2CS(7)"
        myWorkSheet3.Cells(1, 1).style = "cellBlueStyle"

        myWorkSheet3.Cells(2, 1) = ""
        myWorkSheet3.Cells(2, 1).style = "cellBlueStyle"
        myWorkSheet3.Cells(2, 2) = ""
        myWorkSheet3.Cells(2, 2).style = "cellBlueStyle"

        myWorkSheet3.Cells(2, 3) = ""
        myWorkSheet3.Cells(2, 3).style = "cellBlueStyle"

        myWorkSheet3.Cells(2, 4) = "Total Taxable Value"
        myWorkSheet3.Cells(2, 4).style = "cellBlueStyle"
        ' Unlike b2b and b2cl, this sheet is offset by one: footer cell 3 goes to sheet column 4
        ' and cell 4 to column 5, matching the i - 1 mapping used for the grid below.
        myWorkSheet3.Cells(3, 4) = ftrB2CS.Rows(0).Cells(3).Value.ToString

        myWorkSheet3.Cells(2, 5) = "Total Cess"
        myWorkSheet3.Cells(2, 5).style = "cellBlueStyle"
        myWorkSheet3.Cells(3, 5) = ftrB2CS.Rows(0).Cells(4).Value.ToString
        myWorkSheet3.Cells(2, 6) = ""
        myWorkSheet3.Cells(2, 6).style = "cellBlueStyle"


        For i = 1 To 6
            ' Sheet column i takes grid column i - 1, so grid column 0 is exported here: sheet
            ' column 1 holds grid column 0 and sheet column 6 holds grid column 5.
            myWorkSheet3.Cells(4, i) = dgB2CS.Columns(i - 1).HeaderText
            myWorkSheet3.Cells(4, i).style = "cellNavajoStyle"
            myWorkSheet3.Cells(4, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        Next

        For k = 0 To dgB2CS.Rows.Count - 1
            For i = 1 To 6
                ' Columns 3 to 6 are right-aligned; only columns 1 and 2 get the text format.
                If i = 3 Or i = 4 Or i = 6 Or i = 5 Then
                    myWorkSheet3.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                Else
                    myWorkSheet3.Cells(k + 5, i).NumberFormat = "@"
                End If
                myWorkSheet3.Cells(k + 5, i) = dgB2CS.Rows(k).Cells(i - 1).Value
            Next
        Next
        myWorkSheet3.Columns.AutoFit()

        myWorkSheet4 = myWorkBook.Sheets.Add(, , , )
        myWorkSheet4.Name = "hsn"
        myWorkSheet4.Cells.Style = "cellStyle"
        myWorkSheet4.Cells(1, 1) = "Summary For HSN(12)"
        myWorkSheet4.Cells(1, 1).style = "cellBlueStyle"

        myWorkSheet4.Cells(2, 1) = "No. of HSN"
        myWorkSheet4.Cells(2, 1).style = "cellBlueStyle"
        ' Footer cell 0 and cells 4 to 9 go into sheet columns 1 and 5 to 10, again one higher
        ' than the grid index.
        myWorkSheet4.Cells(3, 1) = ftrHSN.Rows(0).Cells(0).Value.ToString

        myWorkSheet4.Cells(2, 2) = ""
        myWorkSheet4.Cells(2, 2).style = "cellBlueStyle"
        myWorkSheet4.Cells(2, 3) = ""
        myWorkSheet4.Cells(2, 3).style = "cellBlueStyle"
        myWorkSheet4.Cells(2, 4) = ""
        myWorkSheet4.Cells(2, 4).style = "cellBlueStyle"

        myWorkSheet4.Cells(2, 5) = "Total Value"
        myWorkSheet4.Cells(2, 5).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 5) = ftrHSN.Rows(0).Cells(4).Value.ToString
        myWorkSheet4.Cells(2, 6) = "Total Taxable Value"
        myWorkSheet4.Cells(2, 6).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 6) = ftrHSN.Rows(0).Cells(5).Value.ToString

        myWorkSheet4.Cells(2, 7) = "Total Integrated Tax"
        myWorkSheet4.Cells(2, 7).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 7) = ftrHSN.Rows(0).Cells(6).Value.ToString
        myWorkSheet4.Cells(2, 8) = "Total Central Tax"
        myWorkSheet4.Cells(2, 8).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 8) = ftrHSN.Rows(0).Cells(7).Value.ToString

        myWorkSheet4.Cells(2, 9) = "Total State/UT Tax"
        myWorkSheet4.Cells(2, 9).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 9) = ftrHSN.Rows(0).Cells(8).Value.ToString
        myWorkSheet4.Cells(2, 10) = "Total Cess"
        myWorkSheet4.Cells(2, 10).style = "cellBlueStyle"
        myWorkSheet4.Cells(3, 10) = ftrHSN.Rows(0).Cells(9).Value.ToString

        For i = 1 To 10
            myWorkSheet4.Cells(4, i) = dgHSN.Columns(i - 1).HeaderText
            myWorkSheet4.Cells(4, i).style = "cellNavajoStyle"
            myWorkSheet4.Cells(4, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        Next

        For k = 0 To dgHSN.Rows.Count - 1
            For i = 1 To 10
                ' Sheet columns 4 to 10 (grid columns 3 to 9) are right-aligned, and the first
                ' three are kept as text.
                If i >= 4 Then
                    myWorkSheet4.Cells(k + 5, i).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlRight
                Else
                    myWorkSheet4.Cells(k + 5, i).NumberFormat = "@"
                End If
                myWorkSheet4.Cells(k + 5, i) = dgHSN.Rows(k).Cells(i - 1).Value
            Next
        Next
        myWorkSheet4.Columns.AutoFit()
        ' Only this sheet also auto-fits row heights.
        myWorkSheet4.Rows.AutoFit()

        ' Excel is shown only after all four sheets are filled; the workbook is left unsaved for
        ' the user to handle.
        myExcel.Visible = True
    End Sub


    Private Sub dgB2CL_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgB2CL.CellContentClick
        ' Any permission level of 4 or above is refused before the grid is touched.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        ' Any error, such as no current cell or an empty column 9, is swallowed, so the click
        ' then simply does nothing.
        Try
            ' The column test reads CurrentCell rather than e.ColumnIndex; only column 0 opens an
            ' invoice, and clicks in other columns do nothing.
            If dgB2CL.CurrentCell.ColumnIndex = 0 Then
                ' Column 9, the hidden invoice number, lies outside the eight exported columns (1 to
                ' 8), so this value never appears in the sheet. It is assigned before the form is
                ' created.
                FrAcNum = dgB2CL.CurrentRow.Cells(9).Value.ToString
                Dim frm As New InvoiceTax()
                ' Show is modeless, so this handler returns at once and several InvoiceTax forms
                ' can be open together.
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
