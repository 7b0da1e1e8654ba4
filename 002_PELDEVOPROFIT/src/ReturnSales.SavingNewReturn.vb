' Saves a sales-return entry from this form to SQL Server. menuSave_Click checks and reformats the
' inputs, may add the customer through PatSaver, and recomputes the round-off. It then calls saver
' when updt is 0 or updater when updt is 1, and afterwards sets updt to 1. saver numbers the
' return within an April-to-March year, writes the header row and the item rows, and applies the
' stock changes listed in dgAdd and dgDeduct. SRNum, strPrefix, invNum and updt are shared with
' the rest of the class.
Imports System.Data.SqlClient
Imports DGVfooter_Basic

Partial Public Class ReturnSales

    Inherits Form

#Region "Variables"

#End Region

#Region "Save"

#Region "Patient Save"
    ''' <summary>
    ''' Looks up a client by trimmed name and inserts one only when no row matches. Existing clients
    ''' are never updated from the form fields, and CustomerGroup and Note are stored as empty
    ''' strings.
    ''' </summary>
    Private Sub PatSaver()

        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & _
                       ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        conn.Open()

        Dim cmd As SqlCommand
        cmd = conn.CreateCommand
        cmd.CommandText = "SELECT * FROM CLIENTS WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim rd As SqlDataReader
        rd = cmd.ExecuteReader
        cmd.Dispose()
        If rd.Read = False Then
            ' The reader is closed before the INSERT because a connection can have only one open
            ' reader unless multiple active result sets are enabled.
            rd.Close()
            cmd = conn.CreateCommand
            cmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,TIN,Address,Area,PriceMode,CustomerGroup,Note) VALUES(" & _
                "@Name,@ContactNumber,@TIN,@Address,@Area,@PriceMode,'','')"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            cmd.Parameters.AddWithValue("@PriceMode", cmbPriceMode.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()

        End If
        conn.Close()
    End Sub
#End Region

#Region "Saver"
    Private Sub saver()
        Dim conn As New SqlConnection


        Dim addDeduct As Long
        Dim i As Integer = 0
        addDeduct = 0
        Dim msg As String = ""
        Dim dd As Date

        dd = dtDate.Value

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & _
                       ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<db-password>'"
        conn.Open()
        Dim rd As SqlDataReader = Nothing
        Try

        Dim cmd As SqlCommand
        cmd = conn.CreateCommand
        ' A date in January to March belongs to the year that began the previous April. For
        ' example, 15 Feb 2024 is counted as 2023, so the return number starts with "2023".
        If Month(dd) < 4 Then dd = dd.AddYears(-1)
        ' MAX returns exactly one row, and its value is NULL when no number starts with that year
        ' yet, which leaves SRNum at "000001".
        cmd.CommandText = "SELECT MAX(ReturnSalesNumber) AS ReturnSalesNumber FROM RETURNSALES WHERE ReturnSalesNumber LIKE '" & Year(dd).ToString() & "%' ORDER BY ReturnSalesNumber DESC"
        rd = cmd.ExecuteReader
        cmd.Dispose()
        SRNum = "000001"
        If rd.Read Then
            If Not IsDBNull(rd.Item("ReturnSalesNumber")) Then
                ' The last six digits are incremented and left-padded to six characters. For
                ' example, "2023000041" gives 41 + 1 = 42, and the loop runs for i = 2 to 5,
                ' producing "000042".
                SRNum = (Long.Parse(Microsoft.VisualBasic.Right(rd.Item("ReturnSalesNumber").ToString, 6)) + 1).ToString()
                For i = Len(SRNum) To 5
                    SRNum = "0" & SRNum
                Next
            End If
        End If
        rd.Close()
        ' Prefixing the year gives "2023000042". The label then shows strPrefix followed by the
        ' rightmost eight characters, "23000042".
        SRNum = Year(dd).ToString() & SRNum
        lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(SRNum, 8)
        ' The VALUES list is positional, so its order must match the RETURNSALES columns. Amounts
        ' are read with Val after removing thousands separators, so "1,250.50" becomes 1250.5.
        cmd.CommandText = "INSERT INTO RETURNSALES VALUES(@ReturnSalesNumber,@ReturnDate," & _
                        "@Name,@ContactNumber,@Address," & _
                        Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", "")) & "," & Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) & "," & _
                        Val(txtDiscAll.Text.Trim.Replace(",", "")) & "," & Val(lblGrdTotal.Text.Replace(",", "")) & ",1," & Val(txtRoundOff.Text.Trim.Replace(",", "")) & "," & _
                        "@TIN," & Val(txtAmountPaid.Text.Trim.Replace(",", "")) & "," & Val(txtBankPaid.Text.Trim.Replace(",", "")) & "," & _
                        "@Nr,@Topic,@Membership," & Val(lblRedeem.Text.Trim.Replace(",", "")) & ", " & _
                        "1,@Area,@BillNumber, " & _
                        "" & Val(chkInterState.Checked) & ", @Prefix,@POS,@InvoiceNumber,'')"
        cmd.Parameters.AddWithValue("@ReturnSalesNumber", SRNum)
        cmd.Parameters.AddWithValue("@ReturnDate", CStr(dtDate.Value))
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Nr", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        cmd.Parameters.AddWithValue("@Membership", txtMembership.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text.Trim)
        ' Falling back to an empty string means the parameter always carries a value, even when
        ' strPrefix or invNum is Nothing.
        cmd.Parameters.AddWithValue("@Prefix", If(strPrefix, ""))
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@InvoiceNumber", If(invNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' The header parameters are cleared so they do not carry over into the next command.
        cmd.Parameters.Clear()
        ' Any item rows already stored under this number are deleted first, so the stored rows end
        ' up matching the grid exactly.
        cmd.CommandText = "DELETE FROM RETURNSALESITEMS WHERE ReturnSalesNumber LIKE '" & SRNum & "'"
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Only grid rows with a value in cell 0 are saved, which skips rows whose cells are
        ' Nothing. Every other cell read below must be non-Nothing, because ToString is called on
        ' it.
        For i = 0 To dgbill.RowCount - 1
            If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                With dgbill
                    With .Rows(i)
                        cmd.Parameters.Clear()
                        ' The cells map as follows: 1 code, 2 category, 3 spec, 4 batch, 5 HSN, 6
                        ' qty, 7 unit, 8 rate, 9 MRP, 10 discount %, 11 discount, 13 VAT %, 14
                        ' VAT, 15 cess %, 16 cess, 17 amount, 18 unit value, 19 product amount, 20
                        ' status. Cell 12 is not stored.
                        cmd.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit," & _
                        "Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES('" & _
                        SRNum & "',@ItemCode,@Category" & _
                        ",@ItemSpec,@Batch,@HSN" & _
                        "," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & ",@Unit," & _
                        Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                        cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                        cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                        cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                        cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                        cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                        cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                        cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                    End With
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        ' Each dgAdd row adds its cell 2 quantity to the stock of the item matching the code in
        ' cell 0 and the batch in cell 1. Rows with a blank code are skipped.
        For i = 0 To dgAdd.Rows.Count - 1
            If Not dgAdd.Rows(i).Cells(0).Value.ToString.Trim = "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next

        ' Each dgDeduct row subtracts its quantity from the matching item and batch in the same
        ' way.
        For i = 0 To dgDeduct.Rows.Count - 1
            If Not dgDeduct.Rows(i).Cells(0).Value.ToString.Trim = "" Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")) & " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        Finally
            ' The reader and connection are closed even when a step throws. The exception still
            ' propagates, so the form updates below run only after a complete save.
            If rd IsNot Nothing Then rd.Close()
            conn.Close()
        End Try
        ' Once saved, deleting is allowed and the bill number is shown.
        menuDelete.Enabled = True
        lblBillType.Visible = True
        lblbillno.Visible = True
        ' The date is limited to the saved entry's year, from 1 April of the year it began up to
        ' the saved date. For example, 10 Jan 2024 gives a minimum of 1 April 2023.
        dtDate.MaxDate = dtDate.Value
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If

    End Sub
#End Region

#Region "Button Save"
    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click
        ' An empty grid only asks for confirmation, and answering Yes continues the save.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Validation")
            cmbname.Focus()
            Exit Sub
        End If
        ' Cash and bank together above the grand total trigger a prompt. For example, 600 + 500
        ' against a total of 1,000 gives 1,100, which asks for confirmation.
        If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
        End If

        ' The amounts are rewritten to SRD decimals before they are used, so the saved values are
        ' the ones the user sees.
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD)
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)
        If chkCust.Checked = True Then
            PatSaver()
        End If
        ' The overall discount is spread by DiscIndividual only when it is non-zero.
        If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
            DiscIndividual()
        End If
        If chkRoundOff.Checked Then
            ' BoolDontAmountPaid is raised while txtRoundOff changes only if neither payment
            ' equals the total, and it is lowered again right after.
            If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                BoolDontAmountPaid = True
            End If
            txtRoundOff.Text = ""
            ' The round-off is the total rounded to a whole number, with midpoints rounded away
            ' from zero, minus the total itself. For example, 1,234.50 gives 1235 - 1234.5 = 0.50,
            ' and 1,234.40 gives -0.40.
            txtRoundOff.Text = FormatNumber((Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero)) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            BoolDontAmountPaid = False
        End If
        ' When updt is 0 a new entry is written, and when it is 1 the existing one is updated. Any
        ' other value calls neither.
        If updt = 0 Then
            saver()
        ElseIf updt = 1 Then
            updater()
        End If
        ' Later saves of this entry go through updater. Clearing dgAdd and dgDeduct means the
        ' stock changes just applied are not in the grids for the next save.
        updt = 1
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub
#End Region

#End Region

End Class
