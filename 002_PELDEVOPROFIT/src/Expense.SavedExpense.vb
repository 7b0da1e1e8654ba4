' Loads a saved expense entry into the form for editing, claims it by setting its OpenFlag in the
' database, and lets the user cancel it or work out a bill-wide discount. FrAcNumDisplayer reads
' the EXPENSE header row for FrAcNum. If another instance already holds the entry, it closes the
' form. Otherwise it fills the header fields, limits the date picker to the bill's April–March
' year, loads the EXPENSEITEMS rows into the grid and totals them into the footer. Cancelling
' depends on ExpNum having been set by that load, and the discount-percent box recomputes from the
' footer's amount total.
Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    Private Sub FrAcNumDisplayer()
        Dim cnxAcNum As New SqlClient.SqlConnection
        Dim cnxItemsAcNum As New SqlClient.SqlConnection
        Dim PurSaleAcNumCmd As SqlClient.SqlCommand
        Dim PurSaleAcNumRd As SqlClient.SqlDataReader
        Dim cmd As SqlClient.SqlCommand
        Dim PresentFlag As Boolean

        Dim Qty, BasicTotal, Disc, Amount, VAT, CashFlow, BankFlow As Double

        ' ExpNum is form-level state that MoveToRestoreBin later reads, so setting it here ties a
        ' later cancel to this same entry.
        ExpNum = FrAcNum
        cnxAcNum.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cnxAcNum.Open()
        PurSaleAcNumCmd = cnxAcNum.CreateCommand
        ' LIKE without wildcard characters matches like equality, but a % or _ inside ExpNum would
        ' widen the match.
        PurSaleAcNumCmd.CommandText = "SELECT * FROM EXPENSE WHERE ExpNumber LIKE @ExpNum"
        PurSaleAcNumCmd.Parameters.AddWithValue("@ExpNum", ExpNum)
        PurSaleAcNumRd = PurSaleAcNumCmd.ExecuteReader

        PurSaleAcNumCmd.Dispose()

        ' When no header row matches, the form is left unchanged and control falls through to the
        ' closes at the end.
        If PurSaleAcNumRd.Read Then
            ' A set OpenFlag means the entry is held elsewhere, so ExpNum is cleared and the form
            ' closes without loading anything.
            If PurSaleAcNumRd("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", MsgBoxStyle.Information, "Open entry")
                ExpNum = ""
                PurSaleAcNumRd.Close()
                cnxAcNum.Close()
                Me.Close()
                Exit Sub
            Else
                ' A second connection is used because cnxAcNum still has an open reader, and a
                ' plain SqlConnection cannot run another command while that reader is open.
                cnxItemsAcNum.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
                cnxItemsAcNum.Open()
                cmd = cnxItemsAcNum.CreateCommand
                cmd.CommandText = "UPDATE EXPENSE SET OpenFlag=1 WHERE ExpNumber LIKE @ExpNum"
                cmd.Parameters.AddWithValue("@ExpNum", ExpNum)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cnxItemsAcNum.Close()

                updt = 1
                menuDelete.Enabled = True

                ' Only the last 8 characters of the entry number are shown as the bill number.
                lblbillno.Text = Microsoft.VisualBasic.Right(ExpNum, 8)

                ' The picker is held to the financial year of the bill's date. A bill in February
                ' of year Y gives 1 April of Y-1 to 31 March of Y. A bill in June of Y gives 1
                ' April of Y to 31 March of Y+1.
                If DateTime.Parse(PurSaleAcNumRd("BillTime")).Month < 4 Then
                    dtDate.MinDate = "01 April " & DateTime.Parse(PurSaleAcNumRd("BillTime")).AddYears(-1).Year
                Else
                    dtDate.MinDate = "01 April " & DateTime.Parse(PurSaleAcNumRd("BillTime")).Year
                End If

                If DateTime.Parse(PurSaleAcNumRd("BillTime")).Month >= 4 Then
                    dtDate.MaxDate = "31 March " & DateTime.Parse(PurSaleAcNumRd("BillTime")).AddYears(1).Year
                Else
                    dtDate.MaxDate = "31 March " & DateTime.Parse(PurSaleAcNumRd("BillTime")).Year
                End If

                ' Capping at today keeps future dates out of reach within the current year.
                If dtDate.MaxDate > Today Then dtDate.MaxDate = Today

                ' Pushing the maximum to 23:59:59 keeps times later on that last day inside the
                ' range; the string converts back to a date on assignment.
                dtDate.MaxDate = dtDate.MaxDate.ToString("dd MMMM yyyy 23:59:59")

                ' The value is set only after the range is fixed, because a DateTimePicker rejects
                ' values outside MinDate and MaxDate.
                dtDate.Value = DateTime.Parse(PurSaleAcNumRd("BillTime"))
                dtDate.Checked = False

                lblBillType.Visible = True

                lblbillno.Visible = True

                cmbname.Text = PurSaleAcNumRd("Name").ToString

                txtcontact.Text = PurSaleAcNumRd("ContactNumber").ToString

                txtTIN.Text = PurSaleAcNumRd("TIN").ToString

                cmbPOS.Text = PurSaleAcNumRd("POS")
                txtBillNumber.Text = PurSaleAcNumRd("RefNumber")

                txtadd.Text = PurSaleAcNumRd("Address").ToString

                cmbArea.Text = PurSaleAcNumRd("Area").ToString

                chkURD.Checked = PurSaleAcNumRd("URD")

                ' Only one of the two state boxes is ticked, depending on the stored InterState
                ' value.
                If PurSaleAcNumRd("InterState") = True Then
                    chkInterState.Checked = True
                Else
                    chkIntraState.Checked = True
                End If

                ' A cancelled entry (Present false) disables save, export and delete, overriding
                ' the delete enabling done above.
                PresentFlag = PurSaleAcNumRd("Present")
                menuPSave.Enabled = PresentFlag
                menuExport.Enabled = PresentFlag
                menuDelete.Enabled = PresentFlag

                Qty = 0
                Disc = 0
                BasicTotal = 0
                VAT = 0
                Amount = 0

                txtRoundOff.Text = FormatNumber(PurSaleAcNumRd("RoundOff"), 2)

                CashFlow = PurSaleAcNumRd("AmountPaid")
                BankFlow = PurSaleAcNumRd("BankPaid")

                txtNr.Text = PurSaleAcNumRd("BankNote")

                ' The header reader must be closed before cnxAcNum can run the items query.
                PurSaleAcNumRd.Close()

                PurSaleAcNumCmd = cnxAcNum.CreateCommand
                PurSaleAcNumCmd.CommandText = "SELECT * FROM EXPENSEITEMS WHERE ExpNumber LIKE @ExpNum"
                PurSaleAcNumCmd.Parameters.AddWithValue("@ExpNum", ExpNum)
                PurSaleAcNumRd = PurSaleAcNumCmd.ExecuteReader

                PurSaleAcNumCmd.Dispose()

                dgbill.Rows.Clear()

                While PurSaleAcNumRd.Read
                    ' The row number comes from the form-level rwCnt, which is not reset here, so
                    ' numbering continues from its current value. The taxable column is Amount
                    ' minus VAT, so for Amount 118 and VAT 18 it shows 100.00.
                    dgbill.Rows.Add(rwCnt + 1, PurSaleAcNumRd("Category").ToString, PurSaleAcNumRd("ItemSpec").ToString, "", FormatNumber(PurSaleAcNumRd("Qty"), QtyDecimal), PurSaleAcNumRd("Unit").ToString, FormatNumber(PurSaleAcNumRd("Rate"), 2), FormatNumber(PurSaleAcNumRd("DiscountPercent"), 2), FormatNumber(PurSaleAcNumRd("Discount"), 2), FormatNumber(PurSaleAcNumRd("Amount") - PurSaleAcNumRd("VAT"), 2), FormatNumber(PurSaleAcNumRd("VATPercent"), 2), FormatNumber(PurSaleAcNumRd("VAT"), 2), FormatNumber(PurSaleAcNumRd("Amount"), 2))
                    Qty = Qty + PurSaleAcNumRd("Qty")
                    ' BasicTotal sums rate times quantity before discount, so it can differ from
                    ' the sum of the taxable column.
                    BasicTotal = BasicTotal + PurSaleAcNumRd("Rate") * PurSaleAcNumRd("Qty")
                    Disc = Disc + PurSaleAcNumRd("Discount")
                    VAT = VAT + PurSaleAcNumRd("VAT")
                    Amount = Amount + PurSaleAcNumRd("Amount")

                    rwCnt = rwCnt + 1
                End While

                ' Footer cell indexes line up with the grid columns: 4 quantity, 6 gross, 8
                ' discount, 9 taxable, 11 VAT and 12 amount.
                footer.Rows(0).Cells(4).Value = FormatNumber(Qty, QtyDecimal)
                footer.Rows(0).Cells(6).Value = FormatNumber(BasicTotal, 2)
                footer.Rows(0).Cells(8).Value = FormatNumber(Disc, 2)
                footer.Rows(0).Cells(9).Value = FormatNumber(Amount - VAT, 2)
                footer.Rows(0).Cells(11).Value = FormatNumber(VAT, 2)
                footer.Rows(0).Cells(12).Value = FormatNumber(Amount, 2)


                lblTotal.Text = FormatNumber(Amount, 2)

                txtAmountPaid.Text = FormatNumber(CashFlow, 2)
                txtBankPaid.Text = FormatNumber(BankFlow, 2)

                PurSaleAcNumRd.Close()
                cmbSearch.Focus()
            End If
        End If

        ' Both the not-found path and the loaded path end here, closing the reader and then the
        ' connection.
        PurSaleAcNumRd.Close()

        cnxAcNum.Close()
    End Sub

    Private Sub menuDelete_Click(sender As System.Object, e As System.EventArgs) Handles menuDelete.Click
        ' The handler returns early when delete is disabled, as it is for an entry that is no
        ' longer present.
        If menuDelete.Enabled = False Then Exit Sub
        If MsgBox("Are you sure want to cancel this Entry?", MsgBoxStyle.YesNo, "Cancel Confirmation") = MsgBoxResult.Yes Then
            ' The entry is marked not present first, while ExpNum still names the loaded entry,
            ' and only then does NewEntry run.
            MoveToRestoreBin()
            NewEntry()
            MsgBox("Entry cancelled successfully.", MsgBoxStyle.Information, "Cancelled")
        End If
    End Sub

    Private Sub MoveToRestoreBin()
        Dim cnxDel As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        cnxDel.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        cnxDel.Open()
        cmd = cnxDel.CreateCommand
        ' Only the header's Present flag is cleared; the row and its EXPENSEITEMS lines stay in
        ' the database.
        cmd.CommandText = "UPDATE EXPENSE SET Present=0 WHERE ExpNumber LIKE @ExpNum"
        cmd.Parameters.AddWithValue("@ExpNum", ExpNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cnxDel.Close()
    End Sub

    Private Sub txtDiscAllPercent_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        Dim j As Integer
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            ' Digits, the decimal point and backspace pass; any other key is swallowed with a
            ' beep.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                Else
                    ' A second decimal point is refused by scanning the current text for an
                    ' existing one.
                    If Asc(e.KeyChar) = 46 Then
                        For j = 1 To Len(txtDiscAllPercent.Text)
                            If Mid(txtDiscAllPercent.Text, j, 1) = "." Then
                                e.Handled = True
                                Beep()
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtDiscAllPercent_TextChanged(sender As Object, e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        ' The discount is recomputed on every text change, including changes made from code.
        DiscPercentCalc()
    End Sub

    Private Sub DiscPercentCalc()
        Dim DiscPercentAmount As Double
        If cmbVATMethod.Text = "Inclusive" Then
            ' Commas are stripped because Val stops at the first non-numeric character, so
            ' "1,250.00" would otherwise read as 1. A total of "1,250.00" at 10 percent gives
            ' 125.00.
            DiscPercentAmount = Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100
            txtDiscAll.Text = FormatNumber(DiscPercentAmount, 2)
        Else
            DiscPercentAmount = Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100
            txtDiscAll.Text = FormatNumber(DiscPercentAmount, 2)
        End If

    End Sub

End Class
