' Looks up a scanned or typed item code or barcode, adds one priced purchase line to the bill grid
' and bumps the running totals. If the code is already in the search list, or it does not match
' exactly one item, the work goes to loader instead. loaderBarcode reads ITEMS, works out
' discount, tax and cess, appends to dgAdd and dgbill, then adds to the footer cells and lblTotal.
' RateInclusive reads the dgItem row at jItemRow, so jItemRow must point at a valid row before it
' is called.
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region
    ''' <summary>
    ''' Adds the item with quantity 1. Known entries in cmbSearch skip the database and use loader.
    ''' </summary>
    Private Sub loaderBarcode(ByVal ItemName As String)
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
        Else
            Dim cnnAuto As New SqlConnection
            Dim dtAuto As New DataTable
            Dim dc, TaxPercent, CessPercent, Tax, Cess, Amount, TotalAmount, MRP, OutVat As Double
            ' Under COT the tax and cess columns are locked and both percents stay 0, so the line
            ' carries no tax.
            If cmbVATMethod.Text <> "COT" Then
                colItemTax.ReadOnly = False
                colItemCess.ReadOnly = False
            Else : colItemTax.ReadOnly = True
                colItemCess.ReadOnly = True
                TaxPercent = 0
                CessPercent = 0
            End If
            cnnAuto.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & _
                ";User Id=<db-user>;Password='<db-password>'"
            Dim drAuto As SqlDataReader = Nothing
            Try
            cnnAuto.Open()
            Dim cmdauto As SqlCommand = cnnAuto.CreateCommand()
            ' No wildcards are added, so LIKE matches the whole code, but % or _ typed in the
            ' input still act as patterns.
            cmdauto.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            cmdauto.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
            drAuto = cmdauto.ExecuteReader()
            dtAuto.Load(drAuto)
            drAuto.Close()

            ' Only a single match is priced here. Zero or several matches are cleared and handed
            ' to loader.
            If dtAuto.Rows.Count = 1 Then
                ' The query runs a second time because dtAuto.Load used up the first reader. The
                ' fields are then read from this new reader.
                drAuto = cmdauto.ExecuteReader()
                cmdauto.Dispose()
                If drAuto.Read Then
                    dc = drAuto.Item("PurchasePrice")
                    If cmbVATMethod.Text <> "COT" Then
                        TaxPercent = drAuto.Item("VAT")
                        CessPercent = drAuto.Item("Cess")
                    End If
                    ' MRP here holds the discount amount. With Inclusive, a price of 118 and VAT
                    ' 18, dc becomes 100; a 10% discount gives MRP 10 and Amount 90. Tax is then
                    ' 16.2 and, with no cess, TotalAmount is 106.2.
                    If cmbVATMethod.Text = "Inclusive" Then
                        dc = 100 * dc / (100 + TaxPercent)
                        MRP = dc * drAuto.Item("DiscountPercent") / 100
                    Else : MRP = dc * drAuto.Item("DiscountPercent") / 100
                    End If
                    Amount = dc - MRP    ''Amount is purchaseprice after Discount.
                    Tax = Amount * TaxPercent / 100
                    Cess = Amount * CessPercent / 100
                    ' For URD the tax and cess are still worked out and shown, but they are left
                    ' out of the line total.
                    If chkURD.Checked Then : TotalAmount = Amount
                    Else : TotalAmount = Amount + Tax + Cess
                    End If
                    dgAdd.Rows.Add(drAuto.Item("ItemCode").ToString, drAuto.Item("Batch").ToString, 1)
                    OutVat = drAuto.Item("SalesPrice")
                    ' With OutVatMethod 0, the item's VATPercent and CessPercent are added onto
                    ' the sales price. For example, 200 at 5% and 1% gives 212.
                    If OutVatMethod = 0 Then OutVat = OutVat + (OutVat * drAuto.Item("VATPercent")) / 100 + (OutVat * drAuto.Item("CessPercent")) / 100
                    SNoLoader()
                    ' The serial number is rwCnt + 1 after SNoLoader. The rate column shows Amount
                    ' + MRP, which is the ex-tax price before discount.
                    dgbill.Rows.Add(rwCnt + 1, drAuto.Item("ItemCode").ToString, drAuto.Item("Name").ToString, drAuto.Item("ItemSpec").ToString _
                                    + vbNewLine + txtDesc.Text.Trim(), drAuto.Item("Batch").ToString, drAuto.Item("HSN").ToString, _
                                    FormatNumber(1, QtyDecimal), drAuto.Item("Unit"), FormatNumber(Amount + MRP, PRD), _
                                    FormatNumber(drAuto.Item("SalesPrice"), PRD), FormatNumber(drAuto.Item("MRP"), PRD), _
                                    FormatNumber(drAuto.Item("DiscountPercent"), 2), FormatNumber(MRP, PRD), _
                                    FormatNumber(Amount, PRD), FormatNumber(TaxPercent, 2), FormatNumber(Tax, PRD), _
                                    FormatNumber(CessPercent, 2), FormatNumber(Cess, PRD), FormatNumber(TotalAmount, PRD), "1", _
                                    FormatNumber(OutVat, 2), "Priced", cmbItemGroup.Text.Trim())
                    ' Footer values were written by FormatNumber, which adds commas. The commas
                    ' are removed first because Val stops reading at the first comma.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Amount + MRP, PRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + MRP, PRD)
                    footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Amount, PRD)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Tax, PRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Cess, PRD)
                    footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + TotalAmount, PRD)
                    footer.Rows(0).Cells(20).Value = FormatNumber(Val(footer.Rows(0).Cells(20).Value.ToString.Trim.Replace(",", "")) + OutVat, PRD)
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + TotalAmount, PRD)
                    txtDesc.Text = ItemDesc
                    If cmbBillMode.Text = "Fast2" Then
                        txtDesc.Focus()
                    End If
                Else
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    loader(ItemName, False)
                End If
            Else
                dtAuto.Rows.Clear()
                loader(ItemName, False)
            End If
            Finally
                ' Runs even when the query throws, so the reader and connection are closed on
                ' every path.
                If drAuto IsNot Nothing Then drAuto.Close()
                cnnAuto.Close()
            End Try
            ' Clears the search box so the next scan starts empty.
            cmbSearch.Text = ""
        End If
    End Sub
    Function RateInclusive() As Double    'if price is taxinclusive, its tax components have to be got back. But the decrease in purchase quantity 
        'increases the cost price of batch; In FSQ, the rate to use for calculating is the average cost.
        RateInclusive = 0
        With dgItem.Rows(jItemRow)
            ' Adds the discount (cell 12) back to the discounted amount (cell 13) and divides by
            ' the quantity (cell 6). For example, 90 + 10 over 2 units gives 50. A blank or zero
            ' quantity divides by zero.
            RateInclusive = (Val(.Cells(13).Value.ToString.Replace(",", "")) + Val(.Cells(12).Value.ToString.Replace(",", ""))) _
                / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
    End Function
End Class
