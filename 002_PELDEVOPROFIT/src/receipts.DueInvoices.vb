' Lists a customer's unsettled invoices in a grid and copies the chosen one into the invoice
' labels. The invoice button queries invoices whose cash plus bank payments fall below the total,
' works out each remaining amount and shows the grid group. Clicking the first column copies that
' row into labels and hides the group. Both handlers rely on the grid's column order: 2 date, 3
' display number, 10 remaining due, 11 raw bill number.
Imports System.Data.SqlClient

Partial Public Class receipts
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgacc As System.Windows.Forms.DataGridView


    Private Sub cmdInvoice_Click(sender As Object, e As EventArgs) Handles cmdInvoice.Click

        Dim checkconn As New SqlConnection
        Dim Serial As Integer = 1
        checkconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        checkconn.Open()
        Dim readr As SqlDataReader = Nothing
        Try
        Dim cmd As SqlCommand = checkconn.CreateCommand
        ' Returns and Paid fall back to 0 when no matching row exists; only Present=1 invoices are
        ' listed, newest first.
        cmd.CommandText = "SELECT T.Name AS Name, T.BillNumber AS BillNumber, T.TIN AS TIN, T.Prefix AS Prefix, T.RefNumber AS RefNumber, T.BillTime AS BillTime, T.VAT AS VAT, T.DiscountTotal AS DiscountTotal, T.Discount AS Discount, T.Total AS Total, T.AmountPaid AS AmountPaid, T.BankPaid AS BankPaid, ISNULL((SELECT R.Total FROM RETURNSALES R WHERE R.BillNumber LIKE T.BillNumber),0) AS Returns, ISNULL((SELECT SUM(C.Amount) FROM RECEIPT C WHERE C.BillNumber LIKE T.BillNumber GROUP BY C.BillNumber),0) AS Paid FROM TAXINVOICE T WHERE Name LIKE @CustName AND (T.AmountPaid+T.BankPaid)<T.Total AND Present=1 ORDER BY BillTime DESC"
        cmd.Parameters.AddWithValue("@CustName", lblCustName.Text.Trim)
        readr = cmd.ExecuteReader
        cmd.Dispose()
        dgacc.Rows.Clear()
        Dim num As String
        Dim due As Double
        While readr.Read
            ' The display number is the prefix plus the last 8 characters of the bill number,
            ' replaced by RefNumber when that is non-empty.
            num = readr.Item("Prefix") & Microsoft.VisualBasic.Right(readr.Item("BillNumber"), 8)
            If readr.Item("RefNumber") <> "" Then
                num = readr.Item("RefNumber")
            End If
            ' Example: Total 1000, AmountPaid 300, BankPaid 200, Returns 100 gives due 400;
            ' receipts of 150 in Paid leave 250 in column 10.
            due = readr.Item("Total") - (readr.Item("AmountPaid") + readr.Item("BankPaid") + readr.Item("Returns"))
            dgacc.Rows().Add("Select", Serial, DateTime.Parse(readr.Item("BillTime")).ToString("dd-MMM-yyyy hh:mm:ss tt"), num, FormatNumber(readr.Item("Total"), 2), FormatNumber(readr.Item("Returns"), 2), FormatNumber(readr.Item("AmountPaid"), 2), FormatNumber(readr.Item("BankPaid"), 2), FormatNumber(due, 2), FormatNumber(readr.Item("Paid"), 2), FormatNumber(due - readr.Item("Paid"), -1), readr.Item("BillNumber").ToString)
            Serial = Serial + 1
        End While
        Finally
            ' Runs even if reading fails, closing the reader before its connection.
            If readr IsNot Nothing Then readr.Close()
            checkconn.Close()
        End Try
        grpInvoice.Visible = True
    End Sub

    Private Sub dgacc_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgacc.CellContentClick
        Try
            ' Only column 0 reacts; any error reading the row is silently ignored by the empty
            ' Catch.
            If dgacc.CurrentCell.ColumnIndex = 0 Then
                lblInvoice.Text = dgacc.CurrentRow.Cells(3).Value.ToString()
                lblBillNumber.Text = dgacc.CurrentRow.Cells(11).Value.ToString()
                lblInvoiceDate.Text = "Date : " & DateTime.Parse(dgacc.CurrentRow.Cells(2).Value.ToString).ToString("dd-MMM-yyyy")
                lblDueAmount.Text = "Due (" & cr & ") : " & dgacc.CurrentRow.Cells(10).Value.ToString()
                grpInvoice.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
