' Adds stock lines to a transfer-in bill, either straight from a barcode or item code, or from the
' row being edited in the item-entry grid dgItem. Each path writes a row to the hidden grid dgAdd
' and a matching row to the visible bill grid dgbill, then adds the new values to footer row 0.
' Cell 6 of that row holds total quantity, cell 14 total rate and cell 15 total price. Both paths
' share rwCnt as the last serial number used and return focus according to cmbBillMode.
Imports System.Data.SqlClient
Partial Public Class TransferIn
    Private Sub loaderBarcode(ByVal ItemName As String)
        ' A name already offered by the search list goes through the normal loader; only unknown
        ' text is treated as a code or barcode.
        If cmbSearch.Items.Contains(ItemName) Then
            Call loader(ItemName, False)
        Else
            Dim CNN As New SqlConnection
            Dim ADPT As DataTable = New DataTable
            Dim readerCommand As SqlCommand
            Dim tmpReader As SqlDataReader
            Dim tempPrice As Double
            Dim tempRate As Double
            CNN.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            CNN.Open()
            readerCommand = CNN.CreateCommand
            ' Matches either ItemCode or BarCode, but only among items flagged Present. The text
            ' is passed as a parameter, so any wildcard characters the user types still act as
            ' LIKE patterns.
            readerCommand.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            readerCommand.Parameters.AddWithValue("@ItemName", ItemName)
            tmpReader = readerCommand.ExecuteReader()
            ADPT.Load(tmpReader)
            tmpReader.Close()
            ' Only a single, unambiguous match is added directly. Zero or several matches fall
            ' back to loader, which handles the search the usual way.
            If ADPT.Rows.Count = 1 Then
                ' The first reader was used up by DataTable.Load, so the command is run again to
                ' read the matched row field by field.
                tmpReader = readerCommand.ExecuteReader()
                readerCommand.Dispose()
                If tmpReader.Read Then
                    tempRate = CDbl(tmpReader("PurchasePrice"))
                    tempPrice = CDbl(tmpReader("SalesPrice"))
                    ' Exclusive tax means stored prices leave out VAT, so it is added on. For
                    ' example, a purchase price of 100 with VAT 5 becomes 100 × 105 / 100 = 105;
                    ' inclusive prices are kept as stored.
                    If InputTaxMethod = "Exclusive" Then
                        tempRate = (tempRate * (100 + tmpReader("VAT"))) / 100
                    End If
                    If OutputTaxMethod = "Exclusive" Then
                        tempPrice = (tempPrice * (100 + tmpReader("VAT"))) / 100
                    End If
                    ' A scanned item always enters as one unit of its stored batch.
                    dgAdd.Rows.Add({tmpReader("ItemCode").ToString(), tmpReader("Batch").ToString(), 1})
                    ' The bill row takes serial rwCnt + 1 and the raw stored prices, plus the
                    ' tax-adjusted rate and price in the two columns before the item group.
                    dgbill.Rows.Add({rwCnt + 1, tmpReader("ItemCode").ToString(),
                            tmpReader("Name").ToString(),
                            tmpReader("ItemSpec").ToString(),
                            tmpReader("HSN").ToString(), FormatNumber(1, QtyDecimal),
                            tmpReader("Unit"), FormatNumber(tmpReader("PurchasePrice"), 2),
                            FormatNumber(tmpReader("SalesPrice"), 2), FormatNumber(tmpReader("MRP"), 2),
                            FormatNumber(tmpReader("VAT"), 2), FormatNumber(tmpReader("Cess"), 2), 1,
                            FormatNumber(tempRate, 2), FormatNumber(tempPrice, 2), cmbItemGroup.Text.Trim})
                    rwCnt = rwCnt + 1
                    ' Footer cells hold formatted text, so commas are removed before Val. For
                    ' example, "1,234.50" becomes 1234.5, and adding 105 gives "1,339.50". A scan
                    ' adds exactly one unit to the quantity total.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + tempRate, 2)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + tempPrice, 2)
                    txtDesc.Text = ItemDesc
                    If cmbBillMode.Text = "Fast2" Then txtDesc.Focus()
                Else
                    ' Reached only when the second read returns no row; the user is warned and the
                    ' text still goes to loader.
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    Call loader(ItemName, False)
                End If
            Else
                ADPT.Rows.Clear()
                Call loader(ItemName, False)
            End If
            tmpReader.Close()
            CNN.Close()
            ' The search box is emptied on every path through the barcode branch, ready for the
            ' next scan.
            cmbSearch.Text = ""
        End If
    End Sub
    Private Sub dgItemKeyPress()
        ' The edited row's cells are handed to NewItemStockAdder. A result of 2 stops the add, so
        ' nothing reaches either grid or the footer.
        Dim Xtr As Integer = NewItemStockAdder(dgItem.Rows(jItemRow).Cells(1).Value.ToString.Trim, dgItem.Rows(jItemRow).Cells(2).Value.ToString.Trim, dgItem.Rows(jItemRow).Cells(3).Value.ToString.Trim, cmbItemGroup.Text.Trim, dgItem.Rows(jItemRow).Cells(4).Value.ToString.Trim, dgItem.Rows(jItemRow).Cells(5).Value.ToString.Trim, dgItem.Rows(jItemRow).Cells(7).Value.ToString.Trim, Val(dgItem.Rows(jItemRow).Cells(11).Value.ToString.Trim.Replace(",", "")), Val(dgItem.Rows(jItemRow).Cells(12).Value.ToString.Trim.Replace(",", "")), Val(dgItem.Rows(jItemRow).Cells(8).Value.ToString.Trim.Replace(",", "")), Val(dgItem.Rows(jItemRow).Cells(9).Value.ToString.Trim.Replace(",", "")), Val(dgItem.Rows(jItemRow).Cells(10).Value.ToString.Trim.Replace(",", "")), False, Val(dgItem.Rows(jItemRow).Cells(13).Value.ToString.Trim.Replace(",", "")), False)
        If Xtr = 2 Then
            Exit Sub
        End If
        ' The quantity stored in dgAdd is cell 13 times cell 6. For example, a factor of 2 with
        ' quantity 5 records 10.
        dgAdd.Rows.Add({dgItem.Rows(jItemRow).Cells(1).Value.ToString(),
                        dgItem.Rows(jItemRow).Cells(4).Value.ToString(),
                        Val(dgItem.Rows(jItemRow).Cells(13).Value.ToString.Replace(",", "")) * Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Replace(",", ""))})
        ' "Add" in cell 0 marks a new line appended with the next serial. Any other value is read
        ' as the 1-based serial of an existing line.
        If dgItem.Rows(jItemRow).Cells(0).Value.ToString = "Add" Then
            dgbill.Rows.Add({rwCnt + 1, dgItem.Rows(jItemRow).Cells(1).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(2).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(3).Value.ToString() & vbNewLine & txtDesc.Text.Trim(),
                dgItem.Rows(jItemRow).Cells(4).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(5).Value.ToString(),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                dgItem.Rows(jItemRow).Cells(7).Value.ToString(),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(8).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(9).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(10).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(11).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(12).Value.ToString.Trim.Replace(",", "")), 2),
                Val(dgItem.Rows(jItemRow).Cells(13).Value.ToString.Replace(",", "")) * Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Replace(",", "")),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(14).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(15).Value.ToString.Trim.Replace(",", "")), 2),
                cmbItemGroup.Text.Trim})
            rwCnt = rwCnt + 1
        Else
            ' The line goes back at its own serial, so a value of "3" inserts it at index 2 and
            ' keeps the bill order. The serial text itself is reused rather than rwCnt, so rwCnt
            ' is left unchanged.
            dgbill.Rows.Insert(CInt(Val(dgItem.Rows(jItemRow).Cells(0).Value) - 1), {dgItem.Rows(jItemRow).Cells(0).Value.ToString(), dgItem.Rows(jItemRow).Cells(1).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(2).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(3).Value.ToString() & vbNewLine & txtDesc.Text.Trim(),
                dgItem.Rows(jItemRow).Cells(4).Value.ToString(),
                dgItem.Rows(jItemRow).Cells(5).Value.ToString(),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal),
                dgItem.Rows(jItemRow).Cells(7).Value.ToString(),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(8).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(9).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(10).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(11).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(12).Value.ToString.Trim.Replace(",", "")), 2),
                Val(dgItem.Rows(jItemRow).Cells(13).Value.ToString.Replace(",", "")) * Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Replace(",", "")),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(14).Value.ToString.Trim.Replace(",", "")), 2),
                FormatNumber(Val(dgItem.Rows(jItemRow).Cells(15).Value.ToString.Trim.Replace(",", "")), 2),
                cmbItemGroup.Text.Trim})
        End If
        ' The multiplier is reset only after both grids have used it, so the next entry starts
        ' from a factor of 1.
        dgItem.Rows(jItemRow).Cells(13).Value = 1
        ' The footer quantity grows by cell 6 alone, without the cell 13 factor that dgAdd and
        ' dgbill apply.
        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(dgItem.Rows(jItemRow).Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + Val(dgItem.Rows(jItemRow).Cells(14).Value.ToString.Replace(",", "")), 2)
        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + Val(dgItem.Rows(jItemRow).Cells(15).Value.ToString.Replace(",", "")), 2)
        ' The Normal and Fast modes clear the entry row and return to search for the next item.
        ' Normal2 and Fast2 clear it as well but move to the description box. Any other mode keeps
        ' dgItem and puts the cursor back on the same row and column.
        If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
            dgItem.Rows.Clear()
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
            dgItem.Rows.Clear()
            lblStock.Text = ""
            cmbSearch.Text = ""
            txtDesc.Text = ItemDesc
            txtDesc.Focus()
        Else
            dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
        End If
        ' The item group carries over to the next entry only while chkItemGroup is ticked.
        If chkItemGroup.Checked = False Then cmbItemGroup.Text = ""
    End Sub
End Class
