' Saves edits to a saved return-purchase bill, clears the form for a new one, and loads a saved
' bill into the form. FrAcNumDisplayer copies FrAcNum into PRNum, marks the bill's row as open,
' and fills the header controls, the dgbill item grid and the footer totals. updater later writes
' the form back to the row that PRNum names and replaces its item rows. When the bill's Present
' flag is set, updater also applies the stock changes held in dgAdd and dgDeduct, all in one
' transaction. NewEntry resets the controls, the grids, rwCnt and updt (0 for a new entry, 1 after
' a load).
Imports System.Data.SqlClient
Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs five steps in order on one transaction: update the header, delete the old item lines,
    ''' insert the grid lines, read Present, then adjust stock. Any failure undoes all of them.
    ''' </summary>
    Private Sub updater()
        'A function to update the bill entry 

        Dim consl As New SqlConnection
        Dim x As Integer
        Dim present As Boolean = False
        consl.ConnectionString = "Server=(" & ServerName & _
     ");Data Source=" & ServerName & _
    "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        consl.Open()
        Dim cmd As SqlCommand
        cmd = consl.CreateCommand
        ' The transaction is started before the Try block, and every command on this connection
        ' has to carry it. Without cmd.Transaction, SqlClient rejects the command while the
        ' transaction is pending.
        Dim trans As SqlTransaction = consl.BeginTransaction()
        cmd.Transaction = trans
        Try

        ' Numeric fields are built into the text with Val after the thousands separators are
        ' removed, so "1,234.50" becomes 1234.5. Text that is not a number gives 0.
        cmd.CommandText = "UPDATE RETURNPURCHASE SET " & _
            "BillTime=@BillTime, " & _
            "Name=@Name, " & _
            "TIN=@TIN, " & _
            "ContactNumber=@ContactNumber, " & _
            "Address=@Address, " & _
            "Area=@Area, " & _
            "DiscountTotal=" & Val(footer.Rows(0).Cells(10).Value.Trim.Replace(",", "")) & ", " & _
            "VAT=" & Val(footer.Rows(0).Cells(13).Value.Replace(",", "")) & ", " & _
            "Discount=" & Val(txtDiscAll.Text.Trim.Replace(",", "")) & ", " & _
            "Total=" & Val(lblGrdTotal.Text.Replace(",", "")) & ", " & _
            "RoundOff=" & Val(txtRoundOff.Text.Trim.Replace(",", "")) & ", " & _
            "AmountPaid=" & Val(txtAmountPaid.Text.Trim.Replace(",", "")) & ", " & _
            "BankPaid=" & Val(txtBankPaid.Text.Trim.Replace(",", "")) & ", " & _
            "BankNote=@BankNote, " & _
            "Topic=@Topic, " & _
            "RefNumber=@RefNumber, " & _
            "InterState=" & Val(chkInterState.Checked) & ", " & _
            "URD=" & Val(chkURD.Checked) & ", " & _
            "POS=@POS " & _
            "WHERE ReturnPurchaseNumber LIKE @PRNum"
        ' The one command object is reused for every statement, so its parameters are cleared each
        ' time; parameters left over from the last statement would clash with the new names.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@BillTime", dtDate.Value)
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        cmd.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        cmd.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        cmd.Parameters.AddWithValue("@RefNumber", txtBillNumber.Text.Trim)
        cmd.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        cmd.Parameters.AddWithValue("@PRNum", PRNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Item lines are replaced, not merged. Deleting first means lines removed from the grid
        ' also leave the table, and an edited line is not stored twice.
        cmd.CommandText = "DELETE FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber LIKE @PRNum"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PRNum", PRNum)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        'Inserting the items
        For x = 0 To dgbill.RowCount - 1
            With dgbill.Rows(x)
                If Not IsNothing(dgbill.Rows(x).Cells(0).Value) Then
                    ' Cell 11, the value before tax, is not stored. FrAcNumDisplayer rebuilds it
                    ' as Amount minus Cess minus VAT when it loads the bill.
                    cmd.CommandText = "INSERT INTO RETURNPURCHASEITEMS(" & _
                        "ReturnPurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,DiscountPercent," & _
                        "Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus) VALUES" & _
                        "(@PRNum,@ItemCode,@Category,@ItemSpec,@Batch,@HSN," & Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) & _
                        ",@Unit," & Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(9).Value.ToString.Trim.Replace(",", "")) & _
                        "," & Val(.Cells(10).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(15).Value.ToString.Trim.Replace(",", "")) & "," & Val(.Cells(16).Value.ToString.Trim.Replace(",", "")) & "," & _
                        Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) & ",@PStatus)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@PRNum", PRNum)
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    cmd.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    cmd.Parameters.AddWithValue("@PStatus", .Cells(18).Value.ToString.Trim)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            End With
        Next
        'Read the flag present to check an entry is present or deleted
        cmd.CommandText = "SELECT Present FROM RETURNPURCHASE WHERE ReturnPurchaseNumber LIKE @PRNum"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PRNum", PRNum)
        ' Present is read inside the same transaction, so it sees the header update made just
        ' above.
        Dim Reader2 As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If Reader2.Read Then
            ' If no row matches, present stays False and no stock is changed.
            present = Reader2.Item("Present")
        End If
        ' The reader must be closed before the next command on this connection, because the
        ' connection holds only one open reader.
        Reader2.Close()
        ' Only a bill marked Present has its stock adjusted. Each dgAdd row takes its quantity
        ' (cell 2) off the stock of its item code and batch (cells 0 and 1), and each dgDeduct row
        ' adds its quantity back.
        If present = True Then
            'Reverse the changes of the present entry
            For x = 0 To dgAdd.Rows.Count - 1
                If dgAdd.Rows.Item(x).Cells(0).Value.ToString.Trim <> "" Then
                    ' For example, a dgAdd row with quantity "1,500" runs Stock=Stock-1500 for
                    ' that item code and batch.
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock-" & Val(dgAdd.Rows.Item(x).Cells(2).Value.ToString.Trim.Replace(",", "")) & _
                        " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ItemCode", dgAdd.Rows.Item(x).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgAdd.Rows.Item(x).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next


            For x = 0 To dgDeduct.Rows.Count - 1
                If dgDeduct.Rows.Item(x).Cells(0).Value.ToString.Trim <> "" Then
                    cmd.CommandText = "UPDATE ITEMS SET Stock=Stock+" & Val(dgDeduct.Rows.Item(x).Cells(2).Value.ToString.Replace(",", "")) & _
                        " WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows.Item(x).Cells(0).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", dgDeduct.Rows.Item(x).Cells(1).Value.ToString)
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                End If
            Next
        End If

            ' Commit happens only after every update, delete, insert and stock change has
            ' succeeded.
            trans.Commit()
        Catch
            ' Rollback undoes the header update and the item lines along with the stock changes,
            ' so the bill and the stock stay in step. Throw then passes the original error to the
            ' caller.
            trans.Rollback()
            Throw
        Finally
            ' The connection is closed whether the save is committed or rolled back.
            consl.Close()
        End Try

    End Sub
    Private Sub menuRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRe.Click
        'A function to make a new entry by deleting the existing details on the controls


        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", vbYesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()

        End If
    End Sub
    Private Sub NewEntry()
        CloseFlag()

        ' MaxDate is moved to today before Value is set. A loaded bill may have left MaxDate on 31
        ' March of an earlier year, and setting Value above MaxDate would throw.
        dtDate.MaxDate = Today
        dtDate.Value = Today

        ' This widens the lower bound again, dropping the financial-year limit that a loaded bill
        ' set.
        dtDate.MinDate = #1/1/2000#


        ' Delete is turned off because a new entry has no saved row yet.
        menuDelete.Enabled = False
        menuPSave.Enabled = True

        lblBillType.Visible = False
        lblbillno.Visible = False


        chkAutoAmount.Checked = boolAutoAmount


        ' The quantity total uses QtyDecimal places, so QtyDecimal 3 gives "0.000". The money
        ' cells are reset to "0.00".
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(10).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00"
        footer.Rows(0).Cells(13).Value = "0.00"
        footer.Rows(0).Cells(15).Value = "0.00"
        footer.Rows(0).Cells(16).Value = "0.00"
        lblTotal.Text = "0.00"
        lblGrdTotal.Text = "0.00"
        txtBankPaid.Text = "0.00"
        ' updt 0 marks the form as holding a new entry; FrAcNumDisplayer sets it to 1.
        updt = 0

        dgbill.Rows.Clear()
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        ' rwCnt is the running line count, and the serial numbers of loaded rows start from it.
        rwCnt = 0


        dtDate.Value = Today
        cmbTopic.Text = ""

        cmbname.Text = ""

        txtBillNumber.Text = ""
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        txtNr.Text = ""

        ' Focus goes to the search box, the description box or the name box, depending on the text
        ' of cmbBillMode.
        If cmbBillMode.Text = "Fast" Then

            cmbSearch.Focus()

        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()

        Else
            cmbname.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Loads the bill numbered FrAcNum. If the bill is already open elsewhere, it closes the form
    ''' instead. If no row matches, the controls are left as they are.
    ''' </summary>
    Private Sub FrAcNumDisplayer()
        'A function to retrieve the saved entry info from the tb RETURNPURCHASE to its respective field of the selected entry number 

        Dim amntP, bnkP As Double
        Dim consl, consl2 As New SqlConnection
        ' PRNum is copied here so that updater later writes to the same bill.
        PRNum = FrAcNum
        consl.ConnectionString = "Server=(" & ServerName & _
        ");Data Source=" & ServerName & _
       "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        consl.Open()
        Dim cmd, cmd2 As SqlCommand
        cmd = consl.CreateCommand()
        cmd.CommandText = "SELECT * FROM RETURNPURCHASE WHERE ReturnPurchaseNumber LIKE @PRNum"
        cmd.Parameters.AddWithValue("@PRNum", PRNum)
        Dim Reader As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If Reader.Read Then
            'A check to find the entry is already open in another instace
            If Reader.Item("OpenFlag") = True Then
                MsgBox("The Entry is already open in another Intance or System.", vbInformation, "Open entry")
                Reader.Close()
                consl.Close()
                PRNum = ""
                Me.Close()
                Exit Sub
            End If

            'Change the openFlag 
            consl2.ConnectionString = "Server=(" & ServerName & _
          ");Data Source=" & ServerName & _
         "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            consl2.Open()
            cmd2 = consl2.CreateCommand()
            ' Setting OpenFlag makes other instances refuse this bill while it is being edited
            ' here.
            cmd2.CommandText = "UPDATE RETURNPURCHASE SET OpenFlag=1 WHERE ReturnPurchaseNumber LIKE @PRNum"
            cmd2.Parameters.AddWithValue("@PRNum", PRNum)
            cmd2.ExecuteNonQuery()
            cmd2.Dispose()
            consl2.Close()
            'END OF THE CHANGE

            'Clearing the data in the datagridviews which maintain number of stocks for each item 
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
            updt = 1
            menuDelete.Enabled = True

            ' Shows the last 8 characters of PRNum; a shorter number is shown whole.
            lblbillno.Text = Microsoft.VisualBasic.Right(PRNum, 8)
            ' The date picker is limited to the bill's financial year, 1 April to 31 March. A bill
            ' of 15 February 2023 gives 1 April 2022 to 31 March 2023; a bill of 10 June 2023
            ' gives 1 April 2023 to 31 March 2024.
            If Date.Parse(Reader.Item("BillTime")).Month < 4 Then
                dtDate.MinDate = "01 April " & Date.Parse(Reader.Item("BillTime")).AddYears(-1).Year
            Else
                dtDate.MinDate = "01 April " & Date.Parse(Reader.Item("BillTime")).Year
            End If
            If Date.Parse(Reader.Item("BillTime")).Month >= 4 Then

                dtDate.MaxDate = "31 March " & Date.Parse(Reader.Item("BillTime")).AddYears(1).Year
            Else

                dtDate.MaxDate = "31 March " & Date.Parse(Reader.Item("BillTime")).Year
            End If
            ' The upper bound is cut back to today, so a bill from the current year cannot be
            ' moved to a future date.
            If dtDate.MaxDate > Today Then
                dtDate.MaxDate = Today
            End If

            ' The value is set only after both bounds, so the stored date falls inside them.
            dtDate.Value = Date.Parse(Reader.Item("BillTime"))
            dtDate.Checked = False
            lblBillType.Visible = True
            lblbillno.Visible = True
            'If a bill is present in the ReturnPurchase it retrieve the data and ReturnPurchaseItems its respective controls
            cmbname.Text = Reader.Item("Name").ToString
            txtcontact.Text = Reader.Item("ContactNumber").ToString
            txtTIN.Text = Reader.Item("TIN").ToString
            txtBillNumber.Text = Reader.Item("RefNumber").ToString
            txtadd.Text = Reader.Item("Address").ToString

            cmbArea.Text = Reader.Item("Area")
            chkURD.Checked = Reader.Item("URD")
            If Reader.Item("InterState") = True Then
                chkInterState.Checked = True
            Else
                chkIntraState.Checked = True
            End If


            ' Present controls Save and Delete. When it is false, both are turned off, overriding
            ' the enable above.
            Dim idx As Boolean = Reader.Item("Present")
            menuPSave.Enabled = idx
            menuDelete.Enabled = idx

            Dim qtytot, ratetot, disctot, vattot, cesstot, amttot As Double
            qtytot = 0.0
            ratetot = 0.0
            disctot = 0.0
            vattot = 0.0
            cesstot = 0.0
            amttot = 0.0
            ' Money is formatted to PRD decimal places.
            txtDiscAll.Text = FormatNumber(Reader.Item("Discount"), PRD)
            txtRoundOff.Text = FormatNumber(Reader.Item("RoundOff"), PRD)
            ' The paid amounts are kept in locals because the reader closes before the item query;
            ' they are written to the form after the totals.
            amntP = Reader.Item("AmountPaid")
            bnkP = Reader.Item("BankPaid")
            txtNr.Text = Reader.Item("BankNote")
            cmbTopic.Text = Reader.Item("Topic")
            ' The header reader must be closed before consl can run the item query.
            Reader.Close()

            cmd = consl.CreateCommand()
            cmd.CommandText = "SELECT * FROM RETURNPURCHASEITEMS WHERE ReturnPurchaseNumber LIKE @PRNum"
            cmd.Parameters.AddWithValue("@PRNum", PRNum)
            Reader = cmd.ExecuteReader
            cmd.Dispose()
            dgbill.Rows.Clear()


            While Reader.Read

                ' Each line gets the serial number rwCnt + 1. Cell 11 is rebuilt as Amount minus
                ' Cess minus VAT, so Amount 118 with VAT 18 and Cess 0 gives 100.
                dgbill.Rows.Add(rwCnt + 1, Reader.Item("ItemCode").ToString, Reader.Item("Category").ToString, Reader.Item("ItemSpec").ToString, Reader.Item("Batch").ToString, Reader.Item("HSN").ToString, FormatNumber(Reader.Item("Qty"), QtyDecimal), Reader.Item("Unit").ToString, FormatNumber(Reader.Item("Rate"), PRD), FormatNumber((Reader.Item("DiscountPercent")), 2), FormatNumber(Reader.Item("Discount"), PRD), FormatNumber((Reader.Item("Amount") - Reader.Item("Cess") - Reader.Item("VAT")), PRD), FormatNumber((Reader.Item("VATPercent")), 2), FormatNumber(Reader.Item("VAT"), PRD), FormatNumber((Reader.Item("CessPercent")), 2), FormatNumber(Reader.Item("Cess"), PRD), FormatNumber((Reader.Item("Amount")), PRD), Reader.Item("UnitValue"), Reader.Item("PStatus"))


                qtytot = qtytot + Reader.Item("Qty")
                ' The rate total is the sum of rate times quantity, so lines of 3 at 10 and 1 at 5
                ' give 35.
                ratetot = ratetot + (Reader.Item("Rate") * Reader.Item("Qty"))
                disctot = disctot + Reader.Item("Discount")
                vattot = vattot + Reader.Item("VAT")
                cesstot = cesstot + Reader.Item("Cess")
                amttot = amttot + Reader.Item("Amount")
                rwCnt = rwCnt + 1
            End While

            ' Each footer cell holds the total of the grid column in the same position.
            footer.Rows(0).Cells(6).Value = FormatNumber(qtytot, QtyDecimal)
            footer.Rows(0).Cells(8).Value = FormatNumber(ratetot, PRD)
            footer.Rows(0).Cells(10).Value = FormatNumber(disctot, PRD)
            footer.Rows(0).Cells(11).Value = FormatNumber(amttot - cesstot - vattot, PRD)
            footer.Rows(0).Cells(13).Value = FormatNumber(vattot, PRD)
            footer.Rows(0).Cells(15).Value = FormatNumber(cesstot, PRD)
            footer.Rows(0).Cells(16).Value = FormatNumber(amttot, PRD)

            lblTotal.Text = FormatNumber(amttot, PRD)
            txtAmountPaid.Text = FormatNumber(amntP, PRD)
            txtBankPaid.Text = FormatNumber(bnkP, PRD)
            Reader.Close()

            cmbSearch.Focus()


        End If
        ' This is reached whether or not a row was found, so the connection is closed on both
        ' paths.
        Reader.Close()
        consl.Close()
    End Sub
End Class
