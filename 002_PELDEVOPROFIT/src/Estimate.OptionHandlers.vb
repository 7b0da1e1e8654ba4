' Event handlers for the Estimate form that respond to grid selection, option changes and key
' input. Selecting an item row reads that item's code and batch from the ITEMS table and shows its
' stock in lblStock. Changing the VAT method or the zero-stock filter empties the item grid and
' sends focus to cmbSearch, where typing can call loader. The discount reset rebuilds the bill
' rows and footer totals, and the date picker calls GstVat to switch the tax headers and strGstVat
' between VAT and GST.
Imports PELDEVO_PROFIT.PublicModule
Imports System.Data.SqlClient

Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    Private Sub dgItem_SelectionChanged(sender As Object, e As System.EventArgs) Handles dgItem.SelectionChanged
        ' Runs only when a row is current and its column 1 holds a value; columns 1 and 4 supply
        ' the code and batch parameters.
        If dgItem.CurrentRow IsNot Nothing AndAlso Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then

            Dim Expr1, Expr2 As String
            Using cn As New SqlConnection
            ' Server and database names come from the shared ServerName and DBName values,
            ' pointing to a SQLEXPRESS instance.
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            cn.Open()
            Dim cmd As SqlCommand = cn.CreateCommand
            Expr1 = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Expr2 = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@ItemCode", Expr1)
            cmd.Parameters.AddWithValue("@Batch", Expr2)
            Dim rd As SqlDataReader = cmd.ExecuteReader : cmd.Dispose()
            ' The label is cleared first, so a row with no matching item leaves it blank instead
            ' of showing the previous item.
            lblStock.Text = "" : If rd.Read Then
                ' Stock shown is Stock plus OStock, e.g. 10 and 2.5 display as 12.5 to QtyDecimal
                ' places; the purchase price is added only when TransPerm is below 4.
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd("Stock")) + Val(rd("OStock")), QtyDecimal) & " " & rd("Unit").ToString & " | P.Price : " & FormatNumber(rd("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & rd("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd("Stock")) + Val(rd("OStock")), QtyDecimal) & " " & rd("Unit").ToString
                End If
            End If
            rd.Close() : cn.Close()
            End Using
        End If
    End Sub

    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        ' The amount column is editable except under the Exclusive method with BoolQtyOnRate off;
        ' rows are cleared because items listed under the old setting no longer apply.
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then ColItemAmount.ReadOnly = True Else ColItemAmount.ReadOnly = False

        dgItem.Rows.Clear() : cmbSearch.Focus()
    End Sub

    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' The description box joins the tab order only in the Fast2 and Normal2 modes.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then txtDesc.TabStop = True Else txtDesc.TabStop = False
        cmbSearch.Focus()
    End Sub

    Private Sub cmbArea_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        ' Enter moves to the search box, square brackets are rejected with a beep, and an
        ' apostrophe becomes a backtick.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.cmbSearch.Focus() : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"c
        End If
    End Sub

    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear() : cmbSearch.Focus()
    End Sub

    Private Sub cmdDiscountReset_Click(sender As Object, e As System.EventArgs) Handles cmdDiscountReset.Click
        ' Nothing happens when the footer's column 11 total is zero.
        If Not Val(Me.footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) = 0 Then
            Dim TDisc, TD, TTax, GrdTTl As Double : TDisc = 0 : TD = 0 : TTax = 0 : GrdTTl = 0
            For i As Integer = 0 To dgbill.RowCount - 1
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    With dgbill.Rows(i)
                        ' Column 11 is added into column 12 and zeroed, and the tax columns and
                        ' row total are recomputed from the new column 12: with 10 and 90 and
                        ' rates of 9 and 9, column 12 becomes 100, columns 14 and 16 become 9
                        ' each, and column 17 becomes 118.
                        .Cells(12).Value = FormatNumber((Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))), SRD)
                        .Cells(11).Value = FormatNumber(0, SRD)
                        .Cells(14).Value = FormatNumber((Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100), SRD)
                        .Cells(16).Value = FormatNumber((Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) / 100), SRD)
                        .Cells(17).Value = FormatNumber((Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))), SRD)

                        ' Rows skipped for an empty column 0 add nothing to these footer sums.
                        TDisc += Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                        TD += Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                        TTax += Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                        GrdTTl += Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                    End With
                End If
            Next

            txtDiscAllPercent.Text = "" : txtDiscAll.Text = ""

            With footer.Rows(0)
                .Cells(11).Value = FormatNumber(0, SRD)
                .Cells(12).Value = FormatNumber(TDisc, SRD)
                .Cells(14).Value = FormatNumber(TD, SRD)
                .Cells(16).Value = FormatNumber(TTax, SRD)
                .Cells(17).Value = FormatNumber(GrdTTl, SRD)
                lblTotal.Text = GrdTTl
            End With

            If chkRoundOff.Checked = True Then
                ' The round-off is the gap to the nearest whole number, halves going away from
                ' zero: a grand total of 117.50 gives 0.50.
                txtRoundOff.Text = "" : txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            End If
        End If
    End Sub

    Private Sub dtDate_ValueChanged(sender As Object, e As System.EventArgs) Handles dtDate.ValueChanged
        ' Dates before the fixed cutoff use VAT labels, later dates GST.
        If CDate(dtDate.Value) < #7/1/2017# Then Call GstVat("VAT") Else Call GstVat("GST")
    End Sub

    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV : If GV = "VAT" Then lblTIN.Text = "TIN :" Else lblTIN.Text = "GSTIN :"
        colBillTax.HeaderText = GV & "(%)"
        colBillTaxAmount.HeaderText = GV & "(" & cur & ")"
        colItemTax.HeaderText = GV & "(%)"
        colItemTaxAmount.HeaderText = GV & "(" & cur & ")"
    End Sub

    Private Sub cmbSearch_TextChanged(sender As Object, e As System.EventArgs) Handles cmbSearch.TextChanged
        ' Search runs while typing only when TypeAndSearch is on, the bill mode is neither Fast
        ' nor Fast2, and the text is neither empty nor the placeholder.
        If TypeAndSearch = True And Not cmbBillMode.Text = "Fast" And Not cmbBillMode.Text = "Fast2" Then
            If Not cmbSearch.Text.Trim = "Search..." And Not cmbSearch.Text.Trim = "" Then Call loader(cmbSearch.Text.Trim, True)
        End If
    End Sub

End Class
