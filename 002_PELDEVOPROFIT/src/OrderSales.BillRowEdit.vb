' Lets a bill row be pulled back into the item entry grid for editing, and keeps the form title
' and round-off figure current. Double-clicking a row in dgbill copies it into the single-row
' dgItem, fills its unit combo, and shows stock details read from the ITEMS table. It then takes
' that row's amounts off the footer totals and lblTotal, and finally deletes the row from dgbill.
' The round-off checkbox computes the gap between the grand total and its nearest whole number.
Imports System.Data.SqlClient
Imports System.Math
Imports DGVfooter_Basic

Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the window title from the customer name and header selections, for example "name -
    ''' header".
    ''' </summary>
    Private Sub cmbHeader_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHeader.SelectedIndexChanged
        Me.Text = cmbname.Text & " - " & cmbHeader.Text
    End Sub

    ''' <summary>
    ''' Any exception is caught and discarded, so steps already done stay done and the rest are
    ''' skipped; the row is removed only if every step before the removal succeeds.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        Try
            With Me.dgbill
                ' The row index is captured first because the removal at the end happens after the
                ' grid has been read and edited.
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                Dim str As String = ""
                Dim code As String = ""
                Dim batch As String = ""
                With .CurrentRow
                    ' Only rows with a nonblank column 1 supply code, batch and name; otherwise
                    ' all three stay empty and the stock query searches with empty patterns.
                    If .Cells(1).Value.ToString.Trim <> "" Then
                        ' Column 3 holds the name on its first line and description lines after
                        ' it; the first line becomes the item name and the rest are rebuilt into
                        ' txtDesc.
                        Dim str2 As String() = Split(.Cells(3).Value.ToString, vbNewLine)
                        txtDesc.Text = ""
                        For i = 1 To str2.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim & vbNewLine & str2(i) & vbNewLine
                        Next
                        code = .Cells(1).Value.ToString
                        batch = .Cells(4).Value.ToString
                        str = str2(0)
                    End If

                    Dim Free As Integer = 0
                    dgItem.Rows.Clear()
                    If .Cells(20).Value.ToString = "Free" Then
                        Free = 1
                    End If
                    Dim net As Double
                    ' With inclusive VAT, the per-unit figure is (column 17 + column 11) /
                    ' quantity in column 6; for example, (1,100 + 50) / 10 = 115.
                    If cmbVATMethod.Text = "Inclusive" Then
                        net = ((Val(.Cells(17).Value.ToString.Trim.Replace(",", "")) + _
                                 Val(.Cells(11).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", "")))
                    Else
                        net = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    End If

                    Dim vat As Double
                    ' When optInputVat is 0, column 19 has the rate from column 13 taken out
                    ' before dividing by quantity: 120 × 100 / (100 + 20) / 2 = 50. Otherwise it
                    ' is simply 120 / 2 = 60.
                    If optInputVat = 0 Then
                        vat = Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) * 100 / (100 + Val(.Cells(13).Value.ToString.Trim.Replace(",", ""))) _
                            / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        vat = Val(.Cells(19).Value.ToString.Trim.Replace(",", "")) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    End If

                    ' dgItem was just cleared, so this becomes row 0; column 18 is stored per unit
                    ' by dividing by quantity, and the Free flag lands in column 20.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, str, .Cells(4).Value.ToString, .Cells(5).Value.ToString, _
                                         .Cells(6).Value.ToString, "", FormatNumber(net, SRD), .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, _
                                         .Cells(12).Value.ToString, .Cells(13).Value.ToString, .Cells(14).Value.ToString, .Cells(15).Value.ToString, .Cells(16).Value.ToString, _
                                         .Cells(17).Value.ToString, Val(.Cells(18).Value.ToString.Replace(",", "")) / Val(.Cells(6).Value.ToString.Replace(",", "")) _
                                         , .Cells(19).Value.ToString, Free, "0.00", FormatNumber(vat, SRD), FormatNumber(net, SRD))

                    ' The unit combo of the new row gets the bill's unit as its only item so the
                    ' value can be selected; a combo cell rejects a value missing from its items.
                    Dim cmbCell As New DataGridViewComboBoxCell()
                    cmbCell = dgItem.Rows(0).Cells(7)
                    cmbCell.Items.Add(.Cells(7).Value.ToString)
                    cmbCell.Value = .Cells(7).Value.ToString

                    UnitAdder(.Cells(1).Value.ToString, 0)

                    Using connection As SqlConnection = New SqlConnection()
                    connection.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & _
                        DBName & ";User Id=UserPeldevoProfit;Password='<password>'"
                    connection.Open()
                    Dim command As SqlCommand = connection.CreateCommand
                    ' Stock is read from ITEMS using the code and batch taken from the row, passed
                    ' as parameters.
                    command.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @code AND " & _
                        "Batch LIKE @batch"
                    command.Parameters.AddWithValue("@code", code)
                    command.Parameters.AddWithValue("@batch", batch)

                    Dim reader As SqlDataReader

                    reader = command.ExecuteReader()
                    command.Dispose()
                    lblStock.Text = ""
                    If reader.Read Then
                        ' Users with TransPerm below 4 also see the purchase price; everyone sees
                        ' group, combined Stock plus OStock, and unit.
                        If TransPerm < 4 Then
                            lblStock.Text = "Group : " & reader.Item("ItemGroup").ToString & _
                                " | Stock : " & FormatNumber( _
                                                            Val(reader.Item("Stock")) + _
                                                            Val(reader.Item("OStock")), _
                                                            QtyDecimal) & " " & reader.Item("Unit").ToString & " | P.Price : " & FormatNumber(reader.Item("PurchasePrice"), 2)
                        Else
                            lblStock.Text = "Group : " & reader.Item("ItemGroup").ToString & _
                                " | Stock : " & FormatNumber( _
                                                            Val(reader.Item("Stock")) + _
                                                            Val(reader.Item("OStock")), _
                                                            QtyDecimal) & " " & reader.Item("Unit").ToString
                        End If
                    End If
                    reader.Close()
                    connection.Close()
                    End Using

                    ' Each footer total is reduced by the row's matching value, the reverse of
                    ' adding the row; for example, a quantity total of 15 minus a row quantity of
                    ' 10 gives 5.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - _
                                                                Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                    ' The column 8 total is reduced by quantity times the per-unit value, because
                    ' the footer holds the extended amount.
                    footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - _
                                                                (Val(.Cells(6).Value.ToString.Replace(",", "")) * _
                                                                Val(.Cells(8).Value.ToString.Replace(",", ""))), SRD)
                    footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - _
                                                                Val(.Cells(11).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - _
                                                                Val(.Cells(12).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - _
                                                                Val(.Cells(14).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - _
                                                                Val(.Cells(16).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - _
                                                                Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)

                    ' lblTotal tracks column 17, so it is reduced by the same amount as footer
                    ' column 17.
                    lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - _
                                                Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                    footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - _
                                                                  Val(.Cells(19).Value.ToString.Replace(",", "")), SRD)
                End With
                ' The row is removed only after its values have been copied out and subtracted, so
                ' a second double-click cannot subtract it twice.
                .Rows.RemoveAt(rowIndex)
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkRoundOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoundOff.CheckedChanged
        txtRoundOff.Text = ""
        If chkRoundOff.Checked = True Then
            ' The round-off is the rounded grand total minus the grand total: 1,234.56 gives 0.44,
            ' 1,234.40 gives -0.40, and 1,234.50 rounds away from zero to give 0.50. Unchecking
            ' leaves the box empty.
            txtRoundOff.Text = FormatNumber(Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
        End If
    End Sub
End Class
