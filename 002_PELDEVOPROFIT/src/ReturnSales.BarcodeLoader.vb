' Adds one scanned or typed item to the return bill. If the search list already holds the text,
' loader handles it. Otherwise ITEMS is queried by item code or barcode. When exactly one present
' row matches, it is priced by the chosen price mode and VAT method, added to dgAdd and dgbill,
' and its values are added into the footer totals and lblTotal. RateInclusive separately works out
' a per-unit rate from the dgItem row at jItemRow.
Imports System.Data.SqlClient

Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    Private Sub loaderBarcode(ByVal ItemName As String)
        ' Text already in the search list goes straight to loader, with no database query.
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
        Else
            Dim ItemCessPercent, cess, TaxValue, TaxPercent, StockPrice, NetAmt, GrossAmt, ReturnStockPrice, DiscountAmount As Double
            Dim cnItems As New SqlConnection
            Dim dt As New DataTable
            ' Under COT the tax and cess columns are locked and both percentages stay zero, so the
            ' new row carries no tax or cess.
            If Not cmbVATMethod.Text = "COT" Then
                colItemTax.ReadOnly = False
                colItemCess.ReadOnly = False
            Else
                colItemTax.ReadOnly = True
                TaxPercent = 0
                colItemCess.ReadOnly = True
                ItemCessPercent = 0
            End If
            cnItems.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
            Try
            cnItems.Open()
            Dim cmdItems As SqlCommand = cnItems.CreateCommand
            ' The same parameter is tested against both ItemCode and BarCode. Only rows with
            ' Present=1 can match.
            cmdItems.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            ' If(ItemName, "") turns Nothing into an empty string, so the parameter always has a
            ' value.
            cmdItems.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
            Dim drItems As SqlDataReader = cmdItems.ExecuteReader
            ' Loading into dt only counts the matches. The command is then run again to read the
            ' single row field by field.
            dt.Load(drItems)
            drItems.Close()
            ' Anything other than exactly one match, whether none or several, is passed to loader
            ' instead.
            If dt.Rows.Count = 1 Then
                drItems = cmdItems.ExecuteReader
                cmdItems.Dispose()
                If drItems.Read Then
                    ' The price mode picks the base price column: MRP, SalesPrice for "S. Rate",
                    ' and WSPrice for any other text.
                    If cmbPriceMode.Text.Trim = "MRP" Then
                        StockPrice = drItems("MRP")
                    ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                        StockPrice = drItems("SalesPrice")
                    Else
                        StockPrice = drItems("WSPrice")
                    End If
                    If Not cmbVATMethod.Text = "COT" Then
                        TaxPercent = drItems("VAT")
                        ItemCessPercent = drItems("Cess")
                    End If
                    ' Inclusive prices have VAT removed before the discount. Example: price 118,
                    ' VAT 18, discount 10%, cess 1% gives StockPrice 100, discount 10, NetAmt 90,
                    ' tax 16.2, cess 0.9 and GrossAmt 107.1.
                    If cmbVATMethod.Text = "Inclusive" Then
                        StockPrice = 100 * StockPrice / (100 + TaxPercent)
                        DiscountAmount = StockPrice * drItems("DiscountPercent") / 100
                    Else
                        DiscountAmount = StockPrice * drItems("DiscountPercent") / 100
                    End If
                    NetAmt = StockPrice - DiscountAmount
                    TaxValue = (NetAmt) * TaxPercent / 100
                    cess = NetAmt * ItemCessPercent / 100
                    GrossAmt = NetAmt + TaxValue + cess
                    ' With optInputVat 0, VAT is added onto PurchasePrice, so 100 at 18% gives
                    ' 118. Otherwise PurchasePrice is used as it is.
                    If optInputVat = 0 Then
                        ReturnStockPrice = (drItems("PurchasePrice") * (100 + TaxPercent)) / 100
                    Else
                        ReturnStockPrice = drItems("PurchasePrice")
                    End If
                    dgAdd.Rows.Add(drItems("ItemCode").ToString, drItems("Batch").ToString, 1)
                    SNoLoader()
                    ' Quantity is fixed at 1. The rate column shows NetAmt plus DiscountAmount,
                    ' which is 100 in the example. The column after the discount shows GrossAmt
                    ' less tax and cess, which equals NetAmt.
                    dgbill.Rows.Add(rwCnt + 1, drItems("ItemCode").ToString, drItems("Name").ToString, drItems("ItemSpec").ToString & vbCrLf & txtDesc.Text.Trim, drItems("Batch").ToString, drItems("HSN").ToString, FormatNumber(1, QtyDecimal), drItems("Unit"), FormatNumber(NetAmt + DiscountAmount, SRD), FormatNumber(drItems("MRP"), SRD), FormatNumber(drItems("DiscountPercent"), 2), FormatNumber(DiscountAmount, SRD), FormatNumber(GrossAmt - TaxValue - cess, SRD), FormatNumber(TaxPercent, SRD), FormatNumber(TaxValue, SRD), FormatNumber(ItemCessPercent, SRD), FormatNumber(cess, SRD), FormatNumber(GrossAmt, SRD), "1", FormatNumber(ReturnStockPrice, SRD), "Priced")
                    ' Each footer cell is parsed with its commas removed, increased by this row's
                    ' value and formatted again. This keeps the footer a running total of the bill
                    ' column with the same index.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + NetAmt + DiscountAmount, SRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + DiscountAmount, SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + (GrossAmt - TaxValue - cess), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + TaxValue, SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + cess, SRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + GrossAmt, SRD)

                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + GrossAmt, SRD)
                    footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + ReturnStockPrice, SRD)

                    ' txtDesc was appended to the spec column above and is now reset to itemDesc.
                    ' In Fast2 mode, focus moves there.
                    txtDesc.Text = itemDesc
                    If cmbBillMode.Text = "Fast2" Then txtDesc.Focus()
                Else
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    loader(ItemName, False)
                End If
            Else
                dt.Rows.Clear()
                loader(ItemName, False)
            End If
            drItems.Close()
            Finally
                cnItems.Close()
            End Try
            ' The search box is cleared after every attempt, whether the item was added or passed
            ' to loader.
            cmbSearch.Text = ""
        End If
    End Sub

    Function RateInclusive() As Double
        Dim amt As Double = 0
        ' Adds cells 12 and 11 and divides by cell 6. For example, 90 plus 10 over 2 gives 50. A
        ' zero or blank cell 6 makes the Double division give Infinity or NaN instead of throwing.
        With dgItem.Rows(jItemRow)
            amt = (Val(.Cells(12).Value.ToString.Replace(",", "")) + Val(.Cells(11).Value.ToString.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
        Return amt
    End Function

End Class
