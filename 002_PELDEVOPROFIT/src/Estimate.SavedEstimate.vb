' Loads a saved estimate into the form, writes edits back to the database, soft-deletes it, and
' handles the overall discount-percent box. FrAcNumDisplayer copies FrAcNum into EstNum, sets the
' row's OpenFlag, and fills the header controls and date limits. It then loads the item rows into
' dgbill and sums them into footer row 0. updater reads those same controls and footer cells back,
' keyed on EstNum. MoveToRestoreBin clears Present, which the loader later uses to disable saving,
' export and delete.
Imports System.Data.SqlClient
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the open estimate in two stages. The header UPDATE runs before the transaction begins,
    ''' so a rollback of the item rows does not undo the header change.
    ''' </summary>
    Private Sub updater()
        ''Update and Save
        Dim cn As New SqlConnection()
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()
        cmd.CommandText = "UPDATE ESTIMATE SET BillTime=@BillTime, Name=@Name, ContactNumber=@ContactNumber, TIN=@TIN, Reference=@Reference, Address=@Address, Area=@Area, DiscountTotal=@DiscountTotal, VAT=@VAT, Discount=@Discount, Total=@Total, RoundOff=@RoundOff, InterState=@InterState, POS=@POS WHERE EstNumber LIKE @EstNum"
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@Reference", cmbdc.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        ' Footer row 0 holds the column totals that FrAcNumDisplayer writes. Commas are stripped
        ' because FormatNumber inserts group separators and Val stops at the first comma:
        ' Val("1,234.50") gives 1, while Val("1234.50") gives 1234.5.
        cmd.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(14).Value.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        cmd.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        cmd.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        ' A null EstNum is sent as an empty string, because AddWithValue cannot take Nothing as a
        ' value.
        cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cmd.Parameters.Clear()
        ' The delete and the re-inserts share one transaction, so the item list is either fully
        ' replaced or left as it was.
        Dim tr As SqlTransaction = cn.BeginTransaction()
        cmd.Transaction = tr
        Try
        ' Every stored item for this estimate is removed and the grid is written out again, so
        ' rows removed or edited in the grid are reflected without matching old rows one by one.
        cmd.CommandText = "DELETE FROM ESTIMATEITEMS WHERE EstNumber LIKE @EstNum"
        cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        For i As Integer = 0 To dgbill.RowCount - 1
            ' Rows with no value in cell 0, the serial-number column, are skipped, such as the
            ' grid's blank entry row.
            If IsNothing(dgbill.Rows(i).Cells(0).Value) = False Then
                With dgbill.Rows(i)
                    ' The same command object is reused for every row, so the parameters must be
                    ' cleared first or duplicate parameter names would pile up.
                    cmd.Parameters.Clear()
                    ' Grid cell 12, the net amount, is not stored. The loader rebuilds it as
                    ' Amount - Cess - VAT.
                    cmd.CommandText = "INSERT INTO ESTIMATEITEMS(EstNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,ProductAmount,PStatus) VALUES(@EstNum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@Rate,@MRP,@DiscountPercent,@Discount,@VATPercent,@VAT,@CessPercent,@Cess,@Amount,@UnitValue,@ProductAmount,@PStatus)"
                    cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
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
                    cmd.Parameters.AddWithValue("@VATPercent", Val(.Cells(13).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@VAT", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@CessPercent", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Cess", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@Amount", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@UnitValue", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@ProductAmount", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(20).Value.ToString.Trim)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End With
            End If
        Next
        tr.Commit()
        Catch
            tr.Rollback()
            cn.Close()
            Throw
        End Try
        cn.Close()
    End Sub
    ''' <summary>
    ''' Loads estimate FrAcNum into the form. EstNum is set first because every query here, and
    ''' later updater and MoveToRestoreBin, key on it. If no header row matches, the form is left
    ''' unchanged.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        Dim cn As New SqlConnection()
        Dim cn2 As New SqlConnection()
        EstNum = FrAcNum
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()
        cmd.CommandText = "SELECT * FROM ESTIMATE WHERE EstNumber LIKE @EstNum"
        cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader()
        cmd.Dispose()
        If dr.Read Then
            ' OpenFlag acts as a lock shared across instances. If it is already set, EstNum is
            ' cleared and the form closes without loading anything.
            If dr("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                EstNum = ""
                dr.Close()
                cn.Close()
                Me.Close()
                Exit Sub
            End If
            ' A second connection is used for the flag update because the reader still holds cn
            ' open. A connection cannot run another command while a reader is active unless
            ' multiple active result sets are enabled.
            cn2.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            cn2.Open()
            Dim cmd2 As SqlCommand = cn2.CreateCommand()
            cmd2.CommandText = "UPDATE ESTIMATE SET OpenFlag=1 WHERE EstNumber LIKE @EstNum"
            cmd2.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
            cmd2.ExecuteNonQuery()
            cmd2.Dispose()
            cn2.Close()
            updt = 1
            menuDelete.Enabled = True
            strPrefix = dr("Prefix").ToString
            ' The label shows the prefix plus the last 8 characters of EstNum. For example, prefix
            ' "EST" with a number ending "00000042" displays "EST00000042".
            lblbillno.Text = strPrefix & Microsoft.VisualBasic.Right(EstNum, 8)
            ' The date picker is limited to the April–March year that contains the bill date. A
            ' bill dated 15 Feb 2023 (month 2) gives 01 April 2022 to 31 March 2023. One dated 10
            ' Jun 2023 gives 01 April 2023 to 31 March 2024.
            If DateTime.Parse(dr("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & DateTime.Parse(dr("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & DateTime.Parse(dr("BillTime")).Year
            End If
            If DateTime.Parse(dr("BillTime")).Month >= 4 Then
                dtDate.MaxDate = "31 March " & DateTime.Parse(dr("BillTime")).AddYears(1).Year
            Else
                dtDate.MaxDate = "31 March " & DateTime.Parse(dr("BillTime")).Year
            End If
            ' The upper limit is capped at today, so the date cannot move into the future.
            If dtDate.MaxDate > Today Then
                dtDate.MaxDate = Today
            End If
            ' MaxDate is pushed to 23:59:59 of that day, so a time later than midnight on the last
            ' allowed day is still accepted.
            dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")
            dtDate.Value = DateTime.Parse(dr("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True
            cmbname.Text = dr("Name").ToString
            txtcontact.Text = dr("ContactNumber").ToString
            txtTIN.Text = dr("TIN").ToString
            cmbdc.Text = dr("Reference").ToString
            txtadd.Text = dr("Address").ToString
            cmbArea.Text = dr("Area").ToString
            If dr("InterState") = True Then
                chkInterState.Checked = True
            Else
                chkIntraState.Checked = True
            End If
            ' When Present is false (after MoveToRestoreBin), save, export and delete are
            ' disabled. This overrides the delete enabling done earlier.
            Dim boo As Boolean = dr("Present")
            menuPSave.Enabled = boo
            menuExport.Enabled = boo
            menuDelete.Enabled = boo
            Dim Tot As Double = 0
            Dim TotRate As Double = 0
            Dim TotDisc As Double = 0
            Dim TotVAT As Double = 0
            Dim TotCess As Double = 0
            Dim TotAmt As Double = 0
            Dim TotProductAmt As Double = 0
            ' Discount and RoundOff are read before the header reader is closed, because cn is
            ' reused next for the item query.
            txtDiscAll.Text = FormatNumber(dr("Discount"), SRD)
            txtRoundOff.Text = FormatNumber(dr("RoundOff"), SRD)
            dr.Close()
            cmd = cn.CreateCommand()
            cmd.CommandText = "SELECT * FROM ESTIMATEITEMS WHERE EstNumber LIKE @EstNum"
            cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
            dr = cmd.ExecuteReader()
            cmd.Dispose()
            dgbill.Rows.Clear()
            While dr.Read
                ' Cell 12 is derived rather than stored. An Amount of 118 with VAT 18 and Cess 0
                ' shows 100. Qty uses QtyDecimal, the discount percent uses 2 decimals, and the
                ' money columns use SRD.
                dgbill.Rows.Add(rwCnt + 1, dr("ItemCode").ToString, dr("Category").ToString, dr("ItemSpec").ToString, dr("Batch").ToString, dr("HSN").ToString, FormatNumber(dr("Qty"), QtyDecimal), dr("Unit").ToString, FormatNumber(dr("Rate"), SRD), FormatNumber(dr("MRP"), SRD), FormatNumber(dr("DiscountPercent"), 2), FormatNumber(dr("Discount"), SRD), FormatNumber(dr("Amount") - dr("Cess") - dr("VAT"), SRD), FormatNumber(dr("VATPercent"), SRD), FormatNumber(dr("VAT"), SRD), FormatNumber(dr("CessPercent"), SRD), FormatNumber(dr("Cess"), SRD), FormatNumber(dr("Amount"), SRD), dr("UnitValue"), FormatNumber(dr("ProductAmount"), SRD), dr("PStatus"))
                With footer
                    Tot = Tot + dr("Qty")
                    ' The rate total is weighted by quantity. Items of 3 × 10 and 1 × 5 give 35.
                    TotRate = TotRate + (dr("Rate") * dr("Qty"))
                    TotDisc = TotDisc + dr("Discount")
                    TotVAT = TotVAT + dr("VAT")
                    TotCess = TotCess + dr("Cess")
                    TotAmt = TotAmt + dr("Amount")
                    TotProductAmt = TotProductAmt + dr("ProductAmount")
                End With
                ' rwCnt supplies the serial numbers and is not reset here, so numbering continues
                ' from whatever value it holds on entry.
                rwCnt = rwCnt + 1
            End While
            With footer
                .Rows(0).Cells(6).Value = FormatNumber(Tot, QtyDecimal)
                .Rows(0).Cells(8).Value = FormatNumber(TotRate, SRD)
                .Rows(0).Cells(11).Value = FormatNumber(TotDisc, SRD)
                ' The footer net column equals the sum of the rows' cell 12 values, computed as
                ' total amount minus total cess and VAT.
                .Rows(0).Cells(12).Value = FormatNumber(TotAmt - TotCess - TotVAT, SRD)
                .Rows(0).Cells(14).Value = FormatNumber(TotVAT, SRD)
                .Rows(0).Cells(16).Value = FormatNumber(TotCess, SRD)
                .Rows(0).Cells(17).Value = FormatNumber(TotAmt, SRD)
                lblTotal.Text = FormatNumber(TotAmt, SRD)
                .Rows(0).Cells(19).Value = FormatNumber(TotProductAmt, SRD)
            End With
            dr.Close()
            Me.cmbSearch.Focus()
        End If
        ' This is reached both when the estimate was found and when it was not, so the reader and
        ' connection are closed on either path.
        dr.Close()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then marks the estimate as not present and resets the form through
    ''' NewEntry.
    ''' </summary>
    Private Sub menuDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuDelete.Click
        If menuDelete.Enabled = True Then
            If MsgBox("Are you sure want to cancel this " & LCase(cmbHeader.Text.Trim) & "?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
                MoveToRestoreBin() : NewEntry()
                ' The confirmation title-cases the header text, so "ESTIMATE" becomes "Estimate
                ' cancelled successfully.". An empty header would make the Right length -1, which
                ' raises an error.
                MsgBox(UCase(Microsoft.VisualBasic.Left(cmbHeader.Text.Trim, 1)) & LCase(Microsoft.VisualBasic.Right(cmbHeader.Text.Trim, Len(cmbHeader.Text.Trim) - 1)) & " cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes softly. The header and item rows stay in the database, and only Present is cleared.
    ''' </summary>
    Private Sub MoveToRestoreBin()
        Dim cn As New SqlConnection()
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        cn.Open()
        Dim cmd As SqlCommand = cn.CreateCommand()
        cmd.CommandText = "UPDATE ESTIMATE SET Present=0 WHERE EstNumber LIKE @EstNum"
        cmd.Parameters.AddWithValue("@EstNum", If(EstNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cn.Close()
    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and at most one decimal point. Enter moves focus to the search box
    ''' instead of being typed.
    ''' </summary>
    Private Sub txtDiscAllPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> vbBack Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' A point is refused if the current text already contains one. For example, with
                ' "12.5" in the box, a further "." beeps.
                For i As Integer = 1 To Len(txtDiscAllPercent.Text)
                    If Mid(txtDiscAllPercent.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAllPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        DiscPercentCalc()
    End Sub
    ''' <summary>
    ''' Turns the percentage into an amount using a footer total. For "Inclusive", the base is the
    ''' tax-inclusive amount in cell 17. Otherwise it is the net amount in cell 12. For example, 5%
    ''' of 1,180.00 gives 59.00.
    ''' </summary>
    Private Sub DiscPercentCalc()
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber((Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", ""))) / 100, SRD)
        Else
            txtDiscAll.Text = FormatNumber((Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", ""))) / 100, SRD)
        End If
    End Sub
End Class
