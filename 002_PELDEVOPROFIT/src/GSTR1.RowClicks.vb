' Clicking the first column of the B2CS or credit-note grids opens the matching document form,
' unless TransPerm is 4 or more. Each handler stores the document number in the shared FrAcNum
' before showing the form, so that value must be set first. Any exception is swallowed, so nothing
' opens.
Partial Public Class GSTR1
    Inherits System.Windows.Forms.Form

    Private Sub dgB2CS_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgB2CS.CellContentClick
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", vbExclamation, "Alert")
        Else
            Try
                ' Only column 0 acts as the view link; clicks in other columns do nothing.
                If dgB2CS.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = dgB2CS.CurrentRow.Cells(9).Value.ToString
                    Dim s As New InvoiceTax : s.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub dgCDN_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCDNR.CellContentClick, dgCDNUR.CellContentClick
        ' View opens the credit note, whose full number is the row's last (hidden) cell.
        If TransPerm >= 4 Then
            MsgBox("You don't have the privilege to view transactions.", vbExclamation, "Alert")
        Else
            Try
                ' Casting sender lets one handler serve both credit-note grids, and ColumnCount
                ' finds the last cell in either one.
                Dim grid As DataGridView = sender
                If grid.CurrentCell.ColumnIndex = 0 Then
                    FrAcNum = grid.CurrentRow.Cells(grid.ColumnCount - 1).Value.ToString
                    Dim s As New ReturnSales : s.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
End Class
