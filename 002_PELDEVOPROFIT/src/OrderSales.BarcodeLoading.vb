' Turns a scanned or typed code into one bill line. If the text is already in the search list, or
' does not match exactly one present item, it is handed to loader. Otherwise the item row is
' priced by the price mode, tax is stripped for the Inclusive method, and discount, tax and cess
' are applied. The line is then appended to dgbill, and the same amounts are added to the footer
' totals and lblTotal. RateInclusive separately derives a per-unit value from the current dgItem
' row.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DGVfooter_Basic.DGVfooter

Partial Public Class OrderSales
    Private Sub loaderBarcode(ItemName As String)
        ' Text already listed in cmbSearch goes straight to loader without a database query.
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
            Exit Sub
        End If
        Dim ItemTax1 As Double
        Dim j, CellPrice, grs, tax, Cess, RowTotal As Double, Mytable As New DataTable, cn As New SqlConnection, dr As SqlDataReader
        ' Under COT the tax and cess cells are locked and both rates stay zero, so the new line
        ' carries no tax or cess.
        If cmbVATMethod.Text <> "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            ItemTax1 = 0
            colItemCess.ReadOnly = True
            Cess = 0
        End If
        cn.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=UserPeldevoProfit;Password='<password>'"
        cn.Open()
        Try
        Dim cmd As SqlCommand = cn.CreateCommand()
        ' The text may match either the item code or the barcode, and only rows with Present=1
        ' qualify.
        cmd.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
        cmd.Parameters.AddWithValue("@ItemName", ItemName)
        dr = cmd.ExecuteReader()
        Mytable.Load(dr)
        dr.Close()
        ' Exactly one match is required; zero or several matches fall through to loader with the
        ' same text.
        If Mytable.Rows.Count = 1 Then
            dr = cmd.ExecuteReader()
            cmd.Dispose()
            If dr.Read = True Then
                If cmbPriceMode.Text.Trim = "MRP" Then
                    CellPrice = dr("MRP")
                ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                    CellPrice = dr("SalesPrice")
                Else
                    CellPrice = dr("WSPrice")
                End If
                If cmbVATMethod.Text <> "COT" Then
                    ItemTax1 = dr("VAT")
                    Cess = dr("Cess")
                End If
                If cmbVATMethod.Text = "Inclusive" Then
                    ' Example: a price of 118 at VAT 18 becomes 100*118/118 = 100 before discount.
                    CellPrice = 100 * CellPrice / (100 + ItemTax1)
                    j = CellPrice * dr("DiscountPercent") / 100
                Else

                    j = CellPrice * dr("DiscountPercent") / 100
                End If

                ' Example: price 100 with 10% discount gives j=10 and grs=90; VAT 18 then gives
                ' tax 16.2, cess 1 gives 0.9, and RowTotal is 107.1.
                grs = CellPrice - j
                tax = grs * ItemTax1 / 100
                Dim CessItem As Double = grs * Cess / 100
                RowTotal = grs + tax + CessItem
                Dim rate As Double
                ' When optInputVat is 0 the cost rate includes tax, so a purchase price of 50 at
                ' VAT 18 gives 59.
                If optInputVat = 0 Then
                    rate = dr("PurchasePrice") * (100 + ItemTax1) / 100
                Else
                    rate = dr("PurchasePrice")
                End If
                SNoLoader()
                ' Quantity is fixed at 1. The rate column gets grs+j, the price before discount,
                ' and the taxable column RowTotal-tax-CessItem equals grs.
                dgbill.Rows.Add(rwCnt + 1, dr("ItemCode").ToString, dr("Name").ToString, dr("ItemSpec").ToString & vbCrLf & txtDesc.Text.Trim, dr("Batch").ToString, dr("HSN").ToString, FormatNumber(1, QtyDecimal), dr("Unit"), FormatNumber(grs + j, SRD), FormatNumber(dr("MRP"), SRD), FormatNumber(dr("DiscountPercent"), 2), FormatNumber(j, SRD), FormatNumber(RowTotal - tax - CessItem, SRD), FormatNumber(ItemTax1, SRD), FormatNumber(tax, SRD), FormatNumber(Cess, SRD), FormatNumber(CessItem, SRD),
                FormatNumber(RowTotal, SRD), "1", FormatNumber(rate, SRD), "Priced")
                ' Each footer total is parsed with commas removed, increased and reformatted, so
                ' these cell indexes must stay aligned with the row columns written above.
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + grs + j, SRD)
                footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + j, SRD)
                footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + (RowTotal - tax - CessItem), SRD)
                footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + tax, SRD)
                footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + CessItem, SRD)
                footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + RowTotal, SRD)
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + RowTotal, SRD)
                footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + rate, SRD)
                txtDesc.Text = ItemDesc
                If cmbBillMode.Text = "Fast2" Then
                    txtDesc.Focus()
                End If
            Else
                MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                loader(ItemName, False)
            End If
        Else
            Mytable.Rows.Clear()
            loader(ItemName, False)
        End If
        Finally
            ' Runs on every path, including the loader hand-offs and exceptions, so the reader and
            ' connection are always closed.
            If dr IsNot Nothing Then dr.Close()
            cn.Close()
        End Try
        ' Reached only when no exception escapes, clearing the search box for the next scan.
        cmbSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Divides the sum of cells 12 and 11 by cell 6 of dgItem row jItemRow, so 90 plus 10 over 2
    ''' gives 50; a zero in cell 6 yields Infinity or NaN rather than an error.
    ''' </summary>
    Function RateInclusive() As Double
        RateInclusive = 0
        With dgItem.Rows(jItemRow)
            RateInclusive = (Val(.Cells(12).Value.ToString.Replace(",", "")) + Val(.Cells(11).Value.ToString.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
    End Function
End Class
