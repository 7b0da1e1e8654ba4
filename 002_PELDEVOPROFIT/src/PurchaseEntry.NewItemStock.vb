' Loads purchase-entry display settings from the FORMAT and FORMATPRINT tables, reconciles entered
' items against the ITEMS, INVDEF and UNITS stock tables, and runs the Save menu action. currncy
' reads one settings row and sets form-level values such as cur, PRD and QtyDecimal, which then
' drive grid headers, footer labels, option boxes and how empty cells are shown. NewItemStockAdder
' checks that item code and specification are given together. It then either compares a known item
' or batch with the entered prices and offers an update, or inserts a new stock row, and its
' integer result tells the caller which outcome happened. menuPSave_Click validates the entry,
' normalizes the payment boxes to PRD decimals, applies discount and round-off, then calls saver
' or updater depending on updt before printing.
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens one connection and reads only the first row of FORMAT and then of FORMATPRINT. If
    ''' FORMAT has no row, headers and options keep their designer values, but the null-value
    ''' formats at the end still run using whatever PRD and QtyDecimal already hold.
    ''' </summary>
    Private Sub currncy()
        Dim sqlConn As New SqlClient.SqlConnection
        sqlConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        sqlConn.Open()
        Dim readerFormat As SqlClient.SqlDataReader
        Dim sqlComm As SqlClient.SqlCommand = sqlConn.CreateCommand
        sqlComm.CommandText = "SELECT * FROM FORMAT"
        readerFormat = sqlComm.ExecuteReader()
        sqlComm.Dispose()
        If readerFormat.Read Then
            ' cur is the currency label added to headers and labels, and PRD is the decimal count
            ' used by every money FormatNumber below. Both are assigned before InitializeFooter
            ' runs and before footer row 0 is labelled.
            cur = readerFormat("Currency")
            PRD = readerFormat("PRateDecimal")
            InitializeFooter()
            cmbPOS.Text = readerFormat("PurchasePOS")
            ' Headers are set by column position, and indexes 8, 9, 10, 12, 13, 15, 17 and 18 are
            ' repeated for dgItem and dgbill. Reordering designer columns in either grid shifts
            ' which header receives which label.
            dgItem.Columns.Item(8).HeaderText = "Rate(" & cur & ")"
            dgItem.Columns.Item(9).HeaderText = "S.Rate(" & cur & ")"
            dgItem.Columns.Item(10).HeaderText = "MRP(" & cur & ")"
            dgItem.Columns.Item(12).HeaderText = "Disc.(" & cur & ")"
            dgItem.Columns.Item(13).HeaderText = "Gross(" & cur & ")"
            dgItem.Columns.Item(15).HeaderText = "GST(" & cur & ")"
            dgItem.Columns.Item(17).HeaderText = "Cess(" & cur & ")"
            dgItem.Columns.Item(18).HeaderText = "Amount(" & cur & ")"
            dgbill.Columns.Item(8).HeaderText = "Rate(" & cur & ")"
            dgbill.Columns.Item(9).HeaderText = "S.Rate(" & cur & ")"
            dgbill.Columns.Item(10).HeaderText = "MRP(" & cur & ")"
            dgbill.Columns.Item(12).HeaderText = "Disc.(" & cur & ")"
            dgbill.Columns.Item(13).HeaderText = "Gross(" & cur & ")"
            dgbill.Columns.Item(15).HeaderText = "GST(" & cur & ")"
            dgbill.Columns.Item(17).HeaderText = "Cess(" & cur & ")"
            dgbill.Columns.Item(18).HeaderText = "Amount(" & cur & ")"
            footer.Rows.Item(0).Cells(2).Value = "Total (" & cur & ") :"
            lblDiscBar.Text = "Or " & cur & ":"
            chkRoundOff.Text = "Round Off(" & cur & ") :"
            lblGrdBar.Text = "Grand Total(" & cur & ") :"
            cmbVATMethod.Text = readerFormat("InputVATMethod")
            ' OutVatMethod is 0 only when the stored text equals "Exclusive"; any other value,
            ' including "Inclusive", gives 1.
            If readerFormat("OutputVATMethod") = "Exclusive" Then
                OutVatMethod = 0
            Else
                OutVatMethod = 1
            End If
            boolAutoAmount = readerFormat("AutoAmount")
            chkAutoAmount.Checked = boolAutoAmount
            TypeAndSearch = readerFormat("TypeAndSearch")
            ' AutoAmountCash is True only for the exact text "Cash"; any other payment mode sets
            ' it False.
            If readerFormat("PaymentMode") = "Cash" Then
                AutoAmountCash = True
            Else
                AutoAmountCash = False
            End If
            QtyDecimal = readerFormat("QtyDecimal")
            ' When CessOption is False, the two cess columns of each grid and footer columns 16
            ' and 17 are hidden. A True value leaves them as designed, because nothing here makes
            ' them visible again.
            If readerFormat("CessOption") = False Then
                colItemCess.Visible = False
                colItemCessAmount.Visible = False
                colBillCess.Visible = False
                colBillCessAmount.Visible = False
                footer.Columns.Item(16).Visible = False
                footer.Columns.Item(17).Visible = False
            End If
            chkBulkQty.Checked = readerFormat("AutoQty")
            If chkBulkQty.Checked = True Then
                ' Prefills the bulk quantity with 1 at QtyDecimal places, so QtyDecimal 3 shows
                ' 1.000.
                txtBulkQuantity.Text = FormatNumber(1, QtyDecimal)
            End If
            chkShowZeroStock.Checked = readerFormat("ShowZeroStock")
            cmbBillMode.Text = readerFormat("PurchaseMode")
            chkRoundOff.Checked = readerFormat("AutoRoundOff")
            chkURD.Checked = readerFormat("URDOption")
            VATBifur = readerFormat("VATBifur")
            BoolQtyOnRate = readerFormat("QtyOnRate")
            ' QtyOnRate overrides the InputVATMethod value set above by forcing Inclusive and
            ' locking the combo. It also makes the Amount column editable.
            If BoolQtyOnRate = True Then
                cmbVATMethod.Text = "Inclusive"
                cmbVATMethod.Enabled = False
                ColItemAmount.ReadOnly = False
            End If
        End If
        readerFormat.Close()
        ' The same command object is reused for the second query. The first reader is closed
        ' before this because a connection normally allows only one open reader.
        sqlComm.CommandText = "SELECT * FROM FORMATPRINT"
        readerFormat = sqlComm.ExecuteReader()
        sqlComm.Dispose()
        If readerFormat.Read Then
            ItemDesc = readerFormat("ItemDescription").ToString()
            txtDesc.Text = ItemDesc
        End If
        readerFormat.Close()
        sqlConn.Close()
        ' NullValue sets what an empty cell displays: text columns show a single space, quantity
        ' shows zero at QtyDecimal places, and money columns show zero at PRD places (PRD 2 gives
        ' 0.00). This runs whether or not FORMAT returned a row.
        colItemItemCode.DefaultCellStyle.NullValue = " "
        colItemParticulars.DefaultCellStyle.NullValue = " "
        colItemItemSpec.DefaultCellStyle.NullValue = " "
        colItemHSN.DefaultCellStyle.NullValue = " "
        colItemUnit.DefaultCellStyle.NullValue = " "
        colItemQty.DefaultCellStyle.NullValue = FormatNumber(0, QtyDecimal)
        colItemRate.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemSPrice.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemMRP.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemDiscount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemGross.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemTax.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemTaxAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCess.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        colItemCessAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
        ColItemAmount.DefaultCellStyle.NullValue = FormatNumber(0, PRD)
    End Sub
    ''' <summary>
    ''' Returns 2 for a rejected or declined entry. It returns 1 when the ITEMS path ends with the
    ''' item kept, updated or added, and 3 from the UNITS path for non-free lines. When both code
    ''' and spec are blank, no branch below matches, so it returns 1 without touching the database.
    ''' </summary>
    Public Function NewItemStockAdder(ByVal iCode As String, ByVal iName As String, ByVal iSpec As String, ByVal iGroup As String, ByVal iBatch As String, ByVal iHSN As String, ByVal iUnit As String, ByVal iVAT As Double, ByVal iCess As Double, ByVal iPRate As Double, ByVal iSRate As Double, ByVal iMRP As Double, ByVal DntMsg As Boolean, ByVal unitVal As Double, ByVal isFree As Boolean) As Integer
        ' Code and specification must be both filled or both blank. For example, spec "500g" with
        ' a blank code returns 2 before any connection opens.
        If iSpec <> "" And iCode = "" Then
            MsgBox("Please do not leave the ItemCode field blank as Specification is mentioned.", MsgBoxStyle.Exclamation, "Alert")
            Return 2
        ElseIf iCode <> "" And iSpec = "" Then
            MsgBox("Please do not leave the Specification field blank as ItemCode is mentioned.", MsgBoxStyle.Exclamation, "Alert")
            Return 2
        Else
            Dim sqlConn As New SqlClient.SqlConnection
            sqlConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            sqlConn.Open()
            Dim sqlReader As SqlClient.SqlDataReader
            Dim sqlComm As SqlClient.SqlCommand = sqlConn.CreateCommand
            ' Every parameter is bound once on the shared command and reused by each later
            ' statement. If(x, "") sends an empty string in place of Nothing.
            sqlComm.Parameters.AddWithValue("@ItemCode", If(iCode, ""))
            sqlComm.Parameters.AddWithValue("@Name", If(iName, ""))
            sqlComm.Parameters.AddWithValue("@Spec", If(iSpec, ""))
            sqlComm.Parameters.AddWithValue("@ItemGroup", If(iGroup, ""))
            sqlComm.Parameters.AddWithValue("@Batch", If(iBatch, ""))
            sqlComm.Parameters.AddWithValue("@HSN", If(iHSN, ""))
            sqlComm.Parameters.AddWithValue("@Unit", If(iUnit, ""))
            sqlComm.Parameters.AddWithValue("@VAT", iVAT)
            sqlComm.Parameters.AddWithValue("@Cess", iCess)
            sqlComm.Parameters.AddWithValue("@PRate", iPRate)
            sqlComm.Parameters.AddWithValue("@SRate", iSRate)
            sqlComm.Parameters.AddWithValue("@MRP", iMRP)
            Dim stockReturn As Integer = 1
            If iSpec <> "" And iCode = "" Then
                MsgBox("Don't leave Item Code field blank.", MsgBoxStyle.Exclamation, "Validation")
                cmbSearch.Focus()
                stockReturn = 0
            ElseIf iSpec <> "" Then
                ' unitVal 0 or 1 works against ITEMS; any other value takes the UNITS branch
                ' further down.
                If unitVal = 1 Or unitVal = 0 Then
                    sqlComm.CommandText = "SELECT ItemCode,Name,ItemSpec FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                    sqlReader = sqlComm.ExecuteReader
                    sqlComm.Dispose()
                    If sqlReader.Read Then
                        ' Name and spec are compared case-insensitively through UCase with the
                        ' first row matching the code. A mismatch returns 2, so an existing code
                        ' cannot be reused for a different item.
                        If UCase(sqlReader("Name").ToString) <> UCase(iName) Or UCase(sqlReader("ItemSpec").ToString) <> UCase(iSpec) Then
                            MsgBox("Item Name, Item Specification and ItemCode are not matching.", MsgBoxStyle.Exclamation, "Validation")
                            Return 2
                        Else
                            sqlReader.Close()
                            Dim eItemGroup As String
                            Dim eItemMRP As Double
                            Dim eItemSPRate As Double
                            Dim eItemPRate As Double
                            Dim eItemVAT As Double
                            Dim eItemCess As Double
                            Dim eItemHSN As String
                            ' This second lookup narrows to the entered batch, which decides
                            ' between updating an existing batch row and inserting a new batch.
                            sqlComm.CommandText = "SELECT ItemCode,Name,ItemSpec,ItemGroup,VAT,PurchasePrice,SalesPrice,MRP,HSN,Cess FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                            sqlReader = sqlComm.ExecuteReader
                            sqlComm.Dispose()
                            If sqlReader.Read Then
                                ' Free lines skip the price comparison and keep stockReturn at 1.
                                If isFree = False Then
                                    eItemGroup = sqlReader("ItemGroup").ToString
                                    eItemMRP = sqlReader("MRP")
                                    eItemPRate = sqlReader("PurchasePrice")
                                    eItemSPRate = sqlReader("SalesPrice")
                                    eItemVAT = sqlReader("VAT")
                                    eItemCess = sqlReader("Cess")
                                    eItemHSN = sqlReader("HSN")
                                    sqlReader.Close()
                                    ' Any difference in the seven fields prompts the user. For
                                    ' example, stored PurchasePrice 10 against entered 10.5 asks
                                    ' before updating. Answering No leaves stored values unchanged
                                    ' but still returns 1.
                                    If eItemPRate <> iPRate Or eItemSPRate <> iSRate Or eItemMRP <> iMRP Or eItemVAT <> iVAT Or eItemHSN <> iHSN Or eItemCess <> iCess Or eItemGroup <> iGroup Then
                                        If MsgBox("The Prices, Group or HSN look different. Are you sure want to update it in stock?", MsgBoxStyle.YesNo, "Update Stock") = vbYes Then
                                            ' Uses = rather than LIKE, so only the row with
                                            ' exactly this code and batch is changed.
                                            sqlComm.CommandText = "UPDATE ITEMS SET ItemGroup=@ItemGroup, PurchasePrice=@PRate, SalesPrice=@SRate, MRP=@MRP, VAT=@VAT, Cess=@Cess, HSN=@HSN WHERE ItemCode = @ItemCode AND Batch = @Batch"
                                            sqlComm.ExecuteNonQuery()
                                            sqlComm.Dispose()
                                        End If
                                    End If
                                    stockReturn = 1
                                End If
                            Else
                                sqlReader.Close()
                                Dim msgTwo As MsgBoxResult
                                ' DntMsg True skips the confirmation and adds the batch directly.
                                If DntMsg = True Then
                                    msgTwo = vbYes
                                Else
                                    msgTwo = MsgBox("This looks like a new Batch to the Stock. Are you sure want to add it?", MsgBoxStyle.YesNo, "New Item")
                                End If
                                If msgTwo = vbYes Then
                                    ' The positional VALUES list must match the ITEMS column count
                                    ' and order. @ItemCode and @SRate each fill two columns, and
                                    ' the literal values fill the rest. The same statement appears
                                    ' in the new-item branch and must change with it.
                                    sqlComm.CommandText = "INSERT INTO ITEMS VALUES(@ItemCode,@Name,@Spec, @ItemGroup, @HSN, @Unit,@VAT,@Cess,@PRate,@SRate,@MRP, 0, 0, 0, 0, 0, 1,@Batch,@ItemCode,@SRate,1,'')"
                                    sqlComm.ExecuteNonQuery()
                                    sqlComm.Dispose()
                                    ' Adds an INVDEF row only when no name matches, so repeated
                                    ' batches of one name leave a single INVDEF entry.
                                    sqlComm.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(@Name, @HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,0)"
                                    sqlComm.ExecuteNonQuery()
                                    sqlComm.Dispose()
                                    stockReturn = 1
                                Else
                                    ' Declining the new batch returns 2.
                                    stockReturn = 2
                                End If
                            End If
                        End If
                    Else
                        ' No ITEMS row has this code, so the entry is treated as a new item and
                        ' gets the same ITEMS and INVDEF inserts as a new batch.
                        sqlReader.Close()
                        Dim msgTwo As MsgBoxResult
                        If DntMsg = True Then
                            msgTwo = vbYes
                        Else
                            msgTwo = MsgBox("This looks like a new Item to the Stock. Are you sure want to add it?", MsgBoxStyle.YesNo, "New Item")
                        End If
                        If msgTwo = vbYes Then
                            sqlComm.CommandText = "INSERT INTO ITEMS VALUES(@ItemCode,@Name,@Spec, @ItemGroup, @HSN, @Unit,@VAT,@Cess,@PRate,@SRate,@MRP, 0, 0, 0, 0, 0, 1,@Batch,@ItemCode,@SRate,1,'')"
                            sqlComm.ExecuteNonQuery()
                            sqlComm.Dispose()
                            sqlComm.CommandText = "IF NOT EXISTS(SELECT Name FROM INVDEF WHERE Name LIKE @Name)INSERT INTO INVDEF VALUES(@Name, @HSN,@PRate,@SRate,@MRP,@Unit,@VAT,@Cess,0)"
                            sqlComm.ExecuteNonQuery()
                            sqlComm.Dispose()
                            stockReturn = 1
                        Else
                            stockReturn = 2
                        End If
                    End If
                Else
                    ' The UNITS path compares only the three prices. Free lines skip it entirely
                    ' and return 1.
                    If isFree = False Then
                        sqlComm.CommandText = "SELECT ItemCode,PurchasePrice,SalesPrice,MRP FROM UNITS WHERE ItemCode LIKE @ItemCode"
                        sqlReader = sqlComm.ExecuteReader
                        If sqlReader.Read Then
                            Dim eItemMRP As Double
                            Dim eItemPRate As Double
                            Dim eItemSPRate As Double
                            eItemMRP = sqlReader("MRP")
                            eItemPRate = sqlReader("PurchasePrice")
                            eItemSPRate = sqlReader("SalesPrice")
                            sqlReader.Close()
                            If eItemPRate <> iPRate Or eItemSPRate <> iSRate Or eItemMRP <> iMRP Then
                                If MsgBox("The Prices look different. Are you sure want to update it in stock?", MsgBoxStyle.YesNo, "Update Stock") = vbYes Then
                                    sqlComm.CommandText = "UPDATE UNITS SET PurchasePrice=@PRate, SalesPrice=@SRate, MRP=@MRP WHERE ItemCode = @ItemCode"
                                    sqlComm.ExecuteNonQuery()
                                    sqlComm.Dispose()
                                End If
                            End If
                        End If
                        ' Returns 3 for any non-free line here, whether or not a UNITS row was
                        ' found or updated.
                        stockReturn = 3
                    End If
                End If
            End If
            sqlConn.Close()
            Return stockReturn

        End If
    End Function
    ''' <summary>
    ''' Runs in this order: list and distributor checks, overpayment check, number formatting,
    ''' distSaver, discount spreading, round-off, then save or update, print, and grid clearing.
    ''' </summary>
    Private Sub menuPSave_Click(sender As System.Object, e As System.EventArgs) Handles menuPSave.Click
        If dgbill.Rows.Count = 0 Then
            ' An empty bill may still be saved after the user confirms.
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        ' A blank distributor name stops the save and moves focus to that box.
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Commas are stripped because Val stops at the first comma, so Val("1,250.00") would
            ' give 1. Cash 600 plus bank 500 against a grand total of 1,000 triggers the prompt.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then Exit Sub
            End If
            ' Rewrites the four boxes at PRD decimals so later steps read consistent text. For
            ' example, 1250.5 with PRD 2 becomes 1250.50, with digit grouping from regional
            ' settings.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), PRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), PRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)
            distSaver()
            ' DiscIndividual runs only when the overall discount is non-zero, after distSaver.
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
                DiscIndividual()
            End If
            If chkRoundOff.Checked = True Then
                ' BoolDontAmountPaid is raised only around the txtRoundOff changes, and only when
                ' the grand total equals neither paid box. It is lowered again immediately
                ' afterwards.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    BoolDontAmountPaid = True
                End If
                txtRoundOff.Text = ""
                ' Round-off is the nearest whole amount minus the total. For example, 1234.50
                ' gives 1235 − 1234.50 = 0.50, and 1234.40 gives −0.40. AwayFromZero sends .5 up;
                ' banker's rounding would give 1234.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
                BoolDontAmountPaid = False
            End If
            ' updt 0 inserts through saver and enables the barcode menu, while 1 goes through
            ' updater. It is set to 1 afterwards so the next Save of the same entry updates rather
            ' than inserts again.
            If updt = 0 Then
                saver()
                menuBarCode.Enabled = True
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            ' Prints only after the save or update, then clears dgAdd and dgDeduct.
            printer(False)
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
        End If
    End Sub
End Class
