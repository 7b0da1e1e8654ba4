' Manages the purchase form's item-entry grid (dgItem) and bill grid (dgbill). It looks up unit
' prices, filters keystrokes and refreshes the stock label, and it moves a bill line back into the
' entry grid for editing. Pressing Enter, either in a cell's editing textbox or on the grid
' itself, records the row in jItemRow and hands control to dgItemKeyPress. Double-clicking a bill
' row copies it into dgItem, subtracts its figures from the footer totals and lblTotal, and then
' deletes it. Every database lookup opens its own connection from ServerName and DBName. Prices
' are formatted with PRD decimals and quantities with QtyDecimal.
Partial Public Class OrderPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True without any lookup when valUnit is 0. Otherwise it prices the current dgItem
    ''' row in strUnit. A match in ITEMS (same code, batch and unit) sets the conversion factor in
    ''' cell 19 to "1". Failing that, a match in UNITS supplies the factor from UnitValue; for
    ''' example, a UnitValue of 12 puts 12 in cell 19. When neither table matches, it warns "Invalid
    ''' Unit." and returns False.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        Dim boolUnit As Boolean = True
        If valUnit = 0 Then
            boolUnit = True
        Else

            Dim con As New SqlClient.SqlConnection
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            con.Open()
            Dim cmd As SqlClient.SqlCommand = con.CreateCommand
            Dim drow As DataGridViewRow = dgItem.CurrentRow
            If drow.Cells(1).Value.ToString <> "" Then
                cmd.CommandText = "SELECT Unit, PurchasePrice, SalesPrice, MRP FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit Like @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", drow.Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Batch", drow.Cells(4).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
            End If

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            If dr.Read = True Then
                drow.Cells(8).Value = FormatNumber(dr.Item("PurchasePrice"), PRD)
                drow.Cells(9).Value = FormatNumber(dr.Item("SalesPrice"), PRD)
                drow.Cells(10).Value = FormatNumber(dr.Item("MRP"), PRD)
                ' The unit matched the item's own row, so one entered unit equals one stock unit.
                drow.Cells(19).Value = "1"
                boolUnit = True
            Else
                ' The first reader must be closed before the same connection can run the UNITS
                ' query.
                dr.Close()
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT UnitValue, PurchasePrice, SalesPrice, MRP FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                cmd.Parameters.AddWithValue("@ItemCode", drow.Cells(1).Value.ToString)
                cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                dr = cmd.ExecuteReader
                cmd.Dispose()
                If dr.Read = True Then
                    drow.Cells(8).Value = FormatNumber(dr.Item("PurchasePrice"), PRD)
                    drow.Cells(9).Value = FormatNumber(dr.Item("SalesPrice"), PRD)
                    drow.Cells(10).Value = FormatNumber(dr.Item("MRP"), PRD)
                    drow.Cells(19).Value = dr.Item("UnitValue")
                    boolUnit = True
                Else
                    MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                    boolUnit = False
                End If
            End If
            dr.Close()
            con.Close()

            drow = Nothing
        End If
        unitCalc = boolUnit
    End Function

    ''' <summary>
    ''' Column 7 holds a combo box cell, so its editor is not cast to TextBox. The grid reuses
    ''' editing controls, and removing the handlers before adding them keeps each key from firing
    ''' the same handler several times.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If Not dgItem.CurrentCell.ColumnIndex = 7 Then
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Enter inside an editing textbox records the row and starts the same processing as Enter on
    ''' the grid.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub


    ''' <summary>
    ''' Column 5 takes free text: square brackets are rejected and an apostrophe becomes a backtick.
    ''' Every other column accepts only digits, Backspace and a single decimal point.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not e.KeyChar = ControlChars.Back And Not e.KeyChar = "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If

            If e.KeyChar = "." Then
                ' A point is allowed when the whole text is selected, because typing replaces it.
                ' With "12.5" fully selected, "." is accepted; with only "5" selected, it beeps
                ' because a point remains in the text.
                If Not CType(sender, TextBox).SelectedText.Length = CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyPress, so jItemRow is already set when dgItem_KeyPress calls
    ''' dgItemKeyPress.
    ''' </summary>
    Private Sub dgItem_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub dgItem_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles dgItem.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            dgItemKeyPress()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Puts a bill line back into dgItem for editing, then takes its values out of the totals and
    ''' removes it from the bill.
    ''' </summary>
    Private Sub dgbill_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgbill.CellDoubleClick
        ' Any exception silently stops the remaining steps, and the steps already done stay done.
        Try
            With dgbill
                Dim bRow As Integer = .CurrentCell.RowIndex

                Dim strBatch As String = ""
                Dim strName As String = ""
                Dim strItemCode As String = ""
                With .CurrentRow
                    If Not .Cells(1).Value.ToString.Trim = "" Then
                        ' The description cell stores the name on its first line and any extra
                        ' description lines after it; lines from index 1 on are copied to txtDesc.
                        Dim strDesc As String() = Split(.Cells(3).Value.ToString, vbCrLf)

                        txtDesc.Text = ""
                        For intdesc As Integer = 1 To strDesc.Length - 1
                            txtDesc.Text = txtDesc.Text.Trim & vbCrLf & strDesc(intdesc) & vbCrLf
                        Next
                        strItemCode = .Cells(1).Value.ToString
                        strBatch = .Cells(4).Value.ToString
                        strName = strDesc(0)
                    End If

                    Dim IsFree As Integer = 0
                    dgItem.Rows.Clear()
                    If .Cells(20).Value.ToString = "Free" Then
                        IsFree = 1
                    End If

                    Dim prate As Double

                    ' For the Inclusive VAT method, the rate is rebuilt as the sum of cells 18 and
                    ' 12 divided by the quantity in cell 6; for example, (1,000 + 50) / 10 gives
                    ' 105. Commas are stripped first because Val stops at a comma, reading "1,050"
                    ' as 1.
                    If cmbVATMethod.Text = "Inclusive" Then
                        prate = (Val(.Cells(18).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))) / Val(.Cells(6).Value.ToString.Trim.Replace(",", ""))
                    Else
                        prate = Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))
                    End If

                    ' Cell 19 of the new row is the bill's cell 19 divided by the quantity, and
                    ' the rate is written both to column 8 and to column 22.
                    dgItem.Rows.Add(.Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, strName, .Cells(4).Value.ToString, .Cells(5).Value.ToString, .Cells(6).Value.ToString, "", FormatNumber(prate, PRD), .Cells(9).Value.ToString, .Cells(10).Value.ToString, .Cells(11).Value.ToString, _
                    .Cells(12).Value.ToString, .Cells(13).Value.ToString, .Cells(14).Value.ToString, .Cells(15).Value.ToString, .Cells(16).Value.ToString, .Cells(17).Value.ToString, .Cells(18).Value.ToString, Val(.Cells(19).Value.ToString.Replace(",", "")) / Val(.Cells(6).Value.ToString.Replace(",", "")), IsFree, "0.00", FormatNumber(prate, PRD), FormatNumber(Val(.Cells(9).Value.ToString.Replace(",", "")), PRD))
                    ' The bill row's unit is seeded as the combo's item and value before UnitAdder
                    ' is called with the item code.
                    Dim cmbU As New DataGridViewComboBoxCell
                    cmbU = DirectCast(dgItem.Rows(0).Cells(7), DataGridViewComboBoxCell)
                    cmbU.Items.Add(.Cells(7).Value.ToString)
                    cmbU.Value = .Cells(7).Value.ToString
                    UnitAdder(.Cells(1).Value.ToString, 0)

                    Dim con As New SqlClient.SqlConnection
                    con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
                    con.Open()
                    Dim cmd As SqlClient.SqlCommand = con.CreateCommand
                    ' This is the same stock lookup as dgItem_SelectionChanged, with on-hand stock
                    ' shown as Stock plus OStock.
                    cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
                    cmd.Parameters.AddWithValue("@ItemCode", strItemCode)
                    cmd.Parameters.AddWithValue("@Batch", strBatch)
                    Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                    cmd.Dispose()
                    lblStock.Text = ""
                    If dr.Read = True Then
                        lblStock.Text = "Group : " & dr.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dr.Item("Stock")) + Val(dr.Item("OStock")), QtyDecimal) & " " & dr.Item("Unit").ToString
                    End If
                    dr.Close()
                    con.Close()


                    ' The footer row keeps running totals, so this line's figures are subtracted.
                    ' Cell 8 drops by quantity × rate; for example, a footer value of 5,000.00
                    ' less 10 × 105 becomes 3,950.00.
                    With CType(footer, DataGridView).Rows
                        .Item(0).Cells(6).Value = FormatNumber(Val(.Item(0).Cells(6).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)

                        .Item(0).Cells(8).Value = FormatNumber(Val(.Item(0).Cells(8).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(6).Value.ToString.Replace(",", "")) * Val(dgbill.Rows(bRow).Cells(8).Value.ToString.Replace(",", "")), PRD)
                        .Item(0).Cells(12).Value = FormatNumber(Val(.Item(0).Cells(12).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(12).Value.ToString.Replace(",", "")), PRD)
                        .Item(0).Cells(13).Value = FormatNumber(Val(.Item(0).Cells(13).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(13).Value.ToString.Replace(",", "")), PRD)
                        .Item(0).Cells(15).Value = FormatNumber(Val(.Item(0).Cells(15).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(15).Value.ToString.Replace(",", "")), PRD)
                        .Item(0).Cells(17).Value = FormatNumber(Val(.Item(0).Cells(17).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(17).Value.ToString.Replace(",", "")), PRD)
                        .Item(0).Cells(18).Value = FormatNumber(Val(.Item(0).Cells(18).Value.Replace(",", "")) - Val(dgbill.Rows(bRow).Cells(18).Value.ToString.Replace(",", "")), PRD)

                        lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - (Val(dgbill.Rows(bRow).Cells(18).Value.ToString.Replace(",", ""))), PRD)
                    End With
                End With

                ' The row is removed only after the totals have been updated, because they read
                ' its values through bRow.
                dgbill.Rows.RemoveAt(bRow)
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the stock label whenever the current dgItem row has an item code in cell 1.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgItem.SelectionChanged
        If Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim con As New SqlClient.SqlConnection
            con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            con.Open()
            Dim cmd As SqlClient.SqlCommand = con.CreateCommand

            Dim strCode As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Dim itemBatch As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd.Parameters.AddWithValue("@ItemCode", strCode)
            cmd.Parameters.AddWithValue("@Batch", itemBatch)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            ' Cleared first so that an unmatched code or batch leaves no stock text from the
            ' previous row.
            lblStock.Text = ""
            If dr.Read = True Then
                lblStock.Text = "Group : " & dr.Item("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(dr.Item("Stock")) + Val(dr.Item("OStock")), QtyDecimal) & " " & dr.Item("Unit").ToString
            End If
            dr.Close()
            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' With the Exclusive method, the amount column is editable only when BoolQtyOnRate is set.
    ''' Rows already entered were priced under the old method, so the grid is cleared, and any
    ''' discount percentage is applied again.
    ''' </summary>
    Private Sub cmbVATMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVATMethod.SelectedIndexChanged
        If cmbVATMethod.Text = "Exclusive" And BoolQtyOnRate = False Then
            ColItemAmount.ReadOnly = True
        Else
            ColItemAmount.ReadOnly = False
        End If
        dgItem.Rows.Clear()
        cmbSearch.Focus()
        If Not txtDiscAllPercent.Text.Trim = "" Then
            DiscPercentCalc()
        End If
    End Sub

    Private Sub cmbBillMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbBillMode.SelectedIndexChanged
        ' Only the Fast2 and Normal2 bill modes include the description box in the Tab order.
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves on to the search box; other keys are filtered the same way as column 5 of the
    ''' item grid.
    ''' </summary>
    Private Sub cmbArea_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmbArea.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' Changing the zero-stock option clears the entry grid and returns focus to the search box.
    ''' </summary>
    Private Sub chkShowZeroStock_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

End Class
