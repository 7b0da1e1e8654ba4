' Moves the item row being entered in dgItem onto the purchase bill grid dgbill, first registering
' it through NewItemStockAdder and logging newly added stock in dgAdd. The line amount is quantity
' times cell 9, with the two VAT percentages added when OutVatMethod is 0. The same row's values
' are then added into the running totals on footer's single row and in lblTotal. Grid cells hold
' formatted text, so every read strips commas before Val. Afterwards cmbBillMode decides whether
' the entry grid is cleared or kept for the next item.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Runtime.CompilerServices
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value for the bill row, the dgAdd row and the footer totals comes from row jItemRow of
    ''' dgItem, so jItemRow must point at an existing row.
    ''' </summary>
    Private Sub dgItemKeyPress()
        Dim jrw As DataGridViewRow = dgItem.Rows(jItemRow)
        Dim NewAdd As Integer
        Dim BillType As String = "Priced"
        ' A cell 21 of exactly 1 marks the line as Free, and any other value leaves it Priced; the
        ' label goes into the bill row's second-to-last column.
        If jrw.Cells(21).Value = 1 Then
            BillType = "Free"
        End If
        ' FormatNumber output carries thousands separators, and Val stops at the first comma, so
        ' without the Replace "1,250.00" would read as 1.
        Dim P As Double = Val(jrw.Cells(8).Value.ToString.Replace(",", ""))
        ' Under the Inclusive method the rate comes from RateInclusive instead of cell 8. P feeds
        ' the bill row's rate column and the footer's cell 8 total, but not Amt.
        If cmbVATMethod.Text = "Inclusive" Then
            P = RateInclusive()
        End If
        NewAdd = NewItemStockAdder(jrw.Cells(1).Value.ToString.Trim, jrw.Cells(2).Value.ToString.Trim, jrw.Cells(3).Value.ToString.Trim, cmbItemGroup.Text.Trim, _
                                   jrw.Cells(4).Value.ToString.Trim, jrw.Cells(5).Value.ToString.Trim, jrw.Cells(7).Value.ToString.Trim, _
                                   Val(jrw.Cells(14).Value.ToString.Trim.Replace(",", "")), Val(jrw.Cells(16).Value.ToString.Trim.Replace(",", "")), _
                                   Val(jrw.Cells(8).Value.ToString.Trim.Replace(",", "")), Val(jrw.Cells(9).Value.ToString.Trim.Replace(",", "")), _
                                   Val(jrw.Cells(10).Value.ToString.Trim.Replace(",", "")), False, _
                                   Val(jrw.Cells(19).Value.ToString.Trim.Replace(",", "")), Not (Val(jrw.Cells(20).Value) = 0))
        ' Return code 2 leaves the bill, dgAdd and the totals untouched. Codes 1 and 3 log cell 19
        ' times the quantity in dgAdd. Any other code blanks the code and name cells, but the line
        ' is still added below.
        If NewAdd = 2 Then
            '--- item already in bill 
            Exit Sub
        ElseIf NewAdd = 1 OrElse NewAdd = 3 Then
            dgAdd.Rows.Add(jrw.Cells(1).Value.ToString, jrw.Cells(4).Value.ToString, Val(jrw.Cells(19).Value.ToString.Replace(",", "")) * Val(jrw.Cells(6).Value.ToString.Replace(",", "")))
        Else
            jrw.Cells(1).Value = ""
            jrw.Cells(3).Value = ""
        End If
        ' Example: a quantity of 2 at a cell 9 of 50 gives 100. With cells 14 and 16 at 5 and 2,
        ' both percentages apply to that same 100, giving 107 rather than a compounded figure.
        Dim Amt As Double = Val(jrw.Cells(6).Value.ToString.Replace(",", "")) * Val(jrw.Cells(9).Value.ToString.Replace(",", ""))
        If OutVatMethod = 0 Then ' OUT VAT METHOD
            Amt = Amt + ((Amt * Val(jrw.Cells(14).Value.ToString.Replace(",", ""))) / 100) + ((Amt * Val(jrw.Cells(16).Value.ToString.Replace(",", ""))) / 100) ' Adding VATs
        End If

        ' "Add" appends the row with the next serial from rwCnt. Any other value is taken as an
        ' existing serial, so a cell 0 of "3" inserts at index 2 and leaves rwCnt unchanged.
        If jrw.Cells(0).Value.ToString = "Add" Then
            dgbill.Rows.Add(rwCnt + 1, jrw.Cells(1).Value.ToString, jrw.Cells(2).Value.ToString, jrw.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, jrw.Cells(4).Value.ToString, jrw.Cells(5).Value.ToString, FormatNumber(Val(jrw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), jrw.Cells(7).Value.ToString, FormatNumber(P, PRD), FormatNumber(Val(jrw.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(jrw.Cells(19).Value.ToString.Replace(",", "")) * Val(jrw.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Amt, 2), BillType, cmbItemGroup.Text.Trim)
            rwCnt = rwCnt + 1
        Else
            dgbill.Rows.Insert(CInt(Val(jrw.Cells(0).Value) - 1), jrw.Cells(0).Value.ToString, jrw.Cells(1).Value.ToString, jrw.Cells(2).Value.ToString, jrw.Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, jrw.Cells(4).Value.ToString, jrw.Cells(5).Value.ToString, FormatNumber(Val(jrw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), jrw.Cells(7).Value.ToString, FormatNumber(P, PRD), FormatNumber(Val(jrw.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(jrw.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(jrw.Cells(19).Value.ToString.Replace(",", "")) * Val(jrw.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Amt, 2), BillType, cmbItemGroup.Text.Trim)
        End If
        ' Cell 19 is reset only after the bill line is built, so the line keeps the same cell 19
        ' times the quantity that dgAdd got.
        If NewAdd = 1 Then jrw.Cells(19).Value = 1


        ' Each footer total is parsed back from its formatted text, increased by this line's value
        ' and reformatted, so footer row 0 must already hold parseable values.
        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
        footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(jrw.Cells(6).Value.ToString.Trim.Replace(",", "")) * P), PRD)
        footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
        footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
        footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
        footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(jrw.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
        ' Footer cell 20 accumulates Amt, so it includes VAT only when OutVatMethod was 0, while
        ' lblTotal instead adds the row's cell 18.
        footer.Rows(0).Cells(20).Value = FormatNumber(Val(footer.Rows(0).Cells(20).Value.ToString.Trim.Replace(",", "")) + Amt, PRD)
        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(jrw.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)

        ' Normal and Fast clear the entry grid and return focus to the search box. Normal2 and
        ' Fast2 do the same but focus the description. Any other mode keeps the row and reselects
        ' its current column.
        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
            dgItem.Rows.Clear()
            colItemItemCode.ReadOnly = True
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
            dgItem.Rows.Clear()
            colItemItemCode.ReadOnly = True
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            txtDesc.Focus()
        Else
            dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
        End If

        ' The item group carries over to the next item only while chkItemGroup is checked.
        If Not chkItemGroup.Checked Then
            cmbItemGroup.Text = ""
        End If
    End Sub


End Class
