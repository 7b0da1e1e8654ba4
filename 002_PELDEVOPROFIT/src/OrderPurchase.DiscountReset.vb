' Handles several purchase-form events: resetting all line discounts and rebuilding tax and
' totals, relabelling tax columns by bill date, blocking URD changes once lines exist, and
' search-as-you-type. The discount reset works on formatted text. Each cell is stripped of commas
' and read with Val, then rewritten with FormatNumber. Its column sums go into the one-row footer
' grid. Columns 12 to 18 carry the same meaning in dgbill and footer, and GstVat relabels columns
' 14 and 15.
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    Private Sub cmdDiscountReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountReset.Click
        ' Nothing to undo when the footer discount total is zero.
        If Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) = 0 Then Exit Sub
        Dim DA1 As Double = 0
        Dim DA2 As Double = 0
        Dim DA3 As Double = 0
        Dim DA4 As Double = 0
        For A As Integer = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(A).Cells(0).Value) = False Then
                With dgbill.Rows(A)
                    ' Adds the discount back into the amount before zeroing it, so cell 12 must be
                    ' read first. Example: discount 10, amount 90 becomes amount 100 and discount
                    ' 0.
                    .Cells(13).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                    .Cells(12).Value = FormatNumber(0, PRD)
                    ' Taxes are recomputed from the restored amount. With 5% in cell 14 and 0% in
                    ' cell 16, amount 100 gives 5 and 0, and a total of 105.
                    .Cells(15).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(17).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) / 100, PRD)
                    .Cells(18).Value = FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
                    ' Sums use the just-formatted cell text, so footer totals match the rounding
                    ' shown per row.
                    DA1 += Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                    DA2 += Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                    DA3 += Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))
                    DA4 += Val(.Cells(18).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        txtDiscAllPercent.Text = "" : txtDiscAll.Text = ""
        With footer.Rows(0)
            .Cells(12).Value = FormatNumber(0, PRD)
            .Cells(13).Value = FormatNumber(DA1, PRD)
            .Cells(15).Value = FormatNumber(DA2, PRD)
            .Cells(17).Value = FormatNumber(DA3, PRD)
            .Cells(18).Value = FormatNumber(DA4, PRD)
            ' Unlike the footer cells, this gets the unformatted sum.
            lblTotal.Text = DA4
        End With
        If chkRoundOff.Checked = True Then
            txtRoundOff.Text = ""
            ' Round-off is the grand total rounded to whole units minus itself, e.g. 104.6 gives
            ' 0.4.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
        End If
    End Sub
    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Bills dated before the fixed cutoff use VAT labels, later ones GST.
        If dtDate.Value < #7/1/2017# Then GstVat("VAT") Else GstVat("GST")
    End Sub
    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV : If GV = "VAT" Then lblTIN.Text = "TIN :" Else lblTIN.Text = "GSTIN :"
        dgbill.Columns(14).HeaderText = GV & "(%)" : dgbill.Columns(15).HeaderText = GV & "(" & cur & ")"
        dgItem.Columns(14).HeaderText = GV & "(%)" : dgItem.Columns(15).HeaderText = GV & "(" & cur & ")"
    End Sub
    Private Sub chkURD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkURD.CheckedChanged
        ' Set while the handler flips the box back itself, so the re-raised event exits at once.
        Static reverting As Boolean
        If reverting Then Exit Sub
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbNewLine & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
            reverting = True
            chkURD.Checked = Not chkURD.Checked
            reverting = False
        End If
        ' Runs after any revert, so it follows the restored state.
        If chkURD.Checked Then cmbVATMethod.Text = "Exclusive" : cmbVATMethod.Enabled = False Else cmbVATMethod.Enabled = True
    End Sub
    Private Sub btnDiscAmount_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If dgItem.Rows.Count > 0 Then dgItem.Focus() Else cmbSearch.Focus()
    End Sub
    Private Sub cmbSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        ' Search-as-you-type is off in the Fast and Fast2 bill modes, and placeholder or blank
        ' text is ignored.
        If TypeAndSearch = True And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then
                loader(cmbSearch.Text.Trim, True)
            End If
        End If
    End Sub
End Class
