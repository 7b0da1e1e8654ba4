' Keyboard rules for the form's prefix, footer and point-of-sale fields. Pressing Enter moves
' focus along fixed chains: transfer-out prefix to service prefix, purchase POS to sales POS to
' type search to print-saved-amount, and amount due to description. In the prefix and footer
' boxes, square brackets are refused with a beep and a typed apostrophe is turned into a backtick.
Partial Public Class setbill
    Inherits System.Windows.Forms.Form

    Private Sub txtPaymentPrefix_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPaymentPrefix.TextChanged

    End Sub

    Private Sub txtTfrOutPrefix_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTfrOutPrefix.KeyPress
        ' Chr(13) is Enter; setting Handled after moving focus stops the key from reaching this
        ' box.
        If e.KeyChar = Chr(13) Then
            txtSrvPrefix.Focus()
            e.Handled = True

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Overwriting KeyChar changes the character that gets inserted, so the box receives a
            ' backtick instead of the apostrophe.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtTIN_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTIN.TextChanged

    End Sub

    Private Sub cmbPurchasePOS_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPurchasePOS.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSalesPOS.Focus()
            e.Handled = True
        End If
    End Sub


    Private Sub cmbAmountDue_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAmountDue.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDescription.Focus()
            e.Handled = True
        End If
    End Sub


    Private Sub txtSrvPrefix_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSrvPrefix.KeyPress

        ' Same filtering as the transfer-out prefix, but Enter is not intercepted here and goes on
        ' to the box.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtterm_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtterm.TextChanged

    End Sub

    Private Sub txtSrvFooter_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSrvFooter.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        ElseIf Asc(e.KeyChar) = 13 Then
            ' Lines counts the existing lines, which caps the footer at six: with five lines an
            ' Enter is allowed and makes a sixth, and the next Enter beeps.
            If txtSrvFooter.Lines.Length >= 6 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub cmbPurchasePOS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbPurchasePOS.SelectedIndexChanged

    End Sub

    Private Sub cmbSalesPOS_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSalesPOS.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbTypeSearch.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbSalesPOS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSalesPOS.SelectedIndexChanged

    End Sub

    Private Sub cmbTypeSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTypeSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPrintSavedAmount.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbTypeSearch_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTypeSearch.SelectedIndexChanged

    End Sub
End Class
