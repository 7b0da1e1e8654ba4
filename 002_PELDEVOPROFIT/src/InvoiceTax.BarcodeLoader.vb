' Looks up an item by item code or barcode. When exactly one active item matches, it adds one unit
' of that item as a priced row to the bill grid and keeps the footer totals and the total label in
' step. Any other result, or a search text already in the search list, is passed to loader
' instead. The price comes from the chosen price mode, and tax and cess come from the item unless
' the VAT method is COT. RateInclusive works out a per-unit rate from a row of dgItem.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports DGVPrinterHelper
Imports System.ComponentModel

Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

#Region "Fast Loaders"

    ''' <summary>
    ''' The search list is checked first, so a name the combo box already holds skips the database
    ''' lookup.
    ''' </summary>
    Private Sub loaderBarcode(ItemName As String)
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
            Exit Sub
        End If

        Dim Con1 As New SqlConnection
        Dim dt As New DataTable
        Dim SalesPrice, VAT, Cess, Discount, NetTotal, VATAmount, CessAmount As Double

        ' In COT mode the tax and cess columns are locked and both rates stay zero, so the item's
        ' own rates are never read below.
        If cmbVATMethod.Text <> "COT" Then
            colItemTax.ReadOnly = False
            colItemCess.ReadOnly = False
        Else
            colItemTax.ReadOnly = True
            VAT = 0

            colItemCess.ReadOnly = True
            Cess = 0
        End If

        Con1.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
        Con1.Open()
        Try
        Dim cmd1 As SqlCommand = Con1.CreateCommand
        ' LIKE is given no wildcards, so the code or barcode is matched as entered, and Present=1
        ' keeps only active items.
        cmd1.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
        cmd1.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
        Dim R1 As SqlDataReader = cmd1.ExecuteReader
        dt.Load(R1)
        R1.Close()
        ' Only a single match is added here; zero or several matches go to loader so the user can
        ' choose.
        If dt.Rows.Count = 1 Then

            ' The rows were already read into dt, so the command is run again to get a reader on
            ' the same row.
            R1 = cmd1.ExecuteReader
            cmd1.Dispose()
            If R1.Read() Then

                If cmbPriceMode.Text.Trim = "MRP" Then
                    SalesPrice = CDbl(R1("MRP"))
                ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                    SalesPrice = CDbl(R1("SalesPrice"))
                Else
                    SalesPrice = CDbl(R1("WSPrice"))
                End If

                If cmbVATMethod.Text <> "COT" Then
                    VAT = CDbl(R1("VAT"))
                    Cess = CDbl(R1("Cess"))

                End If

                ' Inclusive prices carry VAT, so the VAT is removed before the discount. For
                ' example, 118 at 18% VAT gives 100, a 10% discount gives 10, NetTotal 90,
                ' VATAmount 16.2 and TotalAmount 106.2.
                If cmbVATMethod.Text = "Inclusive" Then
                    SalesPrice = 100 * SalesPrice / (100 + VAT)
                    Discount = SalesPrice * R1("DiscountPercent") / 100
                Else
                    Discount = SalesPrice * R1("DiscountPercent") / 100
                End If
                NetTotal = SalesPrice - Discount
                VATAmount = NetTotal * VAT / 100
                CessAmount = NetTotal * Cess / 100
                Dim TotalAmount As Double = NetTotal + VATAmount + CessAmount
                Dim Purchase As Double
                ' When optInputVat is 0 the purchase price is raised by the item's stored VAT, so
                ' 100 at 18% becomes 118; this happens even in COT mode.
                If optInputVat = 0 Then
                    Purchase = R1("PurchasePrice") * (100 + R1("VAT")) / 100
                Else
                    Purchase = R1("PurchasePrice")
                End If


                ' A row is added only when StockCheck for one unit returns nonzero; otherwise the
                ' grid and totals are left as they were.
                If StockCheck(R1("Name").ToString.Trim, R1("ItemCode").ToString.Trim, R1("Batch").ToString.Trim, R1("Unit").ToString.Trim, 1, 1) <> 0 Then

                    dgAdd.Rows.Add(R1("ItemCode").ToString, R1("Batch").ToString, 1)
                    SNoLoader()

                    ' The rate column shows NetTotal plus Discount, which is the price before
                    ' discount, and the taxable column equals NetTotal.
                    dgbill.Rows.Add(rwCnt + 1, R1("ItemCode").ToString, R1("Name").ToString, R1("ItemSpec").ToString & vbNewLine & txtDesc.Text.Trim, R1("Batch").ToString, R1("HSN").ToString, FormatNumber(1, QtyDecimal), R1("Unit"), FormatNumber(NetTotal + Discount, SRD), FormatNumber(R1("MRP"), SRD), FormatNumber(R1("DiscountPercent"), 2), FormatNumber(Discount, SRD), FormatNumber(TotalAmount - VATAmount - CessAmount, SRD), FormatNumber(VAT, SRD), FormatNumber(VATAmount, SRD), FormatNumber(Cess, SRD), FormatNumber(CessAmount, SRD), FormatNumber(TotalAmount, SRD), "1", FormatNumber(Purchase, SRD), "Priced")

                    rwCnt += 1
                    ' Each footer cell is updated by parsing its displayed text with commas
                    ' removed, adding this row's amount and reformatting it; each cell index
                    ' matches the bill column of the same index.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + NetTotal + Discount, SRD)
                    footer.Rows(0).Cells(9).Value = FormatNumber(Val(footer.Rows(0).Cells(9).Value.ToString.Trim.Replace(",", "")) + CDbl(R1("MRP")), SRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) + Discount, SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + (TotalAmount - VATAmount - CessAmount), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Trim.Replace(",", "")) + VATAmount, SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) + CessAmount, SRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + TotalAmount, SRD)

                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + TotalAmount, SRD)

                    footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.ToString.Trim.Replace(",", "")) + Purchase, SRD)
                End If

                ' This runs whether or not a row was added and resets the description to ItemDesc.
                txtDesc.Text = ItemDesc

                If cmbBillMode.Text = "Fast2" Then
                    txtDesc.Focus()
                End If
            Else


                ' This is reached only when the second read returns no row.
                MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                loader(ItemName, False)
            End If

        Else
            dt.Rows.Clear()
            loader(ItemName, False)
        End If
        R1.Close()

        Finally
            Con1.Close()
        End Try
        ' The search box is cleared on every path that reaches here.
        cmbSearch.Text = ""
    End Sub

    ''' <summary>
    ''' Returns (cell 12 + cell 11) / cell 6 for row jItemRow of dgItem after removing commas; for
    ''' example, 90 and 10 over a quantity of 2 gives 50.
    ''' </summary>
    Function RateInclusive() As Double
        Dim amount As Double = 0
        With dgItem.Rows(jItemRow)
            amount = (Val(.Cells(12).Value.ToString.Replace(",", "")) + Val(.Cells(11).Value.ToString.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
        Return amount
    End Function

#End Region

End Class
