' Completes a production entry. The completion handler checks the item fields, then calls saver or
' updater with 1 depending on updt, and sets updt to 1 so a later completion goes through updater.
' The status key handler filters typed characters.
Imports MySql.Data.MySqlClient
Imports PELDEVO_PROFIT.DBConnection
Imports System.Math

Partial Public Class Production
    Inherits System.Windows.Forms.Form

    Private Sub menuFinishProduction_Click(sender As Object, e As EventArgs) Handles menuCompleteProduction.Click
        ' An empty dgbill only asks for confirmation; answering Yes continues to the field checks.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If txtBarCode.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Code field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtBarCode.Focus()
            Exit Sub
        End If
        If cmbcat.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbcat.Focus()
            Exit Sub
        End If
        If cmbItemSpec.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Item Specification field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbItemSpec.Focus()
            Exit Sub
        End If
        If cmbUnit.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Unit field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbUnit.Focus()
            Exit Sub
        End If

        If updt = 0 Then
            Call saver(1)
        ElseIf updt = 1 Then
            Call updater(1)
        End If

        updt = 1
        ' The add and deduct grids are emptied only after the save or update call returns.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Production completed successfully.", MsgBoxStyle.Information, "Completed")
    End Sub

    Private Sub cmbProductionStatus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbProductionStatus.KeyPress
        ' Enter moves focus to cmbSearch and is consumed, so it adds nothing to the status text.
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick rather than rejected, so typing continues.
            e.KeyChar = Char.Parse("`")
            e.Handled = False
        End If
    End Sub

End Class
