' Applies the purchase entry's stock corrections: filled rows of dgAdd raise, and filled rows of
' dgDeduct lower, the ITEMS Stock for the matching item code and batch, all in one transaction.
Imports System.Data.SqlClient
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub StockCalculator()
        Dim Connection As New SqlConnection
        Connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        Connection.Open()
        Try
        Dim command As SqlCommand
        ' All updates share this transaction, so an exception before Commit leaves no change.
        Dim transaction As SqlTransaction = Connection.BeginTransaction()
        command = Connection.CreateCommand
        command.Transaction = transaction
        For i As Integer = 0 To dgAdd.Rows.Count - 1
            ' A blank item code in cell 0 skips the row; cell 1 holds the batch.
            If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                ' Commas are stripped before Val reads the quantity, so "1,250" adds 1250.
                command.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @Code AND Batch = @Batch"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Code", dgAdd.Rows(i).Cells(0).Value.ToString)
                command.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            End If
        Next
        For i As Integer = 0 To dgDeduct.Rows.Count - 1
            If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                command.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @Code AND Batch = @Batch"
                command.Parameters.Clear()
                command.Parameters.AddWithValue("@Code", dgDeduct.Rows(i).Cells(0).Value.ToString)
                command.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                command.ExecuteNonQuery()
                command.Dispose()
            End If
        Next
        transaction.Commit()
        ' The grids are emptied only after Commit, so a failed save keeps its rows.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        Finally
        ' This runs even on failure and releases the connection.
        Connection.Close()
        End Try
    End Sub
End Class
