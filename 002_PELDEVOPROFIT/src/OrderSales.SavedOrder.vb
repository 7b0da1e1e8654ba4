' Loads a saved sales order into the form, saves edits to it, cancels it, and turns an overall
' discount percentage into an amount. FrAcNumDisplayer takes the order number from
' PublicModule.FrAcNum into SONum, refuses the order if its OpenFlag is already set, and otherwise
' sets that flag. It then fills the header controls and the dgbill grid, and rebuilds the footer
' totals. updater later reads the same grid and footer cells to rewrite the header and replace
' every item row for SONum. menuDelete_Click only clears the Present flag through
' MoveToRestoreBin, and FrAcNumDisplayer reads that flag to lock a cancelled order.
Imports System.Data.SqlClient

Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the header update, the item delete and all item inserts inside one transaction, so a
    ''' failure at any step rolls back everything, including the delete. The exception is then
    ''' rethrown to the caller, and the connection is closed in Finally on both paths.
    ''' </summary>
    Private Sub updater()
        Dim cnAdd As SqlConnection
        Dim cmd As SqlCommand

        cnAdd = New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'")
        cnAdd.Open()
        Dim tx As SqlTransaction = Nothing
        Try
        tx = cnAdd.BeginTransaction()
        cmd = cnAdd.CreateCommand
        cmd.Transaction = tx

        ' Numeric values are built into the SQL text with Val after commas are removed, so
        ' "1,234.50" becomes 1234.5 and a blank gives 0. Footer cell 11 holds the discount total
        ' and cell 14 the VAT total, as FrAcNumDisplayer fills them.
        cmd.CommandText = "UPDATE SALESORDER SET BillTime=@BillTime, Name=@Name, " & _
                "ContactNumber=@ContactNumber, TIN=@TIN, Reference=@Reference, " & _
                "Address=@Address, Area=@Area, " & _
                "DiscountTotal=" & CStr(Val(footer.Rows(0).Cells(11).Value.Trim.Replace(",", ""))) & ", VAT=" & _
                CStr(Val(footer.Rows(0).Cells(14).Value.Replace(",", ""))) & ", " & _
                "Discount=" & Val(txtDiscAll.Text.Trim.Replace(",", "")) & ", Total=" & Val(lblGrdTotal.Text.Replace(",", "")) & ", RoundOff=" & Val(txtRoundOff.Text.Trim.Replace(",", "")) & ", " & _
                "InterState=" & Val(chkInterState.Checked) & ", POS=@POS WHERE SONumber LIKE @SONum"
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Reference", cmbdc.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@SONum", SONum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.Parameters.Clear()
        ' Deleting every item row and inserting the grid again makes the grid the whole item list,
        ' so rows removed on screen disappear without matching each row.
        cmd.CommandText = "DELETE FROM SALESORDERITEMS WHERE SONumber LIKE @SONum"
        cmd.Parameters.AddWithValue("@SONum", SONum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For i As Integer = 0 To dgbill.RowCount - 1
            ' A row whose first cell is empty, such as the grid's blank new row, is skipped rather
            ' than saved.
            If IsNothing(dgbill.Rows(i).Cells(0).Value) Then Continue For
            With dgbill.Rows(i)
                cmd.Parameters.Clear()
                ' Cells 6, 8 to 11 and 13 to 19 map in order to Qty, Rate, MRP, DiscountPercent,
                ' Discount, VATPercent, VAT, CessPercent, Cess, Amount, UnitValue and
                ' ProductAmount. Cell 12 is not stored, because loading derives it as Amount minus
                ' Cess minus VAT.
                cmd.CommandText = "INSERT INTO SALESORDERITEMS(SONumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) " & _
                                    "VALUES(@SONum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & _
                                    CStr(Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))) & ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & _
                                    Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) & "," & _
                                    Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & _
                                    Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) & "," & _
                                    Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                cmd.Parameters.AddWithValue("@SONum", SONum)
                cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
            End With
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        ' Commit comes only after every row has been inserted.
        tx.Commit()
        Catch
            If tx IsNot Nothing Then tx.Rollback()
            Throw
        Finally
            cnAdd.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads through FrCn, but sets OpenFlag on a separate connection, cn, because FrCn stays busy
    ''' while its data reader is open.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim FrCn, cn As SqlConnection
        Dim cmd, FrCmd As SqlCommand
        Dim RDR As SqlDataReader
        Dim Qty, Disc, Vat, Cess, GrsAmt, prdAmt, RndOff As Double
        Dim isPresent As Boolean

        FrCn = New SqlConnection
        cn = New SqlConnection
        SONum = PublicModule.FrAcNum
        FrCn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        FrCn.Open()
        FrCmd = FrCn.CreateCommand
        FrCmd.CommandText = "SELECT * FROM SALESORDER WHERE SONumber LIKE @SONum"
        FrCmd.Parameters.AddWithValue("@SONum", SONum)
        RDR = FrCmd.ExecuteReader
        FrCmd.Dispose()
        If RDR.Read Then
            ' OpenFlag works as a lock on the order. If it is set, SONum is cleared and the form
            ' closes; otherwise this method sets the flag to 1.
            If RDR("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                SONum = ""
                RDR.Close()
                FrCn.Close()
                Me.Close()
                Exit Sub
            End If
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
            cn.Open()
            cmd = cn.CreateCommand
            cmd.CommandText = "UPDATE SALESORDER SET OpenFlag=1 WHERE SONumber LIKE @SONum"
            cmd.Parameters.AddWithValue("@SONum", SONum)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cn.Close()
            ' updt = 1 marks the form as editing a saved order. The Enabled value set here for
            ' menuDelete is replaced from Present a few lines below.
            updt = 1
            menuDelete.Enabled = True

            strPrefix = RDR("Prefix").ToString
            ' The displayed bill number is the stored prefix plus the last 8 characters of SONum.
            lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(SONum, 8)

            ' Limits the date picker to the April-to-March year holding BillTime. For example, 15
            ' Feb 2024 (month 2, before April) gives 1 April 2023 to 31 March 2024, and 10 Jun
            ' 2024 gives 1 April 2024 to 31 March 2025. The limits are set before Value, so the
            ' stored date lands inside them.
            If Date.Parse(RDR("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(RDR("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(RDR("BillTime")).Year
            End If
            If Date.Parse(RDR("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & Date.Parse(RDR("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & Date.Parse(RDR("BillTime")).Year
            End If
            ' The upper limit is capped at today and then pushed to 23:59:59 of that day, so any
            ' time on the last allowed day stays valid.
            If dtDate.MaxDate > Today Then dtDate.MaxDate = Today
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")
            dtDate.Value = Date.Parse(RDR("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True

            cmbname.Text = RDR("Name").ToString
            txtcontact.Text = RDR("ContactNumber").ToString
            txtTIN.Text = RDR("TIN").ToString
            cmbdc.Text = RDR("Reference").ToString
            txtadd.Text = RDR("Address").ToString
            cmbArea.Text = RDR("Area").ToString
            If RDR("InterState") = True Then chkInterState.Checked = True Else chkIntraState.Checked = True
            ' Present is false once the order has been cancelled through MoveToRestoreBin, and
            ' then saving, export and cancelling are all disabled.
            isPresent = RDR("Present")
            menuPSave.Enabled = isPresent
            menuExport.Enabled = isPresent
            menuDelete.Enabled = isPresent

            Qty = 0.0
            Disc = 0.0
            GrsAmt = 0.0
            Vat = 0.0
            RndOff = 0.0
            prdAmt = 0.0

            txtDiscAll.Text = FormatNumber(RDR("Discount"), SRD)
            txtRoundOff.Text = FormatNumber(RDR("RoundOff"), SRD)
            RDR.Close()

            FrCmd = FrCn.CreateCommand
            FrCmd.CommandText = "SELECT * FROM SALESORDERITEMS WHERE SONumber LIKE @SONum"
            FrCmd.Parameters.AddWithValue("@SONum", SONum)
            RDR = FrCmd.ExecuteReader
            FrCmd.Dispose()
            dgbill.Rows.Clear()
            Do While RDR.Read
                ' Column 0 gets rwCnt + 1 as a serial number. rwCnt is not reset here, so
                ' numbering continues from its current value. Column 12 shows Amount minus Cess
                ' minus VAT.
                dgbill.Rows.Add(rwCnt + 1, RDR("ItemCode").ToString, RDR("Category").ToString, RDR("ItemSpec").ToString, _
                       RDR("Batch").ToString, RDR("HSN").ToString, FormatNumber(RDR("Qty"), QtyDecimal), RDR("Unit").ToString, FormatNumber(RDR("Rate"), SRD), _
                       FormatNumber(RDR("MRP"), SRD), FormatNumber(RDR("DiscountPercent"), 2), FormatNumber(RDR("Discount"), SRD), _
                       FormatNumber(RDR("Amount") - RDR("Cess") - RDR("VAT"), SRD), FormatNumber(RDR("VATPercent"), SRD), FormatNumber(RDR("VAT"), SRD), _
                       FormatNumber(RDR("CessPercent"), SRD), FormatNumber(RDR("Cess"), SRD), FormatNumber(RDR("Amount"), SRD), RDR("UnitValue"), _
                       FormatNumber(RDR("ProductAmount"), SRD), RDR("PStatus"))

                ' The accumulator names do not match what they hold: Disc sums Rate × Qty, GrsAmt
                ' sums the item discounts, and RndOff sums Amount.
                Qty += RDR("Qty")
                Disc += RDR("Rate") * RDR("Qty")
                GrsAmt += RDR("Discount")
                Vat += RDR("VAT")
                Cess += RDR("Cess")
                RndOff += RDR("Amount")
                prdAmt += RDR("ProductAmount")
                rwCnt += 1
            Loop
            ' Footer cells are set as follows: cell 8 is the gross Rate × Qty, cell 11 the
            ' discount total, cell 12 the amount before tax, and cell 17 the full amount, which is
            ' also copied to lblTotal. For example, items with Amount 118 (VAT 18) and 59 (VAT 9)
            ' give cell 17 = 177 and cell 12 = 150.
            footer.Rows(0).Cells(6).Value = FormatNumber(Qty, QtyDecimal)
            footer.Rows(0).Cells(8).Value = FormatNumber(Disc, SRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(GrsAmt, SRD)
            footer.Rows(0).Cells(12).Value = FormatNumber(RndOff - Cess - Vat, SRD)
            footer.Rows(0).Cells(14).Value = FormatNumber(Vat, SRD)
            footer.Rows(0).Cells(16).Value = FormatNumber(Cess, SRD)
            footer.Rows(0).Cells(17).Value = FormatNumber(RndOff, SRD)
            lblTotal.Text = FormatNumber(RndOff, SRD)
            footer.Rows(0).Cells(19).Value = FormatNumber(prdAmt, SRD)

            RDR.Close()
            cmbSearch.Focus()
        End If
        ' Also reached when no order matches SONum, so the reader and connection are closed on
        ' that path too.
        RDR.Close()
        FrCn.Close()

    End Sub

    ''' <summary>
    ''' Acts only while the menu is enabled and the user confirms. It then flags the order as not
    ''' present and calls NewEntry.
    ''' </summary>
    Private Sub menuDelete_Click(sender As Object, e As EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this Entry?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
                MoveToRestoreBin()
                NewEntry()
                MsgBox("Entry cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps the rows and only sets Present to 0, which FrAcNumDisplayer later uses to
    ''' disable editing.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim cn As SqlConnection
        Dim cmd As SqlCommand

        cn = New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        cmd = cn.CreateCommand
        cmd.CommandText = "UPDATE SALESORDER SET Present=0 WHERE SONumber LIKE @SONum"
        cmd.Parameters.AddWithValue("@SONum", SONum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Allows digits (codes 48 to 57), Backspace, and one decimal point (code 46). The point is
    ''' refused if the text already contains one, for example when typing "." into "12.5". Enter
    ''' moves focus to cmbSearch.
    ''' </summary>
    Private Sub txtDiscAllPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        Dim i, j As Integer

        If e.KeyChar = Chr(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(Keys.Back) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                j = Len(txtDiscAllPercent.Text)
                For i = 1 To j
                    If Mid(txtDiscAllPercent.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the discount on every change, so a cleared percentage gives a discount of 0.
    ''' </summary>
    Private Sub txtDiscAllPercent_TextChanged(sender As Object, e As EventArgs) Handles txtDiscAllPercent.TextChanged
        DiscPercentCalc()
    End Sub

    ''' <summary>
    ''' Computes the discount as base × percent / 100. The base is footer cell 17 (the full amount)
    ''' when the VAT method is Inclusive, and cell 12 (the amount before tax) otherwise. For
    ''' example, cell 12 = "1,000.00" and 5 percent give 50, formatted to SRD decimals.
    ''' </summary>
    Private Sub DiscPercentCalc()
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        Else
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        End If
    End Sub

End Class
