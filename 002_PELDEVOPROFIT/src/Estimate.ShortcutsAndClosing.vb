' Handles keyboard shortcuts for the estimate form and, when the form closes, sets the estimate's
' OpenFlag to 0 in the SQL Server database. Escape calls Close, so it goes through the same
' FormClosing path that resets the flag.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    Private Sub InvoiceTax_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            cmbSearch.Focus()
        ElseIf e.KeyCode = Keys.F AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+F steps through bill modes 0 to 4 and wraps from 4 back to 0, so pressing it at
            ' index 2 selects 3.
            If cmbBillMode.SelectedIndex = 4 Then
                cmbBillMode.SelectedIndex = 0
            Else
                cmbBillMode.SelectedIndex = cmbBillMode.SelectedIndex + 1
            End If
        End If
    End Sub
    Private Sub CloseFlag()
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        con.Open()
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand
        cmd.CommandText = "UPDATE ESTIMATE SET OpenFlag=0 WHERE EstNumber LIKE @EstNum"
        ' A Nothing EstNum is sent as an empty string rather than as a null parameter.
        cmd.Parameters.AddWithValue("@EstNum", If(EstNum, String.Empty))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub
    Private Sub about_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CloseFlag()
        Me.WindowState = FormWindowState.Normal
    End Sub
End Class
