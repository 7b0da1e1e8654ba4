' Two button handlers work independently. One replaces the SMSREPORT rows in the CKEYSTORAGE
' database with copies of the SMSREPORT rows read from the registeration database. The other
' builds 100 sequential membership codes and shows them in a report dialog. Each handler opens and
' releases its own resources.
Imports System.Data.SqlClient

Public Class AAllAdjust

    ''' <summary>
    ''' Every copied row gets the fixed time '15:00:00' in its second column, whatever the source
    ''' row held.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim registerdb As New SqlConnection
        Dim credata As New SqlConnection
        Dim credatarow As SqlDataReader = Nothing
        Try
        registerdb.ConnectionString = "Data Source=" & My.Settings.VendorServer & "; Initial Catalog=registeration; User ID=appuser; Password='<password>'"
        registerdb.Open()
        Dim registercmd As SqlCommand = registerdb.CreateCommand
        credata.ConnectionString = "Data Source=" & My.Settings.VendorServer & ";Initial Catalog=CKEYSTORAGE;Integrated Security=False;User ID=storageuser;Password=<password>;Connect Timeout=60;Encrypt=False;TrustServerCertificate=False"
        credata.Open()
        Dim credatacmd As SqlCommand = credata.CreateCommand
        ' The delete runs before the copy starts, so after a run the target holds only the rows
        ' just copied.
        credatacmd.CommandText = "DELETE FROM SMSREPORT"
        credatacmd.ExecuteNonQuery()
        credatacmd.Dispose()
        registercmd.CommandText = "SELECT * FROM SMSREPORT"
        credatarow = registercmd.ExecuteReader
        registercmd.Dispose()

        While credatarow.Read
            credatacmd.CommandText = "INSERT INTO SMSREPORT VALUES(@PDKey,'15:00:00',@ToName,@ToNumber)"
            ' Parameters are cleared on each pass so that the names bound for the previous row are
            ' not added twice.
            credatacmd.Parameters.Clear()
            credatacmd.Parameters.AddWithValue("@PDKey", credatarow("PDKey").ToString())
            credatacmd.Parameters.AddWithValue("@ToName", credatarow("ToName").ToString())
            credatacmd.Parameters.AddWithValue("@ToNumber", credatarow("ToNumber").ToString())
            credatacmd.ExecuteNonQuery()
            credatacmd.Dispose()
        End While
        Finally
            ' The reader is closed before its connection. The Finally block runs even if a step
            ' above throws.
            If credatarow IsNot Nothing Then credatarow.Close()
            credata.Close()
            registerdb.Close()
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim table As New DataTable
        With table
            .Columns.Add("Field0")
        End With
        Dim num As String
        ' The counter is padded to four digits: 7 becomes "0007", 42 becomes "0042" and 100
        ' becomes "0100", giving codes such as "*2016COV0042*".
        For i As Integer = 1 To 100
            If i < 10 Then
                num = "000" & i.ToString
            ElseIf i < 100 Then
                num = "00" & i.ToString
            Else
                num = "0" & i.ToString
            End If
            table.Rows.Add("*2016COV" & num & "*")
        Next
        ' The one-column table is the report's data source. The dialog is shown modally and
        ' disposed after it closes.
        Dim crReport As New crMembershipCodes
        crReport.SetDataSource(table)
        PrintBill.crvbill.ReportSource = crReport
        PrintBill.ShowDialog()
        PrintBill.Dispose()
    End Sub

    Private Sub AAllAdjust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
