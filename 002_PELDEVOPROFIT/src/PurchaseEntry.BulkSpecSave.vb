' Turns the bulk-specification panel of the purchase entry form into bill lines. On save, each row
' of dgBulkSpec is priced from the shared bulk text boxes, added to dgAdd and dgbill, and its
' amounts are added into the footer row and lblTotal. Typing in cmbBulkSpec queries ITEMS by item
' name and spec prefix to fill ListBulkSpec, and picking from that list writes the spec and item
' code back. BulkSpecListClick stops that write from starting a new query. The key handlers accept
' only digits, backspace and one decimal point, and Enter moves focus along the fields.
Imports System.Data.SqlClient

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every numeric field is read with Val after its commas are removed, so a blank or non-numeric
    ''' box counts as zero and raises no error. Cell 5 of each dgBulkSpec row is that row's
    ''' quantity.
    ''' </summary>
    Private Sub cmdBulkSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBulkSave.Click
        If txtBulkUnit.Text.Trim = "" Then
            MsgBox("*Don't leave the Unit field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtBulkUnit.Focus()
            Exit Sub
        End If
        ' TotVatAmt is only assigned in the Inclusive branch.
        Dim TotVatAmt As Double
        Dim discount As Double
        Dim BulkHSN As String = txtBulkHSN.Text.Trim
        For R = 0 To dgBulkSpec.Rows.Count - 1
            Dim ro As DataGridViewRow = dgBulkSpec.Rows(R)
            ' Gross row value is quantity × purchase rate; for example, 10 at 50 gives 500.
            Dim total As Double = Val(ro.Cells(5).Value.ToString.Trim.Replace(",", "")) * Val(txtBulkPurchaseRate.Text.Trim.Replace(",", ""))
            discount = Val(txtBulkDiscount.Text.Trim.Replace(",", ""))

            ' The discount is a flat amount taken off each row, not a percentage, so a discount of
            ' 20 turns 500 into 480.
            total = total - discount

            Dim purchaseRate As Double
            Dim totcESS As Double
            Dim totVAT As Double
            ' In the Inclusive method the entered rate already contains VAT and cess, and this
            ' branch separates the tax out. Example: total 480, quantity 10, VAT 12, cess 0 gives
            ' 48, then 48×100/112 = 42.857. Adding back 20/10 gives 44.857, and the tax is
            ' (448.57−20)×12/100 = 51.43. The row total stays 480, and its taxable value is
            ' 428.57.
            If cmbVATMethod.Text = "Inclusive" Then

                purchaseRate = total / Val(ro.Cells(5).Value.ToString.Trim.Replace(",", ""))
                purchaseRate = 100 * purchaseRate / (100 + (Val(txtBulkVAT.Text.Trim.Replace(",", "")) + Val(txtBulkCess.Text.Trim.Replace(",", ""))))

                discount = Val(txtBulkDiscount.Text.Trim.Replace(",", ""))
                purchaseRate = purchaseRate + (discount / Val(ro.Cells(5).Value.ToString.Trim.Replace(",", "")))

                TotVatAmt = ((purchaseRate * Val((ro.Cells(5).Value.ToString.Trim.Replace(",", ""))) - discount) * (Val(txtBulkVAT.Text.Trim.Replace(",", "")) + Val(txtBulkCess.Text.Trim.Replace(",", "")))) / 100

                ' The combined tax is split between cess and VAT in the ratio of their rates. When
                ' both rates are zero the divisor is zero, so in Double arithmetic both shares
                ' come out as NaN.
                totcESS = TotVatAmt * Val(txtBulkCess.Text.Trim.Replace(",", "")) / (Val(txtBulkVAT.Text.Trim.Replace(",", "")) + Val(txtBulkCess.Text.Trim.Replace(",", "")))
                totVAT = TotVatAmt * Val(txtBulkVAT.Text.Trim.Replace(",", "")) / (Val(txtBulkVAT.Text.Trim.Replace(",", "")) + Val(txtBulkCess.Text.Trim.Replace(",", "")))
            Else
                ' In the Exclusive method the rate is used as entered and tax is charged on top.
                ' For 480 with VAT 12 and cess 1, that gives 57.6 VAT and 4.8 cess.
                purchaseRate = Val(txtBulkPurchaseRate.Text.Trim.Replace(",", ""))
                totVAT = total * Val(txtBulkVAT.Text.Trim.Replace(",", "")) / 100
                totcESS = total * Val(txtBulkCess.Text.Trim.Replace(",", "")) / 100
                ' When chkURD is checked the tax amounts are still computed and written to the
                ' row, but they are not added into its total.
                If chkURD.Checked = False Then
                    total = total + totVAT + totcESS
                End If
            End If

            dgAdd.Rows.Add(ro.Cells(1).Value.ToString, ro.Cells(3).Value.ToString, ro.Cells(5).Value.ToString.Trim.Replace(",", ""))

            ' tqty is the bulk quantity box × sales rate, not this row's quantity. With
            ' OutVatMethod 0, VAT and cess are added: 1 × 100 at 12% and 1% gives 113.
            Dim tqty As Double = Val(txtBulkQuantity.Text.Trim.Replace(",", "")) * Val(txtBulkSalesRate.Text.Trim.Replace(",", ""))
            If OutVatMethod = 0 Then
                tqty = tqty + (tqty * Val(txtBulkVAT.Text.Trim.Replace(",", "")) / 100) + (tqty * Val((txtBulkCess.Text.Trim.Replace(",", ""))) / 100)
            End If

            ' The dgbill column order matches the footer cell indexes used below: 6 quantity, 8
            ' purchase rate, 12 discount, 13 taxable value (total − VAT − cess), 15 VAT, 17 cess,
            ' 18 total and 20 sales value. Cells 2 and 3 are joined with CR LF into one multi-line
            ' cell. Amounts are formatted to PRD decimals, except tqty, which uses 2.
            dgbill.Rows.Add(rwCnt + 1, ro.Cells(1).Value.ToString, lblBulkName.Text.Trim, ro.Cells(2).Value.ToString + Chr(13) + Chr(10) + ro.Cells(3).Value.ToString, ro.Cells(4).Value.ToString, BulkHSN, ro.Cells(5).Value.ToString, txtBulkUnit.Text.Trim, FormatNumber(purchaseRate, PRD, , , ), FormatNumber(Val(txtBulkSalesRate.Text.Trim.Replace(",", "")), PRD, , , ), FormatNumber(Val(txtBulkMRP.Text.Trim.Replace(",", "")), PRD, , , ), FormatNumber(Val(txtDiscAllPercent.Text.Trim.Replace(",", "")), PRD, , , ), FormatNumber(discount, PRD, , , ), FormatNumber(total - totVAT - totcESS, PRD, , , ), FormatNumber(Val(txtBulkVAT.Text.Trim.Replace(",", "")), PRD, , , ), FormatNumber(totVAT, PRD, , , ), FormatNumber(Val(txtBulkCess.Text.Trim.Replace(",", "")), PRD, , , ), FormatNumber(totcESS, PRD, , , ), FormatNumber(total, PRD, , , ), ro.Cells(5).Value.ToString.Trim.Replace(",", ""), FormatNumber(tqty, 2, , , ), ro.Cells(6).Value.ToString, cmbItemGroup.Text.Trim)
            ' rwCnt holds the serial number of the last bill line, so the next added row continues
            ' the numbering.
            rwCnt = rwCnt + 1

            ' Each footer cell is a running sum: its text is read back with commas removed, this
            ' row's amount is added, and the result is reformatted. Cell 8 adds rate × quantity
            ' rather than the bare rate.
            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) + (Val(ro.Cells(5).Value.ToString.Trim.Replace(",", ""))), QtyDecimal, , , )
            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) + (purchaseRate * Val(ro.Cells(5).Value.ToString.Trim.Replace(",", ""))), PRD, , , )
            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) + discount, PRD, , , )
            footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.Replace(",", "")) + (total - totVAT - totcESS), PRD, , , )
            footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.Replace(",", "")) + totVAT, PRD, , , )
            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) + (totcESS), PRD, , , )
            ' lblTotal holds the grand total across all saves, and the footer's total cell is
            ' copied from it.
            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) + (total), PRD, , , )
            footer.Rows(0).Cells(18).Value = lblTotal.Text.Trim
            footer.Rows(0).Cells(20).Value = FormatNumber(Val(footer.Rows(0).Cells(20).Value.ToString.Trim.Replace(",", "")) + (tqty), PRD, , , )

        Next
        ' The panel is reset only after every row is written, because the loop reads these boxes
        ' on each pass. The quantity box returns to 1, not blank.
        lblBulkName.Text = ""
        txtBulkUnit.Text = ""
        txtBulkPurchaseRate.Text = ""
        txtBulkSalesRate.Text = ""
        txtBulkMRP.Text = ""
        txtBulkVAT.Text = ""
        txtBulkCess.Text = ""
        txtBulkDiscount.Text = ""
        txtBulkHSN.Text = ""
        txtBulkItemCode.Text = ""
        cmbBulkSpec.Text = ""
        cmbBulkBatch.Items.Clear()
        ListBulkSpec.Items.Clear()
        txtBulkDescription.Text = ""
        txtBulkQuantity.Text = "1"
        dgBulkSpec.Rows.Clear()
        grpBulkSpec.Visible = False
        panMain.Enabled = True
        cmbSearch.Focus()
        Beginer()
    End Sub

    ''' <summary>
    ''' A click and the Down arrow both toggle the custom spec list.
    ''' </summary>
    Private Sub cmbBulkSpec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBulkSpec.Click
        DropDownBulkSpec()
    End Sub

    Private Sub cmbBulkSpec_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbBulkSpec.KeyDown
        If e.KeyCode = Keys.Down Then
            DropDownBulkSpec()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the batch and hides the list. Brackets are refused because in a SQL Server
    ''' LIKE pattern they mark a character set, and the spec text goes into such a pattern. An
    ''' apostrophe is swapped for a backtick.
    ''' </summary>
    Private Sub cmbBulkSpec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBulkSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbBulkBatch.Focus()
            ListBulkSpec.Visible = False
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' The list opens only when it has items. The combo's own drop-down is closed either way, so
    ''' only ListBulkSpec shows.
    ''' </summary>
    Private Sub DropDownBulkSpec()
        If ListBulkSpec.Visible Then
            ListBulkSpec.Visible = False
            cmbBulkSpec.DroppedDown = False
        Else
            If ListBulkSpec.Items.Count > 0 Then
                ListBulkSpec.Visible = True
                ListBulkSpec.Focus()
                cmbBulkSpec.DroppedDown = False
            End If
        End If
    End Sub

    Private Sub ListBulkSpec_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBulkSpec.DoubleClick
        ListBulkSpec.Visible = False
        cmbBulkSpec.Focus()
    End Sub

    Private Sub ListBulkSpec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ListBulkSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            ListBulkSpec.Visible = False
            cmbBulkSpec.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbBulkSpec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBulkSpec.SelectedIndexChanged

    End Sub

    Private Sub cmbBulkSpec_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBulkSpec.TextChanged
        ' The flag is true while a list selection is writing back to this combo, so that write
        ' does not re-query and clear the list being selected from.
        If BulkSpecListClick = False Then
            Dim CN As New SqlConnection
            Dim i As Integer = 0
            CN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            CN.Open()
            Dim cmd As SqlCommand = CN.CreateCommand
            cmd.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name AND ItemSpec LIKE @Spec AND Present=1 ORDER BY ItemSpec ASC"
            cmd.Parameters.AddWithValue("@Name", lblBulkName.Text.Trim)
            cmd.Parameters.AddWithValue("@Spec", cmbBulkSpec.Text.Trim & "%")
            Dim dr As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()

            ListBulkSpec.Items.Clear()
            While dr.Read
                ListBulkSpec.Items.Add(dr.Item("ItemSpec").ToString)
                ListBulkSpec.Items(i).SubItems.Add(dr.Item("ItemCode").ToString)
                ListBulkSpec.Items(i).SubItems.Add(FormatNumber(dr.Item("PurchasePrice"), PRD, , , ))
                i = i + 1
            End While
            dr.Close()
            CN.Close()
        End If
    End Sub

    ''' <summary>
    ''' Setting txtBulkItemCode raises its TextChanged, which can overwrite cmbBulkSpec again. The
    ''' flag is cleared only after both writes, so neither one starts a query.
    ''' </summary>
    Private Sub ListBulkSpec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBulkSpec.SelectedIndexChanged
        If ListBulkSpec.SelectedItems.Count > 0 Then
            BulkSpecListClick = True

            txtBulkItemCode.Text = ""

            cmbBulkSpec.Text = ListBulkSpec.SelectedItems.Item(0).SubItems(0).Text
            txtBulkItemCode.Text = ListBulkSpec.SelectedItems.Item(0).SubItems(1).Text

            BulkSpecListClick = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, backspace and a single decimal point. The existing text is scanned for a
    ''' point, so a second one is refused with a beep. Enter moves on to the sales rate. The
    ''' handlers below follow the same pattern, each with its own next field.
    ''' </summary>
    Private Sub txtBulkPurchaseRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkPurchaseRate.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBulkSalesRate.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                For i = 1 To Len(txtBulkPurchaseRate.Text)
                    If Mid(txtBulkPurchaseRate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtBulkPurchaseRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkPurchaseRate.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves on to the MRP.
    ''' </summary>
    Private Sub txtBulkSalesRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkSalesRate.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBulkMRP.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                For i = 1 To Len(txtBulkSalesRate.Text)
                    If Mid(txtBulkSalesRate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtBulkSalesRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkSalesRate.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves on to the VAT rate.
    ''' </summary>
    Private Sub txtBulkMRP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkMRP.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBulkVAT.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                For i = 1 To Len(txtBulkMRP.Text)
                    If Mid(txtBulkMRP.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtBulkMRP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkMRP.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves on to the cess rate.
    ''' </summary>
    Private Sub txtBulkVAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkVAT.KeyPress
        If e.KeyChar = Chr(13) Then
            txtBulkCess.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                For i = 1 To Len(txtBulkVAT.Text)
                    If Mid(txtBulkVAT.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtBulkVAT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBulkVAT.TextChanged

    End Sub

    ''' <summary>
    ''' Enter adds the entry at once and returns to the item code, ready for the next code.
    ''' </summary>
    Private Sub txtBulkQuantity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkQuantity.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdBulkAdd_Click(sender, e)
            txtBulkItemCode.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                For i = 1 To Len(txtBulkQuantity.Text)
                    If Mid(txtBulkQuantity.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter first runs the generate step. When chkBulkAddCodeSpec is checked, chkBulkQty chooses
    ''' between adding straight away and stopping at the quantity box. Otherwise focus goes to the
    ''' spec combo. Other keys must be ASCII letters, digits or backspace.
    ''' </summary>
    Private Sub txtBulkItemCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBulkItemCode.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdBulkGen_Click(sender, e)
            If chkBulkAddCodeSpec.Checked Then
                If chkBulkQty.Checked Then
                    cmdBulkAdd_Click(sender, e)
                Else
                    txtBulkQuantity.Focus()
                End If
            Else
                cmbBulkSpec.Focus()
            End If
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < Asc("A") Or Asc(e.KeyChar) > Asc("Z")) And (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The spec is built as the txtBulkSpecTemp prefix followed by the typed code. Writing it fires
    ''' cmbBulkSpec_TextChanged, which queries ITEMS unless BulkSpecListClick is set.
    ''' </summary>
    Private Sub txtBulkItemCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkItemCode.TextChanged
        If chkBulkAddCodeSpec.Checked Then
            cmbBulkSpec.Text = txtBulkSpecTemp.Text + txtBulkItemCode.Text.Trim
        End If
    End Sub

End Class
