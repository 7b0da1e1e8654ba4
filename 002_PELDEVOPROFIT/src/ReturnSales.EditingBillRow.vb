' Handles editing and search input on a sales-return bill form. Double-clicking a bill row in
' dgbill copies it back into the single-row entry grid dgItem and reads the item's group and stock
' from the ITEMS table. It then subtracts the row's amounts from the footer totals and lblTotal,
' and removes the row from dgbill. The round-off checkbox sets an adjustment from lblGrdTotal. The
' search combo keeps a "Search..." placeholder and sends Enter to barcode loading, the item grid
' or the general loader, depending on bill mode.
Imports System.Data.SqlClient
Partial Public Class ReturnSales
    Inherits System.Windows.Forms.Form

    Private Sub dgbill_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                Dim Row As Integer = .CurrentCell.RowIndex
                Dim Fdesc() As String
                Dim ActualDesc, Code, Batch As String
                Dim Free As Integer

                ActualDesc = "" : Code = "" : Batch = ""
                With .CurrentRow
                    ' Cell 3 holds the description as lines separated by CrLf. The first line is
                    ' the item's own description, and any further lines go into txtDesc. When the
                    ' code cell is blank, Code, Batch and ActualDesc stay empty.
                    If .Cells(1).Value.ToString.Trim <> "" Then
                        Fdesc = Split(.Cells(3).Value.ToString, vbCrLf)
                        txtDesc.Text = ""
                        For i As Integer = 1 To (Fdesc.Length - 1)
                            txtDesc.Text = txtDesc.Text.Trim & vbCrLf & Fdesc(i) & vbCrLf
                        Next
                        Code = .Cells(1).Value.ToString
                        Batch = .Cells(4).Value.ToString
                        ActualDesc = Fdesc(0)
                    End If
                    Free = 0
                    dgItem.Rows.Clear()
                    ' Only the exact text "Free" in cell 20 marks the row as free; any other value
                    ' leaves Free at 0.
                    If .Cells(20).Value.ToString = "Free" Then Free = 1
                    Dim MRP As Double
                    Dim RRP As Double
                    ' For Inclusive, the unit rate is rebuilt as (cell 17 + cell 11) divided by
                    ' the quantity in cell 6. For example, 110 plus 10 over a quantity of 2 gives
                    ' 60.
                    If cmbVATMethod.Text = "Inclusive" Then
                        MRP = (Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        MRP = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    End If
                    If optInputVat = 0 Then
                        ' With optInputVat 0, the tax rate in cell 13 is stripped from cell 19
                        ' before dividing by quantity. For example, 236 at 18 gives 236*100/118 =
                        ' 200, and over a quantity of 2 that is 100.
                        RRP = (Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) * 100) / (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        RRP = Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    End If
                    ' Column 7 is left blank so the unit combo below can fill it. Cell 18 goes in
                    ' as an amount per unit, and column 21 starts at "0.00".
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, ActualDesc, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", FormatNumber(MRP, SRD), .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, .Cells(12).Value.ToString, .Cells(13).Value.ToString, .Cells(14).Value.ToString, .Cells(15).Value.ToString, .Cells(16).Value.ToString, .Cells(17).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) / Val(.Cells(6).Value.ToString.Replace(",", "")), .Cells(19).Value.ToString, Free, "0.00", FormatNumber(RRP, SRD), FormatNumber(MRP, SRD))
                    Dim ct As New DataGridViewComboBoxCell
                    ' The combo cell in dgItem's only row gets the bill row's unit as an item and
                    ' as its value before UnitAdder runs for that item code.
                    ct = CType(dgItem.Rows(0).Cells(7), DataGridViewComboBoxCell)
                    ct.Items.Add(.Cells(7).Value.ToString)
                    ct.Value = .Cells(7).Value.ToString
                    UnitAdder(.Cells(1).Value.ToString, 0)
                    Dim SqlConn As New SqlClient.SqlConnection
                    SqlConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
                    SqlConn.Open()
                    Dim SqlCmd As SqlClient.SqlCommand = SqlConn.CreateCommand
                    ' LIKE is used with the code and batch as parameters, and only the first row
                    ' the reader returns is shown.
                    SqlCmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @Code AND Batch LIKE @Batch"
                    SqlCmd.Parameters.AddWithValue("@Code", Code)
                    SqlCmd.Parameters.AddWithValue("@Batch", Batch)
                    Dim SqlReader As SqlClient.SqlDataReader = SqlCmd.ExecuteReader
                    SqlCmd.Dispose()
                    lblStock.Text = ""
                    If SqlReader.Read = True Then
                        ' Stock shown is Stock plus OStock. Users with TransPerm below 4 also see
                        ' the purchase price.
                        If TransPerm < 4 Then lblStock.Text = "Group : " & SqlReader("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(SqlReader("Stock")) + Val(SqlReader("OStock")), QtyDecimal) & " " & SqlReader("Unit").ToString & " | P.Price : " & FormatNumber(SqlReader("PurchasePrice"), 2) Else lblStock.Text = "Group : " & SqlReader("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(SqlReader("Stock")) + Val(SqlReader("OStock")), QtyDecimal) & " " & SqlReader("Unit").ToString
                    End If
                    SqlReader.Close()
                    SqlConn.Close()
                    ' Footer row 0 keeps running totals, so each one drops by this row's value.
                    ' Cell 8 drops by quantity times rate, e.g. 3 * 50 = 150.
                    footer.Rows(0).Cells(6).Value = FormatNumber((Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", ""))), QtyDecimal)
                    footer.Rows(0).Cells(8).Value = FormatNumber((Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(8).Value.ToString.Replace(",", "")))), SRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber((Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber((Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber((Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber((Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber((Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", ""))), SRD)
                    ' lblTotal follows the footer's cell 17 total.
                    lblTotal.Text = FormatNumber((Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(19).Value = FormatNumber((Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - Val(.Cells(19).Value.ToString.Replace(",", ""))), SRD)
                    ' A non-empty cell 18 is logged in dgDeduct with its code, batch and
                    ' comma-free amount.
                    If .Cells(18).Value.ToString.Trim <> "" Then dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, .Cells(18).Value.ToString.Trim.Replace(",", ""))
                End With
                ' The row is removed only after every read through CurrentRow, since those reads
                ' refer to it.
                .Rows.RemoveAt(Row)
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        txtRoundOff.Text = ""
        ' The adjustment is the grand total rounded to a whole number, away from zero, minus the
        ' total. So 1234.50 gives 0.50 and 1234.40 gives -0.40.
        If chkRoundOff.Checked = True Then txtRoundOff.Text = FormatNumber((System.Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero)) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
    End Sub
    Private Sub cmbSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.GotFocus
        ' Clears the placeholder so typing starts from an empty box.
        If cmbSearch.Text.Trim = "Search..." Then cmbSearch.Text = ""
    End Sub
    Private Sub cmbSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' In Fast and Fast2 modes, Enter loads the typed text as a barcode, unless it is empty
            ' or the placeholder.
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loaderBarcode(cmbSearch.Text.Trim)
            ElseIf TypeAndSearch = True Then
                dgItem.Focus()
                If BoolQtyOnRate = False Then
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(6)
                Else
                    dgItem.CurrentCell = dgItem.Rows(0).Cells(14)
                End If
            Else
                If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim, False)
            End If
            ' Marks the Enter key handled so it is not passed on to the combo box.
            e.Handled = True
        Else
            If cmbBillMode.Text = "Fast" Or cmbBillMode.Text = "Fast2" Then
                ' Fast modes accept only ASCII letters, digits and backspace, and beep on anything
                ' else.
                If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
                    If e.KeyChar <> ChrW(Keys.Back) Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            Else
                ' Other modes block square brackets and turn an apostrophe into a backtick as it
                ' is typed.
                If e.KeyChar = "[" Or e.KeyChar = "]" Then
                    e.Handled = True
                    Beep()
                ElseIf e.KeyChar = "'" Then
                    e.KeyChar = Char.Parse("`")
                End If
            End If
        End If
    End Sub
    Private Sub cmbSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.LostFocus
        ' Restores the placeholder when the box is left empty, matching the checks on "Search..."
        ' above.
        If cmbSearch.Text.Trim = "" Then cmbSearch.Text = "Search..."
    End Sub
End Class
