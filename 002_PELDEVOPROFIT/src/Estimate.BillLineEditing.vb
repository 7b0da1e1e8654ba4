' Moves bill lines between the bill grid (dgbill) and the single-row item entry grid (dgItem), and
' keeps prices, cost and keyboard input in that entry row consistent. unitCalc reprices the
' current dgItem row when its unit changes, looking first in ITEMS and then in UNITS. The key
' handlers filter what can be typed into dgItem cells and send Enter to dgItemKeyPress after
' recording the active row in jItemRow. A double-click on a bill line copies it into dgItem, shows
' its stock, takes its amounts off the footer totals and lblTotal, and then removes it from the
' bill.
Imports System.Data.SqlClient
Imports DGVfooter_Basic
Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

#Region "CommandRegion"

#Region "Function"

    ''' <summary>
    ''' Returns True unless the unit is in neither table; a zero valUnit returns True at once
    ''' without touching the row. Columns 8, 9, 18 and 19 of dgItem.CurrentRow are overwritten, and
    ''' the price in column 8 follows cmbPriceMode: "MRP", "S. Rate", or wholesale for any other
    ''' text.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        If valUnit = 0 Then Return True
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        con.Open()
        Dim com As SqlCommand = con.CreateCommand

        With dgItem.CurrentRow
            If .Cells(1).Value.ToString <> "" Then
                ' The first lookup matches the item code and batch from columns 1 and 4 together
                ' with the unit. A hit here is the item's own unit, so column 18 is set to "1".
                com.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP, WSPrice " &
                "FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                com.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                com.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                com.Parameters.AddWithValue("@Unit", If(strUnit, ""))
            End If
            Dim dr As SqlDataReader = com.ExecuteReader
            com.Dispose()

            If dr.Read = True Then
                If cmbPriceMode.Text.Trim = "MRP" Then
                    .Cells(8).Value = FormatNumber(dr.Item("MRP"), SRD)
                ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                    .Cells(8).Value = FormatNumber(dr.Item("SalesPrice"), SRD)
                Else
                    .Cells(8).Value = FormatNumber(dr.Item("WSPrice"), SRD)
                End If
                .Cells(9).Value = FormatNumber(dr.Item("MRP"), SRD)
                .Cells(18).Value = "1"
                ' With optInputVat = 0, column 19 is (PurchasePrice*100 + column 13)/100 times
                ' column 6. For example, PurchasePrice 50, column 13 = 5 and column 6 = 2 give
                ' (5000+5)/100*2 = 100.10. Otherwise it is PurchasePrice times column 6.
                If optInputVat = 0 Then
                    .Cells(19).Value = FormatNumber((((dr.Item("PurchasePrice") * 100) +
                                                         Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100) *
                                                    Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                Else
                    .Cells(19).Value = FormatNumber(dr.Item("PurchasePrice") *
                                                   Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                End If
                unitCalc = True
            Else
                ' The first reader must be closed before the same connection can run the fallback
                ' query. Parameters are cleared because the UNITS query drops @Batch.
                dr.Close()
                ' The fallback looks for an alternate unit of the item in UNITS, which has no
                ' batch filter. Its UnitValue goes into column 18 in place of the "1" used for the
                ' base unit.
                com.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP, WSPrice " &
                                  "FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                com.Parameters.Clear()
                com.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                com.Parameters.AddWithValue("@Unit", If(strUnit, ""))

                dr = com.ExecuteReader
                com.Dispose()

                If dr.Read = True Then
                    If cmbPriceMode.Text.Trim = "MRP" Then
                        .Cells(8).Value = FormatNumber(dr.Item("MRP"), SRD)
                    ElseIf cmbPriceMode.Text.Trim = "S. Rate" Then
                        .Cells(8).Value = FormatNumber(dr.Item("SalesPrice"), SRD)
                    Else
                        .Cells(8).Value = FormatNumber(dr.Item("WSPrice"), SRD)
                    End If
                    .Cells(9).Value = FormatNumber(dr.Item("MRP"), SRD)
                    .Cells(18).Value = dr.Item("UnitValue")
                    If optInputVat = 0 Then
                        .Cells(19).Value = FormatNumber((((dr.Item("PurchasePrice") * 100) +
                                                             Val(.Cells(13).Value.ToString.Replace(",", ""))) / 100) *
                                                        Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    Else
                        .Cells(19).Value = FormatNumber(dr.Item("PurchasePrice") *
                                                       Val(.Cells(6).Value.ToString.Replace(",", "")), SRD)
                    End If

                    unitCalc = True
                Else
                    ' A unit found in neither table leaves columns 8, 9, 18 and 19 as they were
                    ' and returns False.
                    MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                    unitCalc = False
                End If
            End If
            dr.Close()

            con.Close()
        End With
    End Function

    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        ' Column 7 holds a DataGridViewComboBoxCell (see the double-click handler), so the TextBox
        ' cast is only made for other columns. The grid reuses its editing control, so handlers
        ' are removed before being added again; this keeps one key press from reaching the same
        ' handler more than once.
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter inside an open cell editor goes to the TextBox, not the grid. The row is therefore
        ' captured here before dgItemKeyPress runs.
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Column 5 takes free text but rejects square brackets, and an apostrophe is swapped for a
        ' backtick as it is typed.
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = ("[") Or e.KeyChar = ("]") Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            ' Every other text column takes only digits, backspace and a decimal point; anything
            ' else is rejected with a beep.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A second point is refused only if the box already has one and not all of its
                ' text is selected. When all the text is selected, the typed point replaces it, so
                ' "12.5" fully selected still accepts ".".
                If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If

    End Sub
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgItem.KeyDown
        ' Enter pressed while the grid itself has focus records the row here. The matching
        ' KeyPress below then runs dgItemKeyPress.
        If e.KeyCode = Keys.Enter Then jItemRow = dgItem.CurrentCell.RowIndex
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        ' Marking the key handled stops the grid's own Enter handling after dgItemKeyPress has
        ' run.
        If e.KeyChar = ChrW(Keys.Return) Then
            dgItemKeyPress()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Reverses the adding of a bill line: its values go back into dgItem, its amounts are taken
    ''' off the footer and lblTotal, and the row is deleted last. If anything fails before RemoveAt,
    ''' the handler exits and the line stays in dgbill.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With dgbill
                Dim RowNo As Integer = .CurrentCell.RowIndex
                Dim CellValue, strCCode, strBatch As String
                CellValue = "" : strCCode = "" : strBatch = ""
                With .CurrentRow
                    If .Cells(1).Value.ToString.Trim <> "" Then
                        ' Column 3 holds the name on its first line and a description on the lines
                        ' after it. The first line goes back to dgItem and the rest to txtDesc.
                        ' Because the text is trimmed before each append, lines "B" and "C" end up
                        ' as "B" CRLF "C" CRLF.
                        Dim StrArr() As String = Split(.Cells(3).Value.ToString, vbCrLf)
                        txtDesc.Text = ""
                        For i = 1 To StrArr.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim & vbCrLf & StrArr(i) & vbCrLf
                        Next
                        strCCode = .Cells(1).Value.ToString
                        strBatch = .Cells(4).Value.ToString
                        CellValue = StrArr(0)
                    End If

                    Dim FreeVal As Integer = 0
                    ' Clearing the grid makes the added line Rows(0), which the combo cell setup
                    ' below depends on.
                    dgItem.Rows.Clear()
                    If .Cells(20).Value.ToString = "Free" Then
                        FreeVal = 1
                    End If

                    Dim TotalCal As Double
                    ' With Inclusive VAT the rate is rebuilt as (column 17 + column 11) / column
                    ' 6. For example, 110 and 10 over 2 give 60.00; otherwise column 8 is reused
                    ' as it is.
                    If cmbVATMethod.Text = "Inclusive" Then
                        TotalCal = (Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) +
                                    Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))) /
                               Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        TotalCal = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    End If

                    Dim tmpCost As Double
                    ' This turns the column 19 total back into a per-unit cost. With optInputVat =
                    ' 0, 210 with column 13 = 5 and column 6 = 2 gives 210*100/105/2 = 100;
                    ' otherwise it is 210/2 = 105.
                    If optInputVat = 0 Then
                        tmpCost = Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) *
                                  100 / (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) /
                                  Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        tmpCost = Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) /
                                  Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    End If

                    ' Column 7 is left blank here and filled through the combo cell below. Column
                    ' 18 becomes column 18 divided by column 6, e.g. 6/2 = 3. Column 20 carries
                    ' the Free flag as 1 or 0.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, _
                                    .Cells(1).Value.ToString, _
                                    .Cells(2).Value.ToString, _
                                    CellValue, _
                                    .Cells(4).Value.ToString, _
                                    .Cells(5).Value.ToString, _
                                    .Cells(6).Value.ToString, _
                                    "", _
                                    FormatNumber(TotalCal, SRD), _
                                    .Cells(9).Value.ToString, _
                                    .Cells(10).Value.ToString, _
                                    .Cells(11).Value.ToString, _
                                    .Cells(12).Value.ToString, _
                                    .Cells(13).Value.ToString, _
                                    .Cells(14).Value.ToString, _
                                    .Cells(15).Value.ToString, _
                                    .Cells(16).Value.ToString, _
                                    .Cells(17).Value.ToString, _
                                    Val(.Cells(18).Value.ToString.Replace(",", "")) /
                                        Val(.Cells(6).Value.ToString.Replace(",", "")), _
                                    .Cells(19).Value.ToString, _
                                    FreeVal, _
                                    "0.00", _
                                    FormatNumber(tmpCost, SRD), _
                                    FormatNumber(TotalCal, SRD))

                    Dim cell00 As New DataGridViewComboBoxCell
                    cell00 = dgItem.Rows(0).Cells(7)
                    ' The line's existing unit is added as a combo item before it is selected, so
                    ' the value is one the cell's list accepts.
                    cell00.Items.Add(.Cells(7).Value.ToString)
                    cell00.Value = .Cells(7).Value.ToString

                    UnitAdder(.Cells(1).Value.ToString, 0)
                    ''''''''''''''''''''''''' show stock and rate '''''''''''''''''''''''''''''
                    Dim con As New SqlConnection
                    con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
                    con.Open()
                    Dim com As SqlCommand = con.CreateCommand
                    com.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    com.Parameters.AddWithValue("@ItemCode", strCCode)
                    com.Parameters.AddWithValue("@Batch", strBatch)
                    Dim dr As SqlDataReader = com.ExecuteReader
                    com.Dispose()
                    lblStock.Text = ""
                    If dr.Read = True Then
                        ' The purchase price is shown only when TransPerm is below 4. The stock
                        ' shown is Stock plus OStock, formatted to QtyDecimal places.
                        If TransPerm < 4 Then
                            lblStock.Text = "Group : " & dr.Item("ItemGroup").ToString & " | Stock : " & _
                             FormatNumber((Val(dr.Item("Stock")) + Val(dr.Item("OStock"))), QtyDecimal) & " " &
                             dr.Item("Unit").ToString &
                             " | P.Price : " & FormatNumber(dr.Item("PurchasePrice"), 2)
                        Else
                            lblStock.Text = "Group : " & dr.Item("ItemGroup").ToString & " | Stock : " & _
                             FormatNumber((Val(dr.Item("Stock")) + Val(dr.Item("OStock"))), QtyDecimal) & " " &
                             dr.Item("Unit").ToString
                        End If

                    End If
                    dr.Close()
                    con.Close()
                    ' Each footer cell has this line's own column value taken off it. Footer
                    ' column 8 is reduced by column 6 times column 8 rather than by a single cell,
                    ' so it sums the product of those two columns.
                    CType(footer, DataGridView).Rows(0).Cells(6).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                    CType(footer, DataGridView).Rows(0).Cells(8).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(8).Value.Replace(",", "")) - (Val((.Cells(6).Value.ToString.Replace(",", ""))) * Val(.Cells(8).Value.ToString.Replace(",", ""))), SRD)
                    CType(footer, DataGridView).Rows(0).Cells(11).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), SRD)
                    CType(footer, DataGridView).Rows(0).Cells(12).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), SRD)
                    CType(footer, DataGridView).Rows(0).Cells(14).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), SRD)
                    CType(footer, DataGridView).Rows(0).Cells(16).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(16).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", "")), SRD)
                    CType(footer, DataGridView).Rows(0).Cells(17).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(17).Value.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                    ' lblTotal is reduced by the same column 17 amount as footer column 17.
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)

                    CType(footer, DataGridView).Rows(0).Cells(19).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(19).Value.Replace(",", "")) - Val(.Cells(19).Value.ToString.Replace(",", "")), SRD)
                End With
                ' Removal comes last because every step above reads this row through CurrentRow.
                .Rows.RemoveAt(RowNo)
            End With
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region

#End Region
End Class
