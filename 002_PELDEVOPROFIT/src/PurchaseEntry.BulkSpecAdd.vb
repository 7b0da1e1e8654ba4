' Runs the bulk-entry panel of the purchase form, where one item name is added under many item
' codes and specifications. Key-press handlers filter typed text. The add button validates the
' fields and passes them to NewItemStockAdder, and it appends a grid row only when that call
' returns 1. Clicking a row's first column deletes the row and copies its values back into the
' inputs. txtBulkSpecTemp holds a spec template that refills cmbBulkSpec.
Option Strict Off
Imports MySql.Data.MySqlClient
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub txtBulkDescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkDescription.KeyPress
        ' Brackets are refused with a beep, and an apostrophe is swapped for a backtick, so
        ' neither character reaches the stored text.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub cmdBulkAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBulkAdd.Click
        If txtBulkUnit.Text.Trim = "" Then
            MsgBox("Don't leave Unit field blank.", MsgBoxStyle.Exclamation, "Alert")
            txtBulkUnit.Focus()
            Exit Sub
        End If
        If txtBulkItemCode.Text.Trim = "" Then
            MsgBox("Don't leave item code field blank.", MsgBoxStyle.Exclamation, "Alert")
            txtBulkItemCode.Focus()
            Exit Sub
        End If
        If cmbBulkSpec.Text.Trim = "" Then
            MsgBox("Don't leave item specification field blank.", MsgBoxStyle.Exclamation, "Alert")
            cmbBulkSpec.Focus()
            Exit Sub
        End If
        ' Val returns 0 for blank or non-numeric text as well as for a literal zero. So "1,250"
        ' passes as 1250, while "abc" or "0" is refused.
        If Val(txtBulkQuantity.Text.Trim.Replace(",", "")) = 0 Then
            MsgBox("Don't leave quantity field blank.", MsgBoxStyle.Exclamation, "Alert")
            txtBulkQuantity.Focus()
            Exit Sub
        End If

        ' Blank rate, VAT, cess and MRP boxes are sent as 0. Any result other than 1 leaves every
        ' field as typed, so the user can correct it.
        If NewItemStockAdder(txtBulkItemCode.Text.Trim, lblBulkName.Text.Trim, cmbBulkSpec.Text.Trim, cmbItemGroup.Text.Trim, cmbBulkBatch.Text.Trim, txtBulkHSN.Text.Trim, txtBulkUnit.Text.Trim, Val(txtBulkVAT.Text.Trim.Replace(",", "")), Val(txtBulkCess.Text.Trim.Replace(",", "")), Val(txtBulkPurchaseRate.Text.Trim.Replace(",", "")), Val(txtBulkSalesRate.Text.Trim.Replace(",", "")), Val(txtBulkMRP.Text.Trim.Replace(",", "")), chkBulkMsg.Checked, 1, False) = 1 Then
            ' Column 0 holds the "Dlt" marker that the cell-click handler treats as a delete
            ' button.
            dgBulkSpec.Rows.Add("Dlt", txtBulkItemCode.Text.Trim, cmbBulkSpec.Text.Trim, cmbBulkBatch.Text.Trim, txtBulkDescription.Text.Trim, FormatNumber(Val(txtBulkQuantity.Text.Trim.Replace(",", "")), QtyDecimal), "Priced")
            txtBulkItemCode.Text = ""
            ' Spec resets to the template rather than to blank, and quantity is kept when
            ' chkBulkQty is checked. Repeated entries then need only a new item code.
            cmbBulkSpec.Text = txtBulkSpecTemp.Text.Trim
            cmbBulkBatch.Text = ""
            txtBulkDescription.Text = ""
            If chkBulkQty.Checked = False Then txtBulkQuantity.Text = ""
            txtBulkItemCode.Focus()
        End If
    End Sub

    Private Sub txtBulkDiscount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkDiscount.KeyPress
        Dim k, mm As Integer
        If e.KeyChar = Chr(13) Then
            txtBulkItemCode.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                k = 1
                mm = Len(txtBulkDiscount.Text)
                Do While k <= mm
                    If Mid(txtBulkDiscount.Text, k, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit Do
                    Else
                        k = k + 1
                    End If
                Loop
            End If
        End If
    End Sub

    Private Sub dgBulkSpec_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgBulkSpec.CellClick
        Try
            With dgBulkSpec
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' Values are copied back before removal so the entry can be edited and
                        ' re-added. A null cell throws, the empty Catch swallows it, and the row
                        ' stays.
                        txtBulkItemCode.Text = .Rows(rowIndex).Cells(1).Value.ToString
                        cmbBulkSpec.Text = .Rows(rowIndex).Cells(2).Value.ToString
                        txtBulkDescription.Text = .Rows(rowIndex).Cells(4).Value.ToString
                        txtBulkQuantity.Text = .Rows(rowIndex).Cells(5).Value.ToString
                        .Rows.RemoveAt(rowIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtBulkUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkUnit.KeyPress
        ' Enter moves on to the purchase rate.
        If e.KeyChar = Chr(13) Then
            txtBulkPurchaseRate.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtBulkUnit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkUnit.TextChanged

    End Sub

    Private Sub txtBulkSpecTemp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkSpecTemp.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtBulkSpecTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBulkSpecTemp.TextChanged
        ' Every edit of the template overwrites the current spec.
        cmbBulkSpec.Text = txtBulkSpecTemp.Text.Trim
    End Sub

    Private Sub chkBulkAddCodeSpec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBulkAddCodeSpec.CheckedChanged
        ' Only checking the box acts, and unchecking leaves the spec as it is. For example,
        ' template "X-" with code "101" gives "X-101".
        If chkBulkAddCodeSpec.Checked = True Then cmbBulkSpec.Text = txtBulkSpecTemp.Text + txtBulkItemCode.Text.Trim
    End Sub

End Class
