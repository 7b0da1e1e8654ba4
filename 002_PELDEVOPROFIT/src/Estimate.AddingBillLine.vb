' Copies one finished item-entry row from dgItem into the estimate's bill grid dgbill and keeps
' the running totals in step. The row at jItemRow is read once. Its rate may be swapped for the
' VAT-inclusive figure, its amounts are reformatted, and the line is appended or inserted at a
' chosen position. The same values are then added into the single footer row and lblTotal. Finally
' the entry area is reset or kept, according to cmbBillMode.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports System.ServiceProcess
Imports System.Drawing.Printing
Imports DGVfooter_Basic.DGVfooter

Partial Public Class Estimate

    ''' <summary>
    ''' Expects dgItem to hold a row at jItemRow with at least 21 cells, each with a value, since
    ''' every cell read calls ToString.
    ''' </summary>
    Private Sub dgItemKeyPress()

        ' Tag for the last bill column. It stays "Priced" unless cell 20 marks the item as free.
        Dim MagicWord As String = "Priced"

        With dgItem.Rows(jItemRow)

            If .Cells(20).Value = 1 Then MagicWord = "Free"
            ' Commas are stripped before Val because Val stops at the first character it cannot
            ' read, so "1,250.00" would give 1 instead of 1250.
            Dim rate As Double = Val(.Cells(8).Value.ToString.Replace(",", ""))
            ' Under inclusive VAT the rate from RateInclusive is used, both in the bill row and in
            ' the footer amount below.
            If cmbVATMethod.Text = "Inclusive" Then rate = Me.RateInclusive()

            ' Cell 0 holds either "Add" or the serial number of a bill line being put back.
            If .Cells(0).Value.ToString = "Add" Then
                ' Appends with serial rwCnt + 1 and joins the item text and txtDesc on a new line.
                ' Cell 10 keeps two decimals, and cell 18 is stored unformatted as cell 18 times
                ' the quantity.
                dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, _
                                .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), _
                                .Cells(7).Value.ToString, FormatNumber(rate, SRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), _
                                FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), _
                                FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), _
                                FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), _
                                FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), _
                                Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), MagicWord)
                ' rwCnt must rise with each append so the next serial follows on.
                rwCnt += 1
            Else
                ' Inserts at the zero-based index one below the serial, so serial "3" goes back at
                ' index 2 with its number unchanged.
                dgbill.Rows.Insert(CInt(Val(.Cells(0).Value) - 1), .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, _
                                   .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), _
                                   .Cells(7).Value.ToString, FormatNumber(rate, SRD), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD), _
                                   Val(.Cells(18).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD), MagicWord)
            End If

            ' Each footer total is read back from its formatted text, added to and reformatted.
            ' Column 6 sums quantities.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
            ' Column 8 adds quantity times rate rather than a cell value; for example, quantity 2
            ' at rate 150 adds 300.
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * rate, SRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
            ' lblTotal keeps the same running sum as footer column 17.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(19).Value.ToString.Trim.Replace(",", "")), SRD)

        End With

        ' These modes clear the entry grid and restore txtDesc to ItemDesc. Plain modes then focus
        ' the search box, and the "2" variants focus the description.
        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
            dgItem.Rows.Clear()
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
            dgItem.Rows.Clear()
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            txtDesc.Focus()
        Else
            ' In any other mode the entry row stays, and focus returns to it in the current
            ' column.
            dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
        End If

    End Sub

End Class
