' Saves a stock transfer-in entry from this form to SQL Server and resets the form for the next
' entry. menuSave_Click checks the customer name, then calls saver when updt is 0 or updater when
' it is 1. It then sets updt to 1, so later saves of the same entry update the rows keyed by
' TfrNum. saver allocates the next transfer number for the financial year and writes the header,
' item lines and stock changes, while updater rewrites the header and lines and applies stock
' changes only when the stored Present flag is true. NewEntry sets updt back to 0, clears the
' grids and resets the date limits.
Imports System.Data.SqlClient
Imports PELDEVO_PROFIT.PublicModule

Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------'
    Private Sub saver()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim i As Integer
        Dim dtr As SqlDataReader
        Dim Num As Long = 0
        Dim tmp As String = ""
        Dim tran As SqlTransaction

        ' Works out the year in which the April-to-March financial year starts. A date of 15 Feb
        ' 2024 gives 2023, and 10 May 2024 gives 2024.
        Dim dt As DateTime = dtDate.Value
        If dt.Month < 4 Then
            dt = dt.AddYears(-1)
        End If

        con.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Try
        con.Open()
        cmd = con.CreateCommand
        tran = con.BeginTransaction()
        cmd.Transaction = tran

        ' Transfer numbers are the four-digit start year followed by a six-digit counter. Matching
        ' on the year prefix finds the highest counter used in this financial year.
        cmd.CommandText = "SELECT MAX(TfrNumber) AS TfrNumber FROM TRANSFERIN WHERE TfrNumber LIKE '" & dt.Year.ToString & "%' ORDER BY TfrNumber DESC"
        dtr = cmd.ExecuteReader
        cmd.Dispose()

        ' When no number exists yet for the year, MAX returns a NULL row and the counter starts at
        ' 000001.
        TfrNum = "000001"
        If dtr.Read Then
            If IsDBNull(dtr("TfrNumber")) = False Then
                ' Takes the last six digits of the current maximum and adds one, then pads the
                ' result back to six digits. For example, 2023000041 gives 41 + 1 = 42, which the
                ' loop pads to 000042.
                TfrNum = (Long.Parse(Microsoft.VisualBasic.Right(dtr("TfrNumber").ToString, 6)) + 1).ToString
                i = Len(TfrNum)
                Do Until i > 5
                    TfrNum = "0" & TfrNum
                    i = i + 1
                Loop
            End If
        End If
        dtr.Close()

        ' The full number joins the year and the counter, for example 2023 and 000042 make
        ' 2023000042. The label shows only the last eight characters, here 23000042.
        TfrNum = dt.Year.ToString & TfrNum
        lblbillno.Text = Microsoft.VisualBasic.Right(TfrNum, 8)
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
        ' BillTime is passed as a date value, so no culture's date format comes into it.
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        ' The two trailing columns of the new header row are set to the literal value 1.
        cmd.CommandText = "INSERT INTO TRANSFERIN VALUES(@TfrNumber,@BillTime,@RefNumber,@Name,@ContactNumber,@Address,@Area,1,1)"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
        ' LIKE without wildcards works as an equality match here, because TfrNum holds only
        ' digits. The delete clears any item rows already stored under this number before the grid
        ' lines are inserted.
        cmd.CommandText = "DELETE FROM TRANSFERINITEMS WHERE TfrNumber LIKE @TfrNumber"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For i = 0 To dgbill.RowCount - 1
            ' Rows whose first cell is Nothing are skipped, such as an unfilled row at the end of
            ' the grid.
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString())
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    ' Cells 6 and 8 to 13 fill Qty, Rate, SRate, MRP, VATPercent, CessPercent and
                    ' UnitValue in that order. Commas are removed before Val, so "1,234.50"
                    ' becomes 1234.5, and text that does not start with a number becomes 0.
                    cmd.CommandText = "INSERT INTO TRANSFERINITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES(@TfrNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & ")"
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' dgAdd holds pending stock changes as item code, batch and quantity. Each non-blank row
        ' adds its quantity to the ITEMS row with the same code and batch.
        For i = 0 To dgAdd.Rows.Count - 1
            If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch" '--> Stock Increased
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' Each non-blank dgDeduct row subtracts its quantity from the matching item and batch.
        ' Rows whose code or batch match no ITEMS row change nothing.
        For i = 0 To dgDeduct.Rows.Count - 1
            If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch" '--> Stock Decreased
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' All statements run in one transaction, committed here. An error partway through leaves
        ' it uncommitted, so closing the connection rolls back the earlier inserts and stock changes.
        tran.Commit()
        Finally
            con.Close()
        End Try

        ' These lines run only when the save succeeded. An exception passes through the Finally
        ' block, so it skips both this code and the success message in menuSave_Click.
        menuDelete.Enabled = True
        dtDate.Checked = False
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' Limits the picker to the financial year of the saved entry, up to the end of its day. A
        ' date of 15 Feb 2024 allows 01 April 2023 to 15 February 2024 23:59:59.
        dtDate.MaxDate = dtDate.Value.ToString("dd MMMM yyyy 23:59:59")
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If

    End Sub
    '-----------------------------------------------------------------------------------'
    Private Sub menuSave_Click(sender As System.Object, e As System.EventArgs) Handles menuSave.Click
        ' An empty bill grid asks for confirmation instead of blocking the save.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If

        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        End If

        ' updt chooses between inserting a new transfer number (0) and updating the entry already
        ' saved under TfrNum (1).
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        ' From here on, a save of the same entry goes through updater and keeps the TfrNum
        ' assigned by saver.
        updt = 1
        ' The pending stock changes have now been written, so the grids are cleared to stop the
        ' next save applying them again.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
        ' With AutoNewInvoice set, the form moves straight to a blank entry and updt returns to 0.
        If AutoNewInvoice Then NewEntry()
    End Sub
    '-----------------------------------------------------------------------------------'
    Private Sub updater()
        Dim con As New SqlConnection
        Dim cmd As SqlCommand
        Dim i As Integer
        Dim dtr As SqlDataReader
        Dim Present As Boolean = False

        con.ConnectionString = "Server=(" & PublicModule.ServerName & ");Data Source=" & PublicModule.ServerName & "\SQLEXPRESS;Database=" & PublicModule.DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Try
        con.Open()
        cmd = con.CreateCommand
        Dim tran As SqlTransaction = con.BeginTransaction()
        cmd.Transaction = tran

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
        ' Updates the header for the number that saver assigned. This update runs whether or not
        ' the entry is marked Present.
        cmd.CommandText = "UPDATE TRANSFERIN SET BillTime=@BillTime, RefNumber=@RefNumber, Name=@Name, ContactNumber=@ContactNumber, Address=@Address, Area=@Area WHERE TfrNumber LIKE @TfrNumber"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
        ' Replaces all item lines, so rows removed from dgbill since the last save also leave the
        ' table.
        cmd.CommandText = "DELETE FROM TRANSFERINITEMS WHERE TfrNumber LIKE @TfrNumber"
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For i = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString())
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.CommandText = "INSERT INTO TRANSFERINITEMS(TfrNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,VATPercent,CessPercent,UnitValue) VALUES(@TfrNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & ")"
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TfrNumber", TfrNum)
        ' Reads the stored Present flag inside the same transaction. It decides below whether
        ' stock is touched.
        cmd.CommandText = "SELECT Present FROM TRANSFERIN WHERE TfrNumber LIKE @TfrNumber"
        dtr = cmd.ExecuteReader
        cmd.Dispose()

        If dtr.Read Then
            ' If no header row matches TfrNum, Present stays False and no stock change is applied.
            Present = dtr("Present")
        End If
        dtr.Close()

        ' When Present is false, the dgAdd and dgDeduct rows are not applied here, but
        ' menuSave_Click still clears them after this method returns.
        If Present Then '--> Inset Only If Present In Shop

            For i = 0 To dgAdd.Rows.Count - 1
                If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch" '--> Stock Increased
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next

            For i = 0 To dgDeduct.Rows.Count - 1
                If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch" '--> Stock Decreased
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next

        End If

        tran.Commit()
        Finally
            con.Close()
        End Try

    End Sub
    '-----------------------------------------------------------------------------------'
    Private Sub menuRe_Click(sender As System.Object, e As System.EventArgs) Handles menuRe.Click
        ' Asks for confirmation because NewEntry discards any unsaved grid rows and field values.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub
    '-----------------------------------------------------------------------------------'
    Private Sub NewEntry()
        CloseFlag()

        ' MaxDate is raised to the end of today before Value is set to Now. saver may have set it
        ' to an earlier day, and the picker refuses a Value above MaxDate.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        ' The earliest allowed date is 1 April of the current financial year. For example, 3 Jan
        ' 2025 gives 01 April 2024.
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If

        menuDelete.Enabled = False
        menuPSave.Enabled = True
        menuExport.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        dtDate.Checked = False
        ' This resets the quantity total in the footer, shown with QtyDecimal decimal places, and
        ' the two amount totals.
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(14).Value = FormatNumber(0, 2)
        footer.Rows(0).Cells(15).Value = FormatNumber(0, 2)

        ' With updt at 0, the next save goes through saver and allocates a new transfer number.
        updt = 0
        dgbill.Rows.Clear()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()

        ' Puts the cursor on the first field used by the selected bill mode.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub
    '-----------------------------------------------------------------------------------'
End Class
