' Adds purchase lines to the bill grid dgbill and keeps the footer totals and lblTotal in step
' with each added line. loaderBarcode takes a code typed or scanned into cmbSearch. When exactly
' one present item has that ItemCode or BarCode, it prices one unit from the database according to
' cmbVATMethod and appends the row itself; every other case goes to loader. dgItemKeyPress copies
' row jItemRow of dgItem into dgbill, adds its figures to the same footer cells, then resets the
' entry controls according to cmbBillMode. Both paths share the form's rwCnt, PRD, QtyDecimal and
' ItemDesc.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

#Region "Barcode-Loader"
    Private Sub loaderBarcode(ByVal ItemName As String)
        ' Text that is already a listed search entry goes to the regular loader, and no database
        ' lookup is made here.
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
        Else
            Dim costRate, CessPer, CessAmt, VAT As Double

            Dim sqlConnection1 As New SqlConnection
            Dim dtSrch As New DataTable
            If cmbVATMethod.Text <> "COT" Then
                colItemTax.ReadOnly = False
            Else
                colItemTax.ReadOnly = True
                VAT = 0
            End If
            sqlConnection1.ConnectionString = "Server=" & "(" & ServerName & ")" & ";Data Source=" & ServerName & "" & "\SQLEXPRESS;Database=" & DBName & ";User Id=" & "UserPeldevoProfit;Password='" & "<password>" & "'"

            Dim Value1 As Double 'Discounted Value
            Dim DExclusive As Double 'D for Discount
            Dim VATAmt As Double
            Dim cmd As SqlCommand
            Dim reader1 As SqlDataReader = Nothing
            sqlConnection1.Open()
            Try
            cmd = sqlConnection1.CreateCommand
            ' No wildcards are added, so a row matches when its code equals the input, unless the
            ' input itself contains % or _.
            cmd.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            ' Nothing is turned into an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
            reader1 = cmd.ExecuteReader
            ' The rows are loaded into a table only to count the matches. The reader is closed so
            ' the command can be run again below.
            dtSrch.Load(reader1) : reader1.Close()
            ' Only a single match is priced here. Zero matches or several matches are handed to
            ' loader instead.
            If dtSrch.Rows.Count = 1 Then
                reader1 = cmd.ExecuteReader
                cmd.Dispose()
                If reader1.Read Then
                    costRate = reader1("PurchasePrice")
                    If cmbVATMethod.Text <> "COT" Then
                        VAT = reader1("VAT")
                        CessPer = reader1("Cess")
                    End If
                    If cmbVATMethod.Text = "Inclusive" Then
                        ' Inclusive mode strips VAT from the stored price, for example 118 with
                        ' VAT 18 gives 100. Cess is not stripped.
                        costRate = costRate * 100 / (100 + VAT)
                        DExclusive = ((costRate * reader1("DiscountPercent")) / 100)
                    Else
                        DExclusive = (costRate * reader1("DiscountPercent")) / 100
                    End If
                    ' Worked example: rate 100 with a 10% discount gives DExclusive 10 and Value1
                    ' 90. VAT at 18% adds 16.2 and cess at 1% adds 0.9, so NetAmt is 107.1.
                    Value1 = costRate - DExclusive
                    VATAmt = Value1 * VAT / 100
                    CessAmt = Value1 * CessPer / 100
                    Dim NetAmt As Double = Value1 + VATAmt + CessAmt
                    ' SNoLoader runs before rwCnt is read for the new serial number.
                    SNoLoader()
                    ' Quantity is fixed at 1. The rate column gets Value1 + DExclusive, the
                    ' undiscounted rate (100 in the example). The taxable column gets NetAmt -
                    ' VATAmt - CessAmt, which equals Value1 (90).
                    dgbill.Rows.Add(rwCnt + 1, reader1("ItemCode").ToString, reader1("Name").ToString, reader1("ItemSpec").ToString & vbNewLine & txtDesc.Text.Trim, reader1("Batch").ToString, reader1("HSN").ToString, FormatNumber(1, QtyDecimal), reader1("Unit"), FormatNumber(Value1 + DExclusive, PRD), FormatNumber(reader1("SalesPrice"), PRD), FormatNumber(reader1("MRP"), PRD), FormatNumber(reader1("DiscountPercent"), 2), FormatNumber(DExclusive, PRD), FormatNumber(NetAmt - VATAmt - CessAmt, PRD), FormatNumber(VAT, 2), FormatNumber(VATAmt, PRD), FormatNumber(CessPer, 2), FormatNumber(CessAmt, PRD), FormatNumber(NetAmt, PRD), "1", "Priced")
                    ' Footer cells mirror the bill columns: quantity 6, rate 8, discount 12,
                    ' taxable 13, VAT 15, cess 17 and net 18. Commas are stripped because
                    ' FormatNumber inserts group separators, and Val would stop at the first one
                    ' ("1,234" would read as 1).
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + 1, QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + Value1 + DExclusive, PRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + DExclusive, PRD)
                    footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + (NetAmt - VATAmt - CessAmt), PRD)
                    footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + VATAmt, PRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + CessAmt, PRD)
                    footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + NetAmt, PRD)
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + NetAmt, PRD)
                    ' Puts the description box back to the default ItemDesc for the next line.
                    txtDesc.Text = ItemDesc
                    If cmbBillMode.Text = "Fast2" Then txtDesc.Focus()
                Else
                    ' This is reached only if the single row counted above is not returned by the
                    ' second execution.
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    loader(ItemName, False)
                End If
            Else
                dtSrch.Rows.Clear()
                loader(ItemName, False)
            End If
            Finally
                ' The reader and the connection are closed even when an error is raised. Open is
                ' called before Try, so a failure to open skips this block.
                If reader1 IsNot Nothing Then reader1.Close()
                sqlConnection1.Close()
            End Try
            ' The search box is cleared after every branch of the database path.
            cmbSearch.Text = ""
        End If
    End Sub
