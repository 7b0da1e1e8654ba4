' Adds one item to the bill grid from a typed or scanned code, and works out a per-unit rate from
' a row of another grid. loaderBarcode hands the text to loader when the search list already holds
' it. Otherwise it queries ITEMS for present items whose ItemCode or BarCode matches, and falls
' back to loader unless exactly one row comes back. A single match is priced by the price mode and
' VAT method, added as one row to dgbill, and added to the running totals in footer row 0 and
' lblTotal.
Imports System.Data.SqlClient
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    '***************     DECLARATIONS     *****************

#Region "LOADERS"
    '*****************     LOADERS     *******************
    Private Sub loaderBarcode(ByVal ItemName As String)
        ' Text already listed in the search combo is handled by loader, and the search box is not
        ' cleared on this early exit.
        If cmbSearch.Items.Contains(ItemName) Then
            Call loader(ItemName, False)
            Exit Sub
        End If
        Dim cnn As New SqlConnection
        Dim dtItem As New DataTable
        Dim itemRate, NetRate, VATPercent, CessPercent, VATAmt, CessAmt, Amount, DiscountAmt As Double
        ' Under COT the tax and cess columns are locked and both percents stay zero, so VATAmt and
        ' CessAmt come out as zero below.
        If cmbVATMethod.Text <> "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            VATPercent = 0.0
            colItemCess.ReadOnly = True
            CessPercent = 0.0
        End If
        cnn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<DB_PASSWORD>'"
        cnn.Open()
        Try

        Dim cmdItemInfo As SqlCommand
        Dim readerItem As SqlDataReader
        cmdItemInfo = cnn.CreateCommand

        ' No wildcards are added, so LIKE matches the exact text unless the value itself holds %
        ' or _.
        cmdItemInfo.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
        cmdItemInfo.Parameters.AddWithValue("@ItemName", ItemName)

        readerItem = cmdItemInfo.ExecuteReader
        dtItem.Load(readerItem)
        readerItem.Close()
        ' Only a unique match adds a row, while zero or several matches go to loader. The command
        ' is run a second time so the single row can be read through a reader.
        If dtItem.Rows.Count = 1 Then
            readerItem = cmdItemInfo.ExecuteReader
            cmdItemInfo.Dispose()
            If readerItem.Read Then

                '_____Pricing
                If cmbPriceMode.Text.Trim = "MRP" Then
                    itemRate = readerItem("MRP")
                ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                    itemRate = readerItem("SalesPrice")
                Else
                    itemRate = readerItem("WSPrice")
                End If

                If cmbVATMethod.Text <> "COT" Then
                    VATPercent = readerItem("VAT")
                    CessPercent = readerItem("Cess")
                End If

                'Discount Rate Calculation
                If cmbVATMethod.Text = "Inclusive" Then
                    ' Stored price includes VAT here and is turned into a pre-tax rate. Example:
                    ' 118 at 18% VAT gives 100, a 10% discount gives 10, net 90, VAT 16.2, amount
                    ' 106.2 with no cess.
                    itemRate = (100 * itemRate) / (100 + VATPercent)
                    DiscountAmt = (itemRate * readerItem("DiscountPercent")) / 100
                Else
                    DiscountAmt = (itemRate * readerItem("DiscountPercent")) / 100
                End If
                NetRate = itemRate - DiscountAmt
                VATAmt = NetRate * VATPercent / 100
                CessAmt = NetRate * CessPercent / 100
                Amount = NetRate + VATAmt + CessAmt

                Dim PurchPrice As Double
                ' When optInputVat is 0, VAT is added to the purchase price, so 50 at 18% becomes
                ' 59.
                If optInputVat = 0 Then
                    PurchPrice = (readerItem("PurchasePrice") * (100 + VATPercent)) / 100
                Else
                    PurchPrice = readerItem("PurchasePrice")
                End If

                SNoLoader()
                ' Quantity is always 1. The rate column gets NetRate + DiscountAmt, which is the
                ' pre-discount rate, and Amount - VATAmt - CessAmt equals NetRate.
                dgbill.Rows.Add(rwCnt + 1, readerItem("ItemCode").ToString, readerItem("Name").ToString, readerItem("ItemSpec").ToString & vbCrLf & txtDesc.Text.Trim, readerItem("Batch").ToString, readerItem("HSN").ToString, FormatNumber(1, QtyDecimal), readerItem("Unit"), FormatNumber(NetRate + DiscountAmt, SRD), FormatNumber(readerItem("MRP"), SRD), FormatNumber(readerItem("DiscountPercent"), 2), FormatNumber(DiscountAmt, SRD), FormatNumber(Amount - VATAmt - CessAmt, SRD), FormatNumber(VATPercent, SRD), FormatNumber(VATAmt, SRD), FormatNumber(CessPercent, SRD), FormatNumber(CessAmt, SRD), FormatNumber(Amount, SRD), "1", FormatNumber(PurchPrice, SRD), "Priced")
                'Footer
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                ' Each footer total is read back from its formatted text with commas removed, then
                ' the new row's value is added and the text is formatted again.
                footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + NetRate + DiscountAmt, SRD)
                footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + DiscountAmt, SRD)
                footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + (Amount - VATAmt - CessAmt), SRD)
                footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + VATAmt, SRD)
                footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + CessAmt, SRD)
                footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Amount, SRD)
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Amount, SRD)
                footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + PurchPrice, SRD)

                txtDesc.Text = ItemDesc

                'Item Focus in fast2 Mode
                If cmbBillMode.Text = "Fast2" Then
                    txtDesc.Focus()
                End If
            Else
                MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                Call loader(ItemName, False)
            End If

        Else
            dtItem.Rows.Clear()
            Call loader(ItemName, False)
        End If
        readerItem.Close()
        Finally
            cnn.Close()
        End Try
        ' Reached after a priced row and after either loader fallback.
        cmbSearch.Text = ""
    End Sub
    ''' <summary>
    ''' Gives (cell 12 + cell 11) / cell 6 of dgItem row jItemRow, e.g. 180 + 20 over 2 gives 100. A
    ''' zero in cell 6 yields Infinity or NaN from Double division, not an error.
    ''' </summary>
    Public Function RateInclusive() As Double
        Dim rate As Double = 0.0
        With dgItem.Rows(jItemRow)
            rate = (Val(.Cells(12).Value.ToString.Replace(",", "")) + Val(.Cells(11).Value.ToString.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
        Return rate
    End Function
#End Region
End Class
