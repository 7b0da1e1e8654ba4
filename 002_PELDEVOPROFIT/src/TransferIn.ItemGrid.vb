' Handles the item grid of a transfer-in form. A click on column 0 of a row passes that row's
' cells to NewItemStockAdder. Unless that call returns 2, the row is copied into the bill grid and
' dgAdd, its quantity and two amounts are added to the footer totals, and the search controls are
' reset according to the bill mode. Editing the unit column reads prices and a unit factor from
' the ITEMS or UNITS tables, and moving the selection shows the item's group and stock. Key
' handlers limit what can be typed, and the date picker relabels the tax columns as VAT or GST.
Imports System.Data.SqlClient
Partial Public Class TransferIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column 0 works as a commit button. If its text is "Add", the row is appended to dgbill with
    ''' serial rwCnt + 1. Otherwise the text is a serial number, and the row is put back at that
    ''' position: a value of "3" inserts at index 2 and keeps serial 3. Clicks on any other column
    ''' only record jItemRow.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        Dim x As Integer
        Try
            With dgItem
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .CurrentRow
                        ' Every numeric cell has its commas removed before Val, because Val stops
                        ' at the first comma: Val("1,250.50") gives 1, while Val("1250.50") gives
                        ' 1250.5. The item group comes from cmbItemGroup rather than from the row.
                        x = NewItemStockAdder(.Cells(1).Value.ToString.Trim, .Cells(2).Value.ToString.Trim, .Cells(3).Value.ToString.Trim, cmbItemGroup.Text.Trim, .Cells(4).Value.ToString.Trim, .Cells(5).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), False, Val(.Cells(13).Value.ToString.Trim.Replace(",", "")), False)
                        ' A return of 2 abandons the add before any grid or footer is touched.
                        If x = 2 Then Exit Sub
                        ' dgAdd receives the code, the batch and the unit factor times the
                        ' quantity. For example, cell 13 = 12 and cell 6 = 2 gives 24.
                        dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

                        If .Cells(0).Value.ToString = "Add" Then
                            ' Cell 3 and txtDesc are joined on two lines in one cell. The quantity
                            ' uses QtyDecimal places and the money columns use 2. Bill column 13
                            ' holds the unformatted product of factor and quantity, matching the
                            ' value sent to dgAdd.
                            dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), (Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", ""))), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2), cmbItemGroup.Text.Trim)
                            rwCnt += 1
                        Else
                            dgbill.Rows.Insert(Val(.Cells(0).Value) - 1, .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(9).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(10).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), 2), (Val(.Cells(13).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", ""))), FormatNumber(Val(.Cells(14).Value.ToString.Trim.Replace(",", "")), 2), FormatNumber(Val(.Cells(15).Value.ToString.Trim.Replace(",", "")), 2), cmbItemGroup.Text.Trim)
                        End If
                        ' The factor is set back to 1 only after both dgbill and dgAdd have used
                        ' it.
                        .Cells(13).Value = 1 'UnitValue

                        ' Footer row 0 holds running totals, stored as formatted text, so commas
                        ' are stripped before adding. For example, "1,000" plus a quantity of 5
                        ' becomes "1,005" followed by QtyDecimal decimals.
                        CType(footer, DataGridView).Rows(0).Cells(6).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                        CType(footer, DataGridView).Rows(0).Cells(14).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(14).Value.ToString.Replace(",", "")) + Val(.Cells(14).Value.ToString.Replace(",", "")), 2)
                        CType(footer, DataGridView).Rows(0).Cells(15).Value = FormatNumber(Val(CType(footer, DataGridView).Rows(0).Cells(15).Value.ToString.Replace(",", "")) + Val(.Cells(15).Value.ToString.Replace(",", "")), 2)
                    End With
                    ' Both mode groups clear the item grid and restore the default description.
                    ' Normal and Fast send focus back to the search box; Normal2 and Fast2 send it
                    ' to the description and also clear the group unless chkItemGroup is checked.
                    ' Any other mode leaves the grid as it is.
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
                        If Not chkItemGroup.Checked Then cmbItemGroup.Text = ""
                    End If
                End If
            End With
        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try
    End Sub
    ''' <summary>
    ''' Square brackets are refused and a single quote is replaced by a backquote. cmbArea,
    ''' txtBillNumber and the column 5 editor apply the same filter.
    ''' </summary>
    Private Sub cmbItemGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemGroup.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' e.FormattedValue is the text typed into the unit column, which is not yet committed. Setting
    ''' Cancel keeps the user in the cell until unitCalc accepts the unit.
    ''' </summary>
    Private Sub dgItem_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        With dgItem
            If .CurrentCell.ColumnIndex = 7 Then
                If unitCalc(e.FormattedValue, Val(.CurrentRow.Cells(12).Value.ToString.Replace(",", ""))) = False Then
                    e.Cancel = True
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' A factor of zero is accepted without any lookup. Otherwise the method first looks for an
    ''' ITEMS row with the same code, batch and unit, which gives a factor of 1. If there is none,
    ''' it looks for a UNITS row with the same code and unit, which gives that row's UnitValue.
    ''' Either match rewrites the prices in cells 8–10 and the factor in cell 13. It returns False
    ''' only when neither table matches.
    ''' </summary>
    Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        ' Zero compares exactly even though the literal is a Single and valUnit is a Double.
        If valUnit = 0.0F Then
            unitCalc = True
            Exit Function
        End If
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
        cn.Open()
        Try
        Dim cmd As SqlCommand
        cmd = cn.CreateCommand
        With dgItem.CurrentRow
            If Not .Cells(1).Value.ToString = "" Then
                cmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", strUnit)
            End If
            Dim rsUnt As SqlDataReader
            rsUnt = cmd.ExecuteReader
            cmd.Dispose()
            If rsUnt.Read Then
                .Cells(8).Value = FormatNumber(rsUnt.Item("PurchasePrice"), 2)
                .Cells(9).Value = FormatNumber(rsUnt.Item("SalesPrice"), 2)
                .Cells(10).Value = FormatNumber(rsUnt.Item("MRP"), 2)
                ' A match in ITEMS means the unit typed is the item's own unit, so the factor is
                ' 1.
                .Cells(13).Value = "1"
                unitCalc = True
            Else
                rsUnt.Close()
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", strUnit)
                rsUnt = cmd.ExecuteReader
                cmd.Dispose()
                If rsUnt.Read Then
                    .Cells(8).Value = FormatNumber(rsUnt.Item("PurchasePrice"), 2)
                    .Cells(9).Value = FormatNumber(rsUnt.Item("SalesPrice"), 2)
                    .Cells(10).Value = FormatNumber(rsUnt.Item("MRP"), 2)
                    ' dgItem_CellClick later multiplies this factor by the quantity.
                    .Cells(13).Value = rsUnt.Item("UnitValue")
                    unitCalc = True
                Else
                    MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                    unitCalc = False
                End If
            End If
            rsUnt.Close()
            cn.Close()
        End With
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' The DataGridView reuses its editing TextBox, so the handlers are removed before being added
    ''' again. Without that, each edit would attach another copy and every key would be processed
    ''' several times. The unit column (7) gets no handlers, so any text can be typed there and
    ''' Enter is not routed to dgItemKeyPress from that editor.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        With dgItem
            If TypeOf e.Control Is TextBox Then
                RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
                RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            End If
            If Not .CurrentCell.ColumnIndex = 7 Then
                AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
                AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            End If
        End With
    End Sub
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            With dgItem
                jItemRow = .CurrentCell.RowIndex
                dgItemKeyPress()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Column 5 is free text with the bracket and quote filter. Every other column handled here
    ''' accepts only digits, backspace and a decimal point.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
                Exit Sub
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
                Exit Sub
            End If
        Else
            If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If
            If e.KeyChar = "." Then
                ' A second point is allowed when the whole text is selected, because typing
                ' replaces it. With "2.5" fully selected, "." is accepted; with the caret after
                ' "2.5", it is refused.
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
        If e.KeyCode = Keys.Enter Then
            ' Only the row is recorded here; dgItem_KeyPress does the work for Enter.
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgItem.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            dgItemKeyPress()
            ' Marking the key handled stops the grid from processing the Return character any
            ' further.
            e.Handled = True
        End If
    End Sub
    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        ' New rows and rows without an item code are skipped, so no query runs for them.
        If Not IsNothing(dgItem.CurrentRow) AndAlso Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim strItem As String
            Dim strBatch As String
            Dim cn As New SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
            cn.Open()
            Try
            Dim cmd As SqlCommand
            cmd = cn.CreateCommand
            strItem = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            strBatch = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@ItemCode", strItem)
            cmd.Parameters.AddWithValue("@Batch", strBatch)
            Dim rs As SqlDataReader
            rs = cmd.ExecuteReader
            cmd.Dispose()
            lblStock.Text = ""
            If rs.Read Then
                ' The stock shown is Stock plus OStock. For example, 10 and 2.5 with QtyDecimal =
                ' 2 gives "Group : X | Stock : 12.50" followed by the unit.
                lblStock.Text = "Group : " & rs.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rs.Item("Stock")) + Val(rs.Item("OStock")), QtyDecimal) & " " & rs.Item("Unit").ToString
                If Not chkItemGroup.Checked Then cmbItemGroup.Text = rs.Item("ItemGroup").ToString
            End If
            rs.Close()
            cn.Close()
            Finally
                cn.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The description box is in the tab order only in the modes where dgItem_CellClick sends focus
    ''' to it.
    ''' </summary>
    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBillMode.SelectedIndexChanged
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else : txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub
    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowZeroStock.CheckedChanged
        ' The grid is emptied so that the next search fills it again under the new setting.
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub
    Private Sub dtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDate.ValueChanged
        ' Dates before the cutoff use the VAT label; dates on or after it use GST.
        If dtDate.Value < #7/1/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub
    ''' <summary>
    ''' Stores the label in strGstVat and renames the tax column of both the bill grid and the item
    ''' grid to match.
    ''' </summary>
    Private Sub GstVat(GV As String)
        strGstVat = GV
        colBillTax.HeaderText = GV & "(%)"
        colItemTax.HeaderText = GV & "(%)"
    End Sub
    Private Sub txtBillNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBillNumber.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter moves focus on to txtadd instead of inserting a character.
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
            Exit Sub
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

End Class
