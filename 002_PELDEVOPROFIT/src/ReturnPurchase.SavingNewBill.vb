' Saves a purchase-return entry from the form to SQL Server. menuSave_Click validates the entry,
' reformats the amount boxes, records the distributor with distSaver, spreads any overall discount
' across the rows with DiscIndividual and works out the round-off. It then calls saver on the
' first save or updater on later saves, as chosen by updt. saver gives the entry a number starting
' with the year, writes the header and item rows, applies the stock changes queued in dgAdd and
' dgDeduct, and limits the date picker. The methods share form state through updt, PRNum,
' BoolDontAmountPaid and the PRD decimal count.
Imports System.Data.SqlClient

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the distributor only when no row matches the name, and details of an existing
    ''' distributor are left unchanged. The name is compared exactly, so % or _ match only themselves.
    ''' </summary>
    Private Sub distSaver()
        Dim connection As New SqlConnection
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
        connection.Open()

        Dim cmd1 As SqlCommand
        cmd1 = connection.CreateCommand

        cmd1.CommandText = "SELECT * FROM DISTRIBUTOR WHERE Name = @Name"
        cmd1.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim reader1 As SqlDataReader
        reader1 = cmd1.ExecuteReader

        cmd1.Dispose()

        ' The reader must be closed before the insert runs, because by default a connection allows
        ' only one open reader. When a row is found, the reader is closed when the connection
        ' closes.
        If reader1.Read = False Then
            reader1.Close()
            cmd1 = connection.CreateCommand
            cmd1.CommandText = "INSERT INTO DISTRIBUTOR VALUES(@Name,@TIN,@Contact,@Address,@Area)"
            cmd1.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd1.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd1.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            cmd1.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd1.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            cmd1.ExecuteNonQuery()
            cmd1.Dispose()
        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' Writes a new entry: it builds the return number, inserts the header and item rows, then
    ''' adjusts stock. The discount and round-off fields must already be final, because they are
    ''' read here.
    ''' </summary>
    Private Sub saver()
        Dim connection As New SqlConnection
        Dim PRD1 As Integer = 0
        PRNum = ""
        Dim dtent As Date = dtDate.Value
        connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=DB_USER;Password='DB_PASSWORD'"
        connection.Open()
        Dim cmd As SqlCommand
        cmd = connection.CreateCommand
        ' Entries dated January to March belong to the year that began the previous April, so a
        ' February entry takes the previous year as its number prefix.
        If dtent.Month < 4 Then
            dtent = dtent.AddYears(-1)
        End If
        ' MAX returns one row even when nothing matches, with a NULL value, so the DBNull check
        ' below keeps the default counter of 000001.
        cmd.CommandText = "SELECT MAX(ReturnPurchaseNumber) AS ReturnPurchaseNumber FROM RETURNPURCHASE WHERE ReturnPurchaseNumber LIKE '" & dtent.Year.ToString & "%' ORDER BY ReturnPurchaseNumber DESC"
        Dim reader As SqlDataReader
        reader = cmd.ExecuteReader
        cmd.Dispose()
        PRNum = "000001"
        If reader.Read = True Then
            If IsDBNull(reader("ReturnPurchaseNumber")) = False Then
                ' The last six characters hold the counter. If the highest number ends in 000041,
                ' this gives 42, and the loop pads it back to six digits as 000042.
                PRNum = (Long.Parse(Microsoft.VisualBasic.Right(reader("ReturnPurchaseNumber").ToString, 6)) + 1).ToString
                PRD1 = Len(PRNum)
                Do Until PRD1 > 5
                    PRNum = "0" & PRNum
                    PRD1 = PRD1 + 1
                Loop
            End If
        End If
        reader.Close()
        ' The full number is the four-digit year followed by the six-digit counter. The label
        ' shows the last eight characters, which are the last two year digits and the counter.
        PRNum = dtent.Year.ToString + PRNum
        lblbillno.Text = Microsoft.VisualBasic.Right(PRNum, 8)
        ' Amounts are taken from text shown with group separators, so commas are removed before
        ' Val. Footer cells 10 and 13 hold the discount and tax totals that DiscIndividual also
        ' writes.
        cmd.CommandText = "INSERT INTO RETURNPURCHASE VALUES('" & PRNum & "',@BillTime,@Name,@TIN,@Contact,@Address," & Val(footer.Rows(0).Cells(10).Value.Trim.Replace(",", "")) & "," & Val(footer.Rows(0).Cells(13).Value.Replace(",", "")) & "," & Val(txtDiscAll.Text.Trim.Replace(",", "")) & "," & Val(lblGrdTotal.Text.Replace(",", "")) & ",1," & Val(txtRoundOff.Text.Trim.Replace(",", "")) & "," & Val(txtAmountPaid.Text.Trim.Replace(",", "")) & "," & Val(txtBankPaid.Text.Trim.Replace(",", "")) & ",@Nr,@Topic, 1,@Area,@BillNumber, " & Val(chkInterState.Checked) & ", " & Val(chkURD.Checked) & ",@POS)"
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Nr", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' The number contains only digits, so LIKE matches it exactly. Any item rows already
        ' stored under this number are removed before the grid is written again.
        cmd.CommandText = "DELETE FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber LIKE '" & PRNum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        For i As Integer = 0 To dgbill.RowCount - 1
            ' Rows whose first cell holds Nothing, such as the grid's blank new row, are skipped.
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    cmd.Parameters.Clear()
                    ' Cell 11, the value after discount, is not stored. Cells 6 to 18 map in order
                    ' to the quantity, rate, discount, tax, cess, amount and status columns.
                    cmd.CommandText = "INSERT INTO RETURNPURCHASEITEMS(ReturnPurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES('" & PRNum & "',@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(18).Value.ToString.Trim)
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' Every row in dgAdd lowers the stock of its item code and batch by the quantity in cell
        ' 2. menuSave_Click clears both grids after saving, so each adjustment is applied only
        ' once.
        For i As Integer = 0 To dgAdd.Rows.Count - 1
            If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' Every row in dgDeduct raises stock by the quantity in cell 2.
        For i As Integer = 0 To dgDeduct.Rows.Count - 1
            If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        connection.Close()
        menuDelete.Enabled = True
        lblBillType.Visible = True
        lblbillno.Visible = True

        ' After saving, the date may move only backwards, to the first of April of the entry's
        ' year. For a date in month 2, MinDate becomes the first of April of the previous year.
        dtDate.MaxDate = dtDate.Value
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & (dtDate.Value.AddYears(-1)).Year
        Else
            dtDate.MinDate = "01 April " & (dtDate.Value).Year
        End If

    End Sub
    Private Sub menuSave_Click(sender As Object, e As EventArgs) Handles menuSave.Click
        ' Rows.Count also counts the grid's blank new row if one is shown.
        If dgbill.Rows.Count = 0 Then
            Dim msgbtn As Integer = MsgBox("The entry contains no particulars in the list. Are you still want to continue?", vbYesNo, "Empty List")
            If msgbtn = vbNo Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Cash plus bank payments above the grand total needs confirmation, but it is still
            ' allowed.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                Dim msgbtn As Integer = MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", vbYesNo, "Alert")
                If msgbtn = vbNo Then
                    Exit Sub
                End If
            End If
            ' FormatNumber rounds the amount to PRD decimal places and adds group separators.
            ' Later reads therefore strip the commas first.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), PRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), PRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)
            distSaver()
            ' DiscIndividual empties txtDiscAll, so the header that saver writes gets 0 for the
            ' overall discount. The amount is kept in the row discounts and footer cell 10
            ' instead.
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
                DiscIndividual()
            End If
            If chkRoundOff.Checked = True Then
                ' The flag is set when the grand total matches neither payment amount, and it is
                ' reset once the round-off text has been written.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                txtRoundOff.Text = ""
                ' Round-off is the grand total rounded half away from zero, minus the total
                ' itself. A total of 1,234.50 gives +0.50, and 1,234.40 gives -0.40.
                txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", ""))), PRD)
                BoolDontAmountPaid = False
            End If


            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            ' After the first save, updt is 1, so later saves call updater on the same entry
            ' instead of creating a new number.
            updt = 1
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
        End If
    End Sub
    ''' <summary>
    ''' Spreads the overall discount across rows in proportion to each row's value after discount.
    ''' It then recalculates each row's tax, cess and amount, and rebuilds the footer totals.
    ''' </summary>
    Private Sub DiscIndividual()
        Dim value, totval, pval, lessfind, discoverall, allapply, gtotal As Double
        Dim totlessper As Double = 0
        Dim ptotal As Double = 0
        totlessper = 0
        pval = 0
        gtotal = 0
        discoverall = Val(txtDiscAll.Text.Trim.Replace(",", ""))
        allapply = Val(footer.Rows(0).Cells(11).Value.ToString.Replace(",", ""))
        ' With discount D, footer value total T and grand total G, the scaled discount is
        ' T·D/(G+D). Each row then gets value·D/(G+D). For D=100, G=900, T=1000 and a row worth
        ' 400, the row's extra discount is 40.
        discoverall = (allapply * discoverall) / (Val(lblGrdTotal.Text.Trim.Replace(",", "")) + discoverall)
        For i As Integer = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    value = Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    lessfind = (value * discoverall) / allapply
                    .Cells(10).Value = FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) + lessfind, PRD)
                    ' Continuing that example, with rate 50, quantity 10 and an earlier discount
                    ' of 100, the discount becomes 140 and the value becomes 500−140=360. At 5% in
                    ' cell 12, the tax is 18.
                    .Cells(11).Value = FormatNumber((Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))) - Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD)
                    .Cells(13).Value = FormatNumber((Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))) / 100, PRD)
                    .Cells(15).Value = FormatNumber((Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))) / 100, PRD)
                    .Cells(16).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                    ' The totals add up the formatted cell values, so they match the per-row
                    ' figures after rounding to PRD places.
                    ptotal += Val(.Cells(10).Value.ToString.Trim.Replace(",", ""))
                    totval += Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))
                    totlessper += Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))
                    pval += Val(.Cells(15).Value.ToString.Trim.Replace(",", ""))
                    gtotal += Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                End With
            End If
        Next
        ' The overall discount fields are cleared so that the same discount is not spread a second
        ' time.
        txtDiscAllPercent.Text = ""
        txtDiscAll.Text = ""

        With footer.Rows(0)
            .Cells(10).Value = FormatNumber(ptotal, PRD)
            .Cells(11).Value = FormatNumber(totval, PRD)
            .Cells(13).Value = FormatNumber(totlessper, PRD)
            .Cells(15).Value = FormatNumber(pval, PRD)
            .Cells(16).Value = FormatNumber(gtotal, PRD)
            ' lblTotal gets the new sum of row amounts; lblGrdTotal is left unchanged here.
            lblTotal.Text = gtotal
        End With
        BoolDontAmountPaid = False
    End Sub
End Class
