' Pressing Enter in the goods-type combo box runs the add button's click handler and swallows the
' keystroke.
Imports System.Data.SqlClient
Partial Public Class ItemsSub
    Inherits System.Windows.Forms.Form

    Private Sub cmbGoodsType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbGoodsType.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Call cmdadd_Click(sender, e)
            e.Handled = True
        End If
    End Sub
End Class
