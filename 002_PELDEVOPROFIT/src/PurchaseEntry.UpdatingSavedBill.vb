' Saves changes to an existing purchase bill and resets the form for a new one. updater writes the
' header fields into PURCHASE and replaces the bill's rows in PURCHASEITEMS with the rows of
' dgbill. If the stored bill's Present flag is set, it then applies the quantities in dgAdd and
' dgDeduct to ITEMS stock, with every step on one connection and transaction. NewEntry runs from
' menuRe after a Yes answer. It clears the grids, footer totals and text fields, then focuses the
' first field for the chosen bill mode.
Imports System.Data.SqlClient

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

#Region "Data Entry Variables"
    'For Viewing
    '0:Enterview 1:ModifyView 2:Modify New Entry 3:Update Modify
#End Region

#Region "Data Entry -- Purchase"

#Region "To Modify"
    ''' <summary>
    ''' Saves the open bill in Modify mode. The header is updated, every item line is deleted and
    ''' rewritten from dgbill, and stock changes are applied only when the bill is already in stock.
    ''' All of this runs in one transaction, so a failure partway leaves none of the steps saved.
    ''' </summary>
    Private Sub updater()
        Dim myConnect As New SqlConnection
        ' The connection goes to the SQLEXPRESS instance on ServerName, using the database named
        ' in DBName.
        myConnect.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"

        ' cashflaag stays False unless the Present value read later is true, so stock is left
        ' alone when no bill row is found.
        Dim cashflaag As Boolean = False
        myConnect.Open()
        Try
        Dim myCommand As SqlCommand = myConnect.CreateCommand
        ' Every command below runs under this transaction. Commit comes only after the last stock
        ' update, and Finally closes the connection whether or not Commit was reached.
        Dim myTrans As SqlTransaction = myConnect.BeginTransaction
        myCommand.Transaction = myTrans

        myCommand.CommandText = "UPDATE PURCHASE SET BillNumber=@BillNumber, BillTime=@BillTime, Name=@Name, TIN=@TIN, ContactNumber=@ContactNumber, Address=@Address, Area=@Area, DiscountTotal=@DiscountTotal, VAT=@VAT, Discount=@Discount, Total=@Total, RoundOff=@RoundOff, AmountPaid=@AmountPaid, BankPaid=@BankPaid, BankNote=@BankNote, Topic=@Topic, InterState=@InterState, URD=@URD, POS=@POS, ResaleValue=@ResaleValue, RefNum=@RefNum WHERE PurchaseNumber LIKE @PurchaseNumber"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@BillNumber", txtBillNumber.Text.Trim)
        ' The date goes as a date, not as text in the machine's locale.
        myCommand.Parameters.AddWithValue("@BillTime", dtDate.Value)
        myCommand.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        myCommand.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
        myCommand.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
        myCommand.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        myCommand.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
        ' Val stops at the first character that cannot be part of a number, so commas are removed
        ' first. "1,250.50" becomes "1250.50", giving 1250.5, whereas Val("1,250.50") would give
        ' 1. Empty text gives 0.
        myCommand.Parameters.AddWithValue("@DiscountTotal", Val(footer.Rows(0).Cells(12).Value.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@VAT", Val(footer.Rows(0).Cells(15).Value.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@Discount", Val(txtDiscAll.Text.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@Total", Val(lblGrdTotal.Text.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@RoundOff", Val(txtRoundOff.Text.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@AmountPaid", Val(txtAmountPaid.Text.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@BankPaid", Val(txtBankPaid.Text.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@BankNote", txtNr.Text.Trim)
        myCommand.Parameters.AddWithValue("@Topic", cmbTopic.Text.Trim)
        myCommand.Parameters.AddWithValue("@InterState", Val(chkInterState.Checked))
        myCommand.Parameters.AddWithValue("@URD", Val(chkURD.Checked))
        myCommand.Parameters.AddWithValue("@POS", cmbPOS.Text.Trim)
        myCommand.Parameters.AddWithValue("@ResaleValue", Val(footer.Rows(0).Cells(20).Value.Trim.Replace(",", "")))
        myCommand.Parameters.AddWithValue("@RefNum", txtRef.Text.Trim)
        ' purchasenum is used as a LIKE pattern here and in the later statements. Without % or _
        ' in it, only the equal purchase number matches.
        myCommand.Parameters.AddWithValue("@PurchaseNumber", purchasenum)

        myCommand.ExecuteNonQuery()
        myCommand.Dispose()

        ' The old lines are deleted before the grid rows are inserted. Lines removed from the grid
        ' therefore disappear, and lines that were kept are not stored twice.
        myCommand.CommandText = "DELETE FROM PURCHASEITEMS WHERE PurchaseNumber LIKE @PurchaseNumber"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
        myCommand.ExecuteNonQuery()
        myCommand.Dispose()

        Dim count As Integer
        For count = 0 To dgbill.RowCount - 1
            ' Rows whose cell 0 is Nothing, such as an empty trailing row, are skipped. Columns 13
            ' and 20 of a line are not stored, and columns 21 and 22 go in as trimmed text.
            If Not IsNothing(dgbill.Rows(count).Cells(0).Value) Then
                With dgbill.Rows(count)
                    myCommand.CommandText = "INSERT INTO PURCHASEITEMS(PurchaseNumber,ItemCode,Category,ItemSpec,Batch,HSN,Qty,Unit,Rate,SRate,MRP,DiscountPercent,Discount,VATPercent,VAT,CessPercent,Cess,Amount,UnitValue,PStatus,ItemGroup) VALUES(@PurchaseNumber,@ItemCode,@Category,@ItemSpec,@Batch,@HSN,@Qty,@Unit,@Rate,@SRate,@MRP,@DiscountPercent,@Discount,@VATPercent,@VAT,@CessPercent,@Cess,@Amount,@UnitValue,@PStatus,@ItemGroup)"
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
                    myCommand.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Category", .Cells(2).Value.ToString)
                    myCommand.Parameters.AddWithValue("@ItemSpec", .Cells(3).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    myCommand.Parameters.AddWithValue("@HSN", .Cells(5).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Qty", Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@Unit", .Cells(7).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Rate", Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@SRate", Val(.Cells(9).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@MRP", Val(.Cells(10).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@DiscountPercent", Val(.Cells(11).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@Discount", Val(.Cells(12).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@VATPercent", Val(.Cells(14).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@VAT", Val(.Cells(15).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@CessPercent", Val(.Cells(16).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@Cess", Val(.Cells(17).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@Amount", Val(.Cells(18).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@UnitValue", Val(.Cells(19).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@PStatus", .Cells(21).Value.ToString.Trim)
                    myCommand.Parameters.AddWithValue("@ItemGroup", .Cells(22).Value.ToString.Trim)
                End With
                myCommand.ExecuteNonQuery()
                myCommand.Dispose()
            End If
        Next
        ' Present is read from the saved bill row, not from the form, and it alone decides whether
        ' ITEMS stock is changed.
        myCommand.CommandText = "SELECT Present FROM PURCHASE WHERE PurchaseNumber LIKE @PurchaseNumber"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@PurchaseNumber", purchasenum)
        Dim dr As SqlDataReader = myCommand.ExecuteReader
        myCommand.Dispose()
        If dr.Read Then
            cashflaag = CBool(dr("Present"))
        End If
        ' The reader has to be closed before the next command runs on this connection, because an
        ' open reader blocks other commands on it unless multiple active result sets are enabled.
        dr.Close()
        ' Each row of dgAdd and dgDeduct holds an item code (column 0), a batch (column 1) and a
        ' quantity (column 2). dgAdd raises Stock and dgDeduct lowers it, only on the ITEMS row
        ' matching both code and batch. If no row matches, nothing changes.
        If cashflaag = True Then
            For count = 0 To dgAdd.Rows.Count - 1
                ' Rows whose item code trims to empty are skipped, as in the deduct loop below.
                If Not dgAdd.Rows(count).Cells(0).Value.ToString.Trim = "" Then
                    myCommand.CommandText = "UPDATE ITEMS SET Stock=Stock+@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@Qty", Val(dgAdd.Rows(count).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@ItemCode", dgAdd.Rows(count).Cells(0).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Batch", dgAdd.Rows(count).Cells(1).Value.ToString)
                    myCommand.ExecuteNonQuery()
                    myCommand.Dispose()
                End If
            Next
            For count = 0 To dgDeduct.Rows.Count - 1
                If Not dgDeduct.Rows(count).Cells(0).Value.ToString.Trim = "" Then
                    myCommand.CommandText = "UPDATE ITEMS SET Stock=Stock-@Qty WHERE ItemCode = @ItemCode AND Batch = @Batch"
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@Qty", Val(dgDeduct.Rows(count).Cells(2).Value.ToString.Trim.Replace(",", "")))
                    myCommand.Parameters.AddWithValue("@ItemCode", dgDeduct.Rows(count).Cells(0).Value.ToString)
                    myCommand.Parameters.AddWithValue("@Batch", dgDeduct.Rows(count).Cells(1).Value.ToString)
                    myCommand.ExecuteNonQuery()
                    myCommand.Dispose()
                End If
            Next
        End If

        ' Only here do the header, line and stock changes become permanent together.
        myTrans.Commit()
        Finally
        myConnect.Close()
        End Try
    End Sub
#End Region

#Region "Shortcuts - To Start a New Entry"
    ' Start a New Entry
    Private Sub menuRe_Click(sender As System.Object, e As System.EventArgs) Handles menuRe.Click
        ' A No answer leaves every field as it is.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub

#End Region

#Region "NewEntry"
    Private Sub NewEntry()
        ' CloseFlag runs before any field is reset.
        CloseFlag()
        ' MaxDate is set to today before Value is assigned, so today lies in range and future
        ' dates cannot be picked. MinDate keeps the lower bound at the start of 2000.
        dtDate.MaxDate = Today
        dtDate.Value = Today
        dtDate.MinDate = #1/1/2000#
        ' A fresh bill cannot be deleted but can be saved.
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        chkAutoAmount.Checked = boolAutoAmount
        ' The quantity total is formatted with QtyDecimal places, for example "0.000" when
        ' QtyDecimal is 3. The money totals use two places. Cells 12, 15 and 20 are later parsed
        ' by updater for DiscountTotal, VAT and ResaleValue, so they must hold numeric text.
        footer.Rows(0).Cells(6).Value = FormatNumber("0", QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Rows(0).Cells(13).Value = "0.00"
        footer.Rows(0).Cells(15).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00"
        footer.Rows(0).Cells(18).Value = "0.00"
        footer.Rows(0).Cells(20).Value = "0.00"
        lblTotal.Text = "0.00"
        lblGrdTotal.Text = "0.00"
        txtBankPaid.Text = "0.00"
        updt = 0
        dgbill.Rows.Clear()
        ' Clearing dgAdd and dgDeduct stops stock changes from an earlier bill being applied when
        ' updater saves a later one.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        rwCnt = 0
        dtDate.Value = Today
        cmbname.Text = ""
        txtBillNumber.Text = ""
        txtRef.Text = ""
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        txtNr.Text = ""
        cmbTopic.Text = ""
        txtProfitPercent.Text = ""
        ' Focus depends on the exact text of cmbBillMode: "Fast" goes to cmbSearch, "Fast2" goes
        ' to txtDesc, and any other value goes to cmbname.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub

#End Region

#End Region

End Class
