' Validates the customer name, saves the order, then opens an InvoiceTax form filled with this
' form's customer fields, bill rows and footer totals. The updt flag is shared state: the first
' invoice click calls saver, and later clicks call updater. The profit button subtracts footer
' column 18 from the grand total.
Imports MySql.Data.MySqlClient
Imports DGVfooter_Basic.DGVfooter
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    Private Sub menuInvoice_Click(sender As System.Object, e As System.EventArgs) Handles menuInvoice.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        Else
            ' Commas are removed before Val because Val stops reading at a comma: "1,250.50" would
            ' give 1. The value is then reformatted to SRD decimals.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

            ' patsaver runs only when chkCust is ticked, and before the order is saved.
            If chkCust.Checked = True Then patsaver()
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            ' After the first save, a repeat click takes the updater branch instead of calling
            ' saver again.
            updt = 1
        End If

        FrAcNum = ""
        EstLoaded = True
        Dim f As New InvoiceTax
        With f
            .cmbname.Text = cmbname.Text
            .txtcontact.Text = txtcontact.Text
            .txtTIN.Text = txtTIN.Text
            .cmbdc.Text = cmbdc.Text
            .txtadd.Text = txtadd.Text
            .cmbArea.Text = cmbArea.Text
            .txtOrderNumber.Text = lblbillno.Text.Trim
            For i As Integer = 0 To dgbill.RowCount - 1
                ' Rows whose first cell is empty, such as the grid's blank new row, are skipped.
                If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                    ' Cells 0 to 20 are copied by position, so both grids need matching column
                    ' order.
                    .dgbill.Rows.Add(dgbill.Rows(i).Cells(0).Value, dgbill.Rows(i).Cells(1).Value, dgbill.Rows(i).Cells(2).Value, dgbill.Rows(i).Cells(3).Value, dgbill.Rows(i).Cells(4).Value, dgbill.Rows(i).Cells(5).Value, dgbill.Rows(i).Cells(6).Value, dgbill.Rows(i).Cells(7).Value, dgbill.Rows(i).Cells(8).Value, dgbill.Rows(i).Cells(9).Value, dgbill.Rows(i).Cells(10).Value, dgbill.Rows(i).Cells(11).Value, dgbill.Rows(i).Cells(12).Value, dgbill.Rows(i).Cells(13).Value, dgbill.Rows(i).Cells(14).Value, dgbill.Rows(i).Cells(15).Value, dgbill.Rows(i).Cells(16).Value, dgbill.Rows(i).Cells(17).Value, dgbill.Rows(i).Cells(18).Value, dgbill.Rows(i).Cells(19).Value, dgbill.Rows(i).Cells(20).Value)
                    .dgAdd.Rows.Add(dgbill.Rows(i).Cells(1).Value, dgbill.Rows(i).Cells(4).Value, dgbill.Rows(i).Cells(18).Value)
                End If
            Next

            .txtDiscAll.Text = txtDiscAll.Text
            .txtRoundOff.Text = txtRoundOff.Text
            ' Totals are read from footer row 0 by fixed column index.
            .lblQty.Text = footer.Rows(0).Cells(6).Value
            .lblTotRate.Text = footer.Rows(0).Cells(8).Value
            .lblDiscTotal.Text = footer.Rows(0).Cells(11).Value
            .lblVat.Text = footer.Rows(0).Cells(14).Value
            .lblTotal.Text = footer.Rows(0).Cells(17).Value
            .lblPAmount.Text = footer.Rows(0).Cells(19).Value
            .Show()
        End With
    End Sub


    Private Sub cmdProfit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfit.Click
        ' Profit is grand total minus footer cell 18. For example, "1,000" minus "750" shows 250
        ' at SRD decimals.
        MsgBox("The estimated profit(" & cur & ") would be earned in this sales is " & FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(footer.Rows(0).Cells(18).Value.Trim.Replace(",", "")), SRD), MsgBoxStyle.Information, "Profit")
    End Sub
End Class