#End Region


#Region "Main-Loader"

    ''' <summary>
    ''' Gives the unit rate for Inclusive mode as (taxable cell 13 + discount cell 12) / quantity
    ''' cell 6, for example (180 + 20) / 2 = 100. With a quantity of 0, the Double division yields
    ''' Infinity or NaN instead of raising an error.
    ''' </summary>
    Public Function RateInclusive() As Double
        RateInclusive = 0
        With dgItem.Rows(jItemRow)
            RateInclusive = (Val(.Cells(13).Value.ToString.Replace(",", "")) + Val(.Cells(12).Value.ToString.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Replace(",", ""))
        End With
    End Function

    Private Sub dgItemKeyPress()
        With dgItem
            With .Rows(jItemRow)
                Dim Stat As String = "Priced"
                ' A value of 1 in cell 20 marks the line as Free. Any other value leaves it
                ' Priced.
                If .Cells(20).Value = 1 Then Stat = "Free"
                Dim Rte As Double = Val(.Cells(8).Value.ToString.Replace(",", ""))
                If cmbVATMethod.Text = "Inclusive" Then
                    Rte = RateInclusive()
                End If
                ' "Add" appends the line with serial rwCnt + 1 and then advances rwCnt. Otherwise
                ' cell 0 holds an existing serial, and the line is inserted at index serial - 1
                ' with that serial and rwCnt unchanged.
                If .Cells(0).Value.ToString = "Add" Then
                    ' The second-to-last column receives cell 19 multiplied by the quantity.
                    dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString,
                                    FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Rte, PRD),
                                    FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD),
                                    FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD),
                                    FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD),
                                    FormatNumber(Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(.Cells(19).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), Stat)
                    rwCnt += 1
                Else
                    dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString,
                                       FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Rte, PRD),
                                       FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), PRD),
                                       FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), PRD),
                                       FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), PRD), FormatNumber(Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD),
                                       FormatNumber(Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD), Val(.Cells(19).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), Stat)
                End If
                ' The footer gets this row's own figures. Only the rate cell is scaled by
                ' quantity, because the row stores a unit rate.
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.ToString.Trim.Replace(",", "")) + (Val(.Cells(6).Value.ToString.Trim.Replace(",", "")) * Rte), PRD)
                footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), PRD)
                footer.Rows(0).Cells(13).Value = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), PRD)
                footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), PRD)
                footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(17).Value.ToString.Trim.Replace(",", "")), PRD)
                footer.Rows(0).Cells(18).Value = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                lblTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) + Val(.Cells(18).Value.ToString.Trim.Replace(",", "")), PRD)
                ' Normal and Fast clear the entry and return focus to the search box. Normal2 and
                ' Fast2 send focus to the description box instead. Any other mode keeps dgItem and
                ' puts the current cell back on jItemRow in the same column.
                If cmbBillMode.Text = "Normal" Or cmbBillMode.Text = "Fast" Then
                    dgItem.Rows.Clear() : lblStock.Text = "" : cmbSearch.Text = "" : txtDesc.Text = ItemDesc
                    cmbSearch.Focus()
                ElseIf cmbBillMode.Text = "Normal2" Or cmbBillMode.Text = "Fast2" Then
                    dgItem.Rows.Clear() : lblStock.Text = "" : cmbSearch.Text = "" : txtDesc.Text = ItemDesc
                    txtDesc.Focus()
                Else
                    Me.dgItem.CurrentCell = Me.dgItem.Rows(jItemRow).Cells(Me.dgItem.CurrentCell.ColumnIndex)
                End If
            End With
        End With
    End Sub
#End Region

End Class
