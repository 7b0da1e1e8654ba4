' Saves edits to an already stored sales return and resets the form for a fresh entry. updater
' writes the form's header fields back to RETURNSALES and replaces every RETURNSALESITEMS row for
' the return number in SRNum with the filled rows of dgbill. When the stored record is flagged
' Present, it also applies the stock corrections listed in dgAdd and dgDeduct to ITEMS. All of
' these writes run inside one transaction on one connection. The menu handler asks for
' confirmation and then calls NewEntry, which clears the grids, totals and inputs and sets focus
' according to the bill mode.
Imports System.Data.SqlClient
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

#Region "UPDATER"
    ''' <summary>
    ''' Every statement runs on one command bound to one transaction, and Commit is the last step.
    ''' If any statement throws, Commit is never reached, the Finally block closes the connection,
    ''' and the exception goes on to the caller because there is no Catch.
    ''' </summary>
    Private Sub updater()
        Dim cn As New SqlConnection
        Dim i As Integer
        Dim present As Boolean = False
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Try
        cn.Open()
        Dim tr As SqlTransaction = cn.BeginTransaction
        Dim cmd As SqlCommand = cn.CreateCommand
        cmd.Transaction = tr
        ' The header row is found by the return number. If SRNum or invNum is Nothing, the If(…,
        ' "") fallback sends an empty string instead.
        cmd.CommandText = "UPDATE RETURNSALES SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, TIN=@TIN, Address=@Address, Area=@Area, DiscountTotal=@DiscountTotal, VAT=@VAT, Discount=@Discount, Total=@Total, RoundOff=@RoundOff, AmountPaid=@AmountPaid, BankPaid=@BankPaid, BankNote=@BankNote, Topic=@Topic, CardNumber=@CardNumber, Redeem=@Redeem, RefNumber=@RefNumber, InterState=@InterState, POS=@POS, InvoiceNumber=@InvoiceNumber WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
        cmd.Parameters.AddWithValue("@BillTime", CStr(dtDate.Value))
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        ' Footer and label totals are display strings that may contain thousand separators. The
        ' commas are stripped before Val, so "1,250.75" becomes 1250.75, and text that does not
        ' start with a number gives 0.
        cmd.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(14).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        cmd.Parameters.AddWithValue("@CardNumber", txtMembership.Text.Trim)
        cmd.Parameters.AddWithValue("@Redeem", Val(lblRedeem.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@InvoiceNumber", If(invNum, ""))
        cmd.Parameters.AddWithValue("@ReturnSalesNumber", If(SRNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' The same command object is reused for every statement, and most statements use the same
        ' parameter names. The parameter list is therefore emptied before each new CommandText, so
        ' parameters from the earlier statement are not carried over.
        cmd.Parameters.Clear()
        ' Item lines are replaced as a whole. The delete removes all stored lines, and the loop
        ' below reinserts the current grid rows, so a line removed from dgbill disappears from the
        ' table.
        cmd.CommandText = "DELETE FROM RETURNSALESITEMS WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
        cmd.Parameters.AddWithValue("@ReturnSalesNumber", If(SRNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        ' Rows whose first cell is Nothing, such as the grid's blank new row, are skipped. Every
        ' other row must have values in the cells read below, because ToString is called on each
        ' of them.
        For i = 0 To dgbill.RowCount - 1
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO RETURNSALESITEMS(ReturnSalesNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(@ReturnSalesNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@Rate,@MRP,@DiscountPercent,@Discount,@VATPercent,@VAT,@CessPercent,@Cess,@Amount,@UnitValue,@ProductAmount,@PStatus)"
                    cmd.Parameters.AddWithValue("@ReturnSalesNumber", If(SRNum, ""))
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@MRP", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@DiscountPercent", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Discount", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    ' The saved columns jump from cell 11 to cell 13, so cell 12 of a bill row is
                    ' not stored.
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(13).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VAT", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Cess", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Amount", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ProductAmount", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                End With
                cmd.ExecuteNonQuery()
                cmd.Dispose()
            End If
        Next
        cmd.Parameters.Clear()
        ' The Present flag is read inside the same transaction. If no row matches, present stays
        ' False and no stock is changed.
        cmd.CommandText = "SELECT Present FROM RETURNSALES WHERE ReturnSalesNumber LIKE @ReturnSalesNumber"
        cmd.Parameters.AddWithValue("@ReturnSalesNumber", If(SRNum, ""))
        Dim rs As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If rs.Read Then
            present = rs.Item("Present")
        End If
        ' The reader must be closed here, because the same connection runs the next commands.
        rs.Close()
        ' dgAdd quantities are added to stock and dgDeduct quantities are subtracted, matched on
        ' item code and batch. For example, a dgAdd row with code X, batch B and quantity "2"
        ' raises that batch's Stock by 2.
        If present Then
            For i = 0 To dgAdd.Rows.Count - 1
                ' Rows with a blank item code are skipped. The cell must still hold a value,
                ' because ToString is called on it.
                If dgAdd.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(i).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows(i).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next
            For i = 0 To dgDeduct.Rows.Count - 1
                If dgDeduct.Rows(i).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.Parameters.Clear()
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(i).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(i).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows(i).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next
        End If
        ' The commit is reached only after the header, item and stock statements have all run
        ' without error.
        tr.Commit()
        Finally
        cn.Close()
        End Try
    End Sub
#End Region

    Private Sub menuRe_Click(sender As Object, e As EventArgs) Handles menuRe.Click
        ' The fields are cleared only when the user answers Yes; answering No leaves the form
        ' unchanged.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub
    Private Sub NewEntry()
        Call CloseFlag()
        ' MaxDate is set to Today before Value, so no future date can be picked. MinDate then
        ' opens the range back to 1 January 2000.
        dtDate.MaxDate = Today
        dtDate.Value = Today
        dtDate.MinDate = New Date(2000, 1, 1)
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        chkAutoAmount.Checked = boolAutoAmount
        chkRedeem.Checked = False
        txtRedeem.Text = ""
        txtMembership.Text = ""
        ' The quantity total is formatted with QtyDecimal places, so a QtyDecimal of 3 shows
        ' "0.000". The money totals are reset to two decimals.
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Rows(0).Cells(14).Value = "0.00"
        footer.Rows(0).Cells(16).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00"
        lblTotal.Text = "0.00"
        footer.Rows(0).Cells(19).Value = "0.00"
        lblGrdTotal.Text = "0.00"
        txtBankPaid.Text = "0.00"
        ' updt and rwCnt are reset to 0 together with the three grids, so the next entry starts
        ' from an empty state.
        updt = 0
        dgbill.Rows.Clear()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        rwCnt = 0
        dtDate.Value = Today
        cmbname.Text = ""
        txtBillNumber.Text = ""
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        txtNr.Text = ""
        cmbTopic.Text = ""
        ' The first input field depends on the bill mode. "Fast" focuses the search box, "Fast2"
        ' focuses the description box, and any other mode focuses the customer name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub
End Class
