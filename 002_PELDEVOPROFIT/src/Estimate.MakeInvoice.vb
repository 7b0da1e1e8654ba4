' Turns the current estimate into a tax invoice form and reports an estimated profit. The invoice
' menu handler checks the customer name, normalises the discount and round-off text, and saves or
' updates the estimate. It then copies the customer fields, each non-empty bill row and the footer
' totals into a new InvoiceTax form and shows it. The profit button subtracts footer cell 19 from
' the grand total label.
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

#Region "invoice"
    Private Sub menuInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuInvoice.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()

            Exit Sub
        Else
            ' Val stops reading at a comma, so commas are removed first: "1,250.5" becomes 1250.5,
            ' which is then formatted with SRD digits after the decimal point.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

            If chkCust.Checked = True Then
                patsaver()
            End If
            ' After the first save, updt is set to 1, so later clicks call updater instead of
            ' saver.
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
        End If
        Dim f As Integer
        FrAcNum = ""
        EstLoaded = True

        With New InvoiceTax
            .cmbname.Text = cmbname.Text
            .txtcontact.Text = txtcontact.Text
            .txtTIN.Text = txtTIN.Text
            .cmbdc.Text = cmbdc.Text
            .txtadd.Text = txtadd.Text

            For f = 0 To dgbill.RowCount - 1
                ' Rows with nothing in the first cell are skipped.
                If Not IsNothing(dgbill.Rows(f).Cells(0).Value) Then
                    ' Cells 0 to 20 are copied by position, so the invoice grid must have the same
                    ' column order.
                    .dgbill.Rows.Add(dgbill.Rows(f).Cells(0).Value, dgbill.Rows(f).Cells(1).Value, dgbill.Rows(f).Cells(2).Value, dgbill.Rows(f).Cells(3).Value, dgbill.Rows(f).Cells(4).Value, dgbill.Rows(f).Cells(5).Value, dgbill.Rows(f).Cells(6).Value, dgbill.Rows(f).Cells(7).Value, dgbill.Rows(f).Cells(8).Value, dgbill.Rows(f).Cells(9).Value, dgbill.Rows(f).Cells(10).Value, dgbill.Rows(f).Cells(11).Value, dgbill.Rows(f).Cells(12).Value, dgbill.Rows(f).Cells(13).Value, dgbill.Rows(f).Cells(14).Value, dgbill.Rows(f).Cells(15).Value, dgbill.Rows(f).Cells(16).Value, dgbill.Rows(f).Cells(17).Value, dgbill.Rows(f).Cells(18).Value, dgbill.Rows(f).Cells(19).Value, dgbill.Rows(f).Cells(20).Value)
                    ' dgAdd receives only columns 1, 4 and 18 of each copied row.
                    .dgAdd.Rows.Add(dgbill.Rows(f).Cells(1).Value, dgbill.Rows(f).Cells(4).Value, dgbill.Rows(f).Cells(18).Value)

                End If

            Next

            .txtDiscAll.Text = txtDiscAll.Text
            .txtRoundOff.Text = txtRoundOff.Text

            ' Footer row 0 holds the totals, which are read by cell position.
            .lblQty.Text = footer.Rows(0).Cells(6).Value
            .lblTotRate.Text = footer.Rows(0).Cells(8).Value
            .lblDiscTotal.Text = footer.Rows(0).Cells(11).Value
            .lblVat.Text = footer.Rows(0).Cells(14).Value
            .lblTotal.Text = footer.Rows(0).Cells(17).Value
            .lblPAmount.Text = footer.Rows(0).Cells(19).Value
            .Show()
        End With
    End Sub
#End Region

    Private Sub cmdProfit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfit.Click
        ' A grand total of "1,500.00" and a footer cell 19 of "1,200.00" give 300, formatted with
        ' SRD decimals.
        MsgBox("The Estimated profit(" + cur + ") would be earned in this invoice is " + FormatNumber(((Val((lblGrdTotal.Text.Trim.Replace(",", "")))) - (Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")))), SRD), MsgBoxStyle.Information, "Profit")
    End Sub

End Class
