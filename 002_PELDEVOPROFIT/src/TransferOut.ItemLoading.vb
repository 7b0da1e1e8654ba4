' Fills the item picker grid dgItem from the ITEMS table and moves a chosen item into the bill
' grid dgbill, keeping dgAdd and the footer totals in step. loader runs the search, then UnitAdder
' fills each row's unit list. loaderBarcode skips the picker when a scanned code matches exactly
' one item. dgItemKeyPress commits the picked row after StockCheck, either appending it with
' serial rwCnt+1 or reinserting it at its old serial. dgItem and dgbill share one column layout: 1
' code, 2 name, 4 batch, 6 quantity, 7 unit, 13 a quantity multiplier, 14 and 15 tax-inclusive
' purchase and sales prices.
Imports System.Data.SqlClient

Partial Public Class TransferOut
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dgItem for the search text. When Typed is False, focus moves to the quantity cell
    ''' of the first row, which always exists because an empty result gets a placeholder row.
    ''' </summary>
    Private Sub loader(ByVal ItemName As String, ByVal Typed As Boolean)
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        Dim dr As SqlDataReader
        Dim sPrice, pPrice As Double
        Dim Condition As String

        Try
        ' Runs before the grid is cleared because SNoLoader inspects the row dgItem still holds
        ' from the previous pick.
        SNoLoader()

        dgItem.Rows.Clear()

        ' Unless zero-stock items are wanted, rows whose Stock plus OStock sum to zero are left
        ' out.
        If chkShowZeroStock.Checked Then
            Condition = ""
        Else
            Condition = " AND (Stock+OStock)<>0 "
        End If

        ' Name plus spec is matched anywhere in the text, while ItemCode and BarCode use the text
        ' as the whole LIKE pattern. Names starting with the text sort first, then the rest
        ' alphabetically, so searching "Tea" puts "Tea Dust" ahead of "Green Tea".
        cmd.CommandText = "SELECT * FROM ITEMS WHERE Name NOT IN (SELECT Name FROM INVDLT) AND ((Name + ' ' + ItemSpec) LIKE '%' + @ItemName + '%' OR ItemCode LIKE @ItemName OR BarCode LIKE @ItemName)" & Condition & " AND Present=1 ORDER BY CASE WHEN (Name+ItemSpec) like @ItemName + '%' THEN 1 ELSE 2 END, (Name+ItemSpec) ASC"
        cmd.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
        dr = cmd.ExecuteReader()
        cmd.Dispose()
        While dr.Read() = True
            pPrice = dr("PurchasePrice")
            sPrice = dr("SalesPrice")

            ' Exclusive prices are grossed up by VAT for display: a purchase price of 100 with VAT
            ' 18 becomes 118. The raw prices stay in columns 8 and 9.
            If InputTaxMethod = "Exclusive" Then pPrice = (pPrice * (100 + dr("VAT"))) / 100
            If OutputTaxMethod = "Exclusive" Then sPrice = (sPrice * (100 + dr("VAT"))) / 100

            ' Column 0 holds "Add" to mark a fresh pick, and both the quantity and the column 13
            ' multiplier default to 1.
            dgItem.Rows.Add("Add", dr("ItemCode").ToString, dr("Name").ToString, dr("ItemSpec").ToString, dr("Batch").ToString, dr("HSN").ToString, FormatNumber(1, QtyDecimal), "", FormatNumber(dr("PurchasePrice"), 2), FormatNumber(dr("SalesPrice"), 2), FormatNumber(dr("MRP"), 2), FormatNumber(dr("VAT"), 2), FormatNumber(dr("Cess"), 2), 1, FormatNumber(pPrice, 2), FormatNumber(sPrice, 2))
            Dim cCell = New DataGridViewComboBoxCell()
            ' The unit cell is a combo. The item's own unit is added and selected here, and
            ' UnitAdder adds the rest after the reader is closed.
            cCell = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cCell.Items.Add(dr("Unit"))
            cCell.Value = dr("Unit")

        End While
        dr.Close()

        ' Runs after dr.Close because UnitAdder opens its own connection and reader for each row,
        ' keyed by the item code in column 1.
        For i As Integer = 0 To Me.dgItem.Rows.Count - 1 Step 1
            UnitAdder(dgItem.Rows(i).Cells(1).Value.ToString, i)
        Next

        Finally
            If dr IsNot Nothing Then dr.Close()
            con.Close()
        End Try

        ' With no match, a light green row shows the search text between dashes, with zero prices
        ' and unit "-".
        If dgItem.RowCount = 0 Then
            dgItem.Rows.Add("Add", "", "-" & ItemName & "-", "", "", "", FormatNumber(1, QtyDecimal), "-", "0.00", "0.00", "0.00", "0.00", "0.00", 0, "0.00", "0.00")
            Dim cCell = New DataGridViewComboBoxCell()
            cCell = dgItem.Rows(dgItem.Rows.Count - 1).Cells(7)
            cCell.Items.Add("-")
            cCell.Value = "-"
            With dgItem.Rows(dgItem.RowCount - 1)
                For i As Integer = 0 To 15 Step 1
                    .Cells(i).Style.BackColor = Color.LightGreen
                Next
            End With
        End If

        If Typed = False Then
            dgItem.Focus()
            dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
        End If

    End Sub

    ''' <summary>
    ''' Appends each UNITS entry for the item code to the unit combo of row id in ascending order,
    ''' keeping items already in the list.
    ''' </summary>
    Private Sub UnitAdder(ByVal iCode As String, ByVal id As Integer)
        Dim con As New SqlConnection
        Dim cCell = New DataGridViewComboBoxCell()
        cCell = dgItem.Rows(id).Cells(7)
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand
        Dim dr As SqlDataReader

        cmd.CommandText = "SELECT Unit FROM UNITS WHERE ItemCode LIKE @ItemCode ORDER BY Unit ASC"
        cmd.Parameters.AddWithValue("@ItemCode", If(iCode, ""))
        dr = cmd.ExecuteReader()
        cmd.Dispose()

        While dr.Read() = True
            cCell.Items.Add(dr("Unit"))
        End While

        dr.Close()
        con.Close()
    End Sub
    Private Sub SNoLoader()
        ' Acts only when dgItem holds a single row whose column 0 carries a bill serial instead of
        ' "Add". It renumbers the first rwCnt bill rows 1, 2, 3 and so on, then lowers rwCnt by
        ' one. For example, with rwCnt 5 it numbers five rows and then rwCnt becomes 4.
        If dgItem.Rows.Count = 1 Then
            If dgItem.Rows(0).Cells(0).Value.ToString <> "Add" Then
                For i As Integer = 0 To rwCnt - 1 Step 1
                    dgbill.Rows(i).Cells(0).Value = i + 1
                Next
                rwCnt -= 1
            End If
        End If
    End Sub
    Private Sub loaderBarcode(ByVal ItemName As String)
        ' Text already listed in cmbSearch goes straight to the normal search.
        If cmbSearch.Items.Contains(ItemName) Then
            loader(ItemName, False)
        Else
            Dim con As New SqlConnection
            Dim dt As New DataTable
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            con.Open()
            Dim cmd As SqlCommand = con.CreateCommand
            Dim dr As SqlDataReader
            Dim sPrice, pPrice As Double

            cmd.CommandText = "SELECT * FROM ITEMS WHERE (ItemCode LIKE @ItemName OR BarCode LIKE @ItemName) AND Present=1"
            cmd.Parameters.AddWithValue("@ItemName", If(ItemName, ""))
            dr = cmd.ExecuteReader()
            ' The rows are loaded into a DataTable only to count them; the command is then run
            ' again to read the single match.
            dt.Load(dr)
            dr.Close()

            If dt.Rows.Count = 1 Then
                dr = cmd.ExecuteReader()
                cmd.Dispose()

                If dr.Read() = True Then
                    pPrice = dr("PurchasePrice")
                    sPrice = dr("SalesPrice")

                    If InputTaxMethod = "Exclusive" Then pPrice = (pPrice * (100 + dr("VAT"))) / 100
                    If OutputTaxMethod = "Exclusive" Then sPrice = (sPrice * (100 + dr("VAT"))) / 100

                    ' StockCheck is called with quantity 1 and multiplier 1. A zero result adds
                    ' nothing, though the description is still reset.
                    If StockCheck(dr("Name").ToString.Trim, dr("ItemCode").ToString.Trim, dr("Batch").ToString.Trim, dr("Unit").ToString.Trim, 1, 1) <> 0 Then
                        dgAdd.Rows.Add(dr("ItemCode").ToString, dr("Batch").ToString, 1)
                        dgbill.Rows.Add(rwCnt + 1, dr("ItemCode").ToString, dr("Name").ToString, dr("ItemSpec").ToString, dr("Batch").ToString, dr("HSN").ToString, FormatNumber(1, QtyDecimal), dr("Unit"), FormatNumber(dr("PurchasePrice"), 2), FormatNumber(dr("SalesPrice"), 2), FormatNumber(dr("MRP"), 2), FormatNumber(dr("VAT"), 2), FormatNumber(dr("Cess"), 2), 1, FormatNumber(pPrice, 2), FormatNumber(sPrice, 2))
                        rwCnt += 1

                        ' Commas are stripped before Val because Val stops at the first comma, so
                        ' "1,250.00" would count as 1.
                        footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + 1, QtyDecimal)
                        footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + pPrice, 2)
                        footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + sPrice, 2)
                    End If

                    txtDesc.Text = ItemDesc
                    If cmbBillMode.Text = "Fast2" Then
                        txtDesc.Focus()
                    End If
                Else
                    MsgBox("No Items found with the entered Item Code.", MsgBoxStyle.Exclamation, "Alert")
                    loader(ItemName, False)
                End If
            Else
                ' No match or several matches fall back to the picker grid.
                dt.Rows.Clear()
                loader(ItemName, False)
            End If
            dr.Close()
            con.Close()
            cmbSearch.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Commits row jItemRow of dgItem to the bill when StockCheck returns non-zero, then resets the
    ''' entry controls according to the bill mode.
    ''' </summary>
    Private Sub dgItemKeyPress()
        With dgItem.Rows(jItemRow)

            If StockCheck(.Cells(2).Value.ToString.Trim, .Cells(1).Value.ToString.Trim, .Cells(4).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) <> 0 Then
                ' dgAdd gets the quantity times the column 13 multiplier; quantity 2 with
                ' multiplier 12 records 24. The bill's column 13 stores the same product.
                dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

                ' A row marked "Add" is appended with the next serial. Otherwise column 0 holds
                ' the row's serial, and the row is inserted back at index serial minus one,
                ' leaving rwCnt unchanged.
                If .Cells(0).Value.ToString = "Add" Then
                    ' The spec and the description text share one cell, separated by a new line.
                    dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2))
                    rwCnt += 1
                Else
                    dgbill.Rows.Insert(CInt(Val(.Cells(0).Value) - 1), .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2))
                End If
                ' The footer quantity adds this row's quantity, and the price totals add columns
                ' 14 and 15 as they stand in dgItem.
                footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.ToString.Replace(",", "")) + Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                footer.Rows(0).Cells(15).Value = FormatNumber(Val(footer.Rows(0).Cells(15).Value.ToString.Replace(",", "")) + Val(.Cells(15).Value.ToString.Replace(",", "")), 2)
                ' Normal and Fast return focus to the search box, and Normal2 and Fast2 to the
                ' description box. Any other mode keeps the picker rows and moves to the same
                ' column on row jItemRow.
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
            End If
        End With
    End Sub
End Class
