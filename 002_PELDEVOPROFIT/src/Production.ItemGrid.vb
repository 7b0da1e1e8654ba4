' This partial class of the Production form handles the item grid dgItem and its related input
' controls on an invoice screen. When a row is confirmed by a click on its first column or by
' Enter, the row is stock-checked, then copied into dgbill and dgAdd, and its quantity is added to
' the footer total. How the form resets afterwards depends on cmbBillMode. Database lookups
' validate the unit column, show stock details for the selected row, and fill the spec list. Key
' handlers limit what can be typed and move focus between fields. jItemRow carries the row being
' confirmed from the key events into dgItemKeyPress.
#Region "Imports"
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO.Ports
Imports System.ServiceProcess
Imports System.Data.Odbc
#End Region

Partial Public Class Production
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Cell Click"

    ''' <summary>
    ''' Confirms the row at jItemRow, not the current row. The Enter path captures jItemRow on
    ''' KeyDown, so this works on the row the user was on. Columns used: 1 is the item code, 4 the
    ''' batch, 6 the quantity, 7 the unit and 8 the unit value, matching the lookups in unitCalc.
    ''' </summary>
    Private Sub dgItemKeyPress()
        With dgItem
            With .Rows(jItemRow)
                ' Not binds looser than =, so this reads Not (StockCheck(...) = 0): the row goes
                ' ahead only when StockCheck returns a non-zero or True result. Commas are
                ' stripped before Val because Val stops at the first non-numeric character;
                ' "1,200" would otherwise give 1.
                If Not StockCheck(.Cells(2).Value.ToString.Trim, .Cells(1).Value.ToString.Trim, .Cells(4).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))) = 0 Then
                    ' dgAdd receives the quantity in base units, which is unit value times
                    ' quantity. For example, a quantity of 2.5 with a unit value of 12 gives 30.
                    dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(8).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

                    ' Column 0 holds either "Add" or a bill line number. "Add" appends a new line
                    ' numbered rwCnt + 1.
                    If .Cells(0).Value.ToString = "Add" Then
                        dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                        rwCnt = rwCnt + 1
                    Else
                        ' A line number such as "3" inserts at index 2, so the row takes position
                        ' 3 again. rwCnt is not raised because no new line number is used.
                        dgbill.Rows.Insert(CInt(Val(.Cells(0).Value) - 1), .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                    End If

                    ' Keeps a running quantity total in footer cell 6. For example, "1,234.50"
                    ' plus 2 gives 1236.5, which is then reformatted with QtyDecimal.
                    footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)

                    ' Normal and Fast modes clear the grid and send focus back to the search box
                    ' for the next item.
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
                        ' In any other mode the grid is kept. The current cell goes back to the
                        ' confirmed row, undoing the move down that Enter caused.
                        dgItem.CurrentCell = dgItem.Rows(jItemRow).Cells(dgItem.CurrentCell.ColumnIndex)
                    End If
                End If
            End With
        End With

    End Sub
    ''' <summary>
    ''' Same confirmation as dgItemKeyPress, started by a click on column 0. jItemRow is updated on
    ''' every click, whatever the column.
    ''' </summary>
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgItem.CellClick
        Try
            With dgItem
                jItemRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    With .CurrentRow
                        If Not StockCheck(.Cells(2).Value.ToString.Trim, .Cells(1).Value.ToString.Trim, .Cells(4).Value.ToString.Trim, .Cells(7).Value.ToString.Trim, Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), Val(.Cells(8).Value.ToString.Trim.Replace(",", ""))) = 0 Then
                            dgAdd.Rows.Add(.Cells(1).Value.ToString, .Cells(4).Value.ToString, Val(.Cells(8).Value.ToString.Replace(",", "")) * Val(.Cells(6).Value.ToString.Replace(",", "")))

                            If .Cells(0).Value.ToString = "Add" Then
                                dgbill.Rows.Add(rwCnt + 1, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                                rwCnt = rwCnt + 1
                            Else
                                dgbill.Rows.Insert(CInt(Val(.Cells(0).Value) - 1), .Cells(0).Value.ToString, .Cells(1).Value.ToString, .Cells(2).Value.ToString, .Cells(3).Value.ToString & vbNewLine & txtDesc.Text.Trim, .Cells(4).Value.ToString, .Cells(5).Value.ToString, FormatNumber(Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), QtyDecimal), .Cells(7).Value.ToString, Val(.Cells(8).Value.ToString.Trim.Replace(",", "")))
                            End If
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.ToString.Replace(",", "")) + Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                        End If
                    End With

                    ' Unlike the Enter path, this reset sits outside the stock-check test. In
                    ' Normal/Fast and Normal2/Fast2 modes the grid is cleared even when the row
                    ' was rejected. Other modes leave the grid untouched.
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
                    End If
                End If
            End With
        Catch ex As Exception
            ' A click on a header (row -1) of an empty grid also ends here; it shows nothing.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Alert")
        End Try

    End Sub
    ''' <summary>
    ''' Only the unit column is checked. e.FormattedValue is the text about to be committed. When
    ''' unitCalc returns False the edit is cancelled, so focus stays in the cell.
    ''' </summary>
    Private Sub dgItem_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItem.CellValidating
        If dgItem.CurrentCell.ColumnIndex = 7 Then
            If Not (unitCalc(e.FormattedValue, Val(dgItem.CurrentRow.Cells(8).Value.ToString.Replace(",", "")))) Then e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Accepts strUnit if it is the item's own unit in ITEMS, and then writes "1" to column 8.
    ''' Otherwise it accepts strUnit if UNITS has a row for that item and unit, and copies its
    ''' UnitValue to column 8. If neither matches, it shows "Invalid Unit." and returns False. A
    ''' valUnit of 0 skips every lookup and returns True.
    ''' </summary>
    Public Function unitCalc(ByVal strUnit As String, ByVal valUnit As Double) As Boolean
        unitCalc = True
        If valUnit = 0 Then
            unitCalc = True
        Else
            ' The connection is opened per call from ServerName and DBName and is closed at the
            ' end of the lookup.
            Dim conn As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'")
            conn.Open()
            Dim cmd As SqlCommand = conn.CreateCommand
            With dgItem.CurrentRow
                If .Cells(1).Value.ToString <> "" Then
                    ' LIKE with parameters that carry no wildcard characters matches like
                    ' equality. A % or _ inside the stored or typed values would still act as a
                    ' wildcard.
                    cmd.CommandText = "SELECT Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch AND Unit LIKE @Unit"
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Batch", .Cells(4).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                End If
                Dim rd1 As SqlDataReader = cmd.ExecuteReader
                cmd.Dispose()
                If rd1.Read = True Then
                    .Cells(8).Value = "1"
                    unitCalc = True
                Else
                    ' The first reader must be closed before the same connection can run the
                    ' second query. The parameters are cleared so the new set can be added under
                    ' the same names.
                    rd1.Close()
                    cmd.Parameters.Clear()
                    cmd.CommandText = "SELECT UnitValue FROM UNITS WHERE ItemCode LIKE @ItemCode AND Unit LIKE @Unit"
                    cmd.Parameters.AddWithValue("@ItemCode", .Cells(1).Value.ToString)
                    cmd.Parameters.AddWithValue("@Unit", If(strUnit, ""))
                    rd1 = cmd.ExecuteReader
                    cmd.Dispose()
                    If rd1.Read = True Then
                        .Cells(8).Value = rd1("UnitValue")
                        unitCalc = True
                    Else
                        MsgBox("Invalid Unit.", MsgBoxStyle.Exclamation, "Alert")
                        unitCalc = False
                    End If
                End If
                rd1.Close()
                conn.Close()
            End With
        End If
    End Function
#End Region

#Region "Invoice Preparation"

    ''' <summary>
    ''' The grid reuses its editing TextBox from one cell to the next. Both handlers are removed
    ''' first so they are never attached twice. The unit column (7) gets neither handler, so any
    ''' text can be typed there and Enter does not confirm the row from inside the editor.
    ''' </summary>
    Private Sub dgItem_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgItem.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            RemoveHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            RemoveHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
        If dgItem.CurrentCell.ColumnIndex <> 7 Then
            AddHandler CType(e.Control, TextBox).KeyDown, AddressOf TextBox_KeyDown
            AddHandler CType(e.Control, TextBox).KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' Enter inside a cell editor confirms the row being edited.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
            dgItemKeyPress()
        End If
    End Sub

    Private Sub TextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Column 5 accepts free text, but [ and ] are refused and an apostrophe is turned into a
        ' backtick.
        If dgItem.CurrentCell.ColumnIndex = 5 Then
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If

        Else
            ' Every other edited column takes only digits 0–9, backspace and the decimal point.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." Then
                    e.Handled = True
                    Beep()
                    Exit Sub
                End If
            End If

            If e.KeyChar = "." Then
                ' A second point is refused unless the whole text is selected, because typing
                ' would then replace it. For example, with "12.5" fully selected a "." goes
                ' through, but with only "5" selected it is refused.
                If CType(sender, TextBox).SelectedText.Length <> CType(sender, TextBox).Text.Length Then
                    If CType(sender, TextBox).Text.Trim.Contains(".") Then
                        e.Handled = True
                        Beep()
                    End If
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Enter is seen on KeyDown before the grid moves the current cell down, so the row recorded
    ''' here is the one the user was on.
    ''' </summary>
    Private Sub dgItem_KeyDown(sender As Object, e As KeyEventArgs) Handles dgItem.KeyDown
        If e.KeyCode = Keys.Enter Then
            jItemRow = dgItem.CurrentCell.RowIndex
        End If
    End Sub
    Private Sub dgItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgItem.KeyPress
        ' Enter reaching the grid itself confirms the jItemRow row. Handled stops the key from
        ' being processed further.
        If e.KeyChar() = Chr(13) Then
            dgItemKeyPress()
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Selection Changed"
    ''' <summary>
    ''' The lookup runs only when a row with an item code is current. It shows group, combined stock
    ''' and unit for that code and batch in lblStock.
    ''' </summary>
    Private Sub dgItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgItem.SelectionChanged
        If dgItem.CurrentRow IsNot Nothing AndAlso Not IsNothing(dgItem.CurrentRow.Cells(1).Value) Then
            Dim conn As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'")
            conn.Open()
            Dim cmd1 As SqlCommand = conn.CreateCommand
            Dim strItemCode As String = dgItem.CurrentRow.Cells(1).Value.ToString.Trim
            Dim strBatch As String = dgItem.CurrentRow.Cells(4).Value.ToString.Trim
            cmd1.CommandText = "SELECT ItemGroup, PurchasePrice, Stock, OStock, Unit FROM ITEMS WHERE ItemCode LIKE @ItemCode AND Batch LIKE @Batch"
            cmd1.Parameters.AddWithValue("@ItemCode", strItemCode)
            cmd1.Parameters.AddWithValue("@Batch", strBatch)
            Dim rd1 As SqlDataReader = cmd1.ExecuteReader
            cmd1.Dispose()

            lblStock.Text = ""
            ' Stock shown is Stock plus OStock; for example, 10 and 2.5 give 12.5 formatted with
            ' QtyDecimal. The purchase price is added only when TransPerm is below 4. If no row
            ' matches, the label stays blank.
            If rd1.Read = True Then
                If TransPerm < 4 Then
                    lblStock.Text = "Group : " & rd1("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd1("Stock")) + Val(rd1("OStock")), QtyDecimal) & " " & rd1("Unit").ToString & " | P.Price : " & FormatNumber(rd1("PurchasePrice"), 2)
                Else
                    lblStock.Text = "Group : " & rd1("ItemGroup").ToString & " | Stock : " & FormatNumber(Val(rd1("Stock")) + Val(rd1("OStock")), QtyDecimal) & " " & rd1("Unit").ToString
                End If

            End If
            rd1.Close()
            conn.Close()
        End If
    End Sub

#End Region

#Region "Bill Mode"

    ''' <summary>
    ''' The description box joins the tab order only in the two modes that send focus to it after a
    ''' row is confirmed.
    ''' </summary>
    Private Sub cmbBillMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBillMode.SelectedIndexChanged
        If cmbBillMode.Text = "Fast2" Or cmbBillMode.Text = "Normal2" Then
            txtDesc.TabStop = True
        Else
            txtDesc.TabStop = False
        End If
        cmbSearch.Focus()
    End Sub

#End Region

#Region "Invalid Character Check"

    ''' <summary>
    ''' Enter moves to the search box. Brackets are refused and an apostrophe becomes a backtick,
    ''' the same filtering used in the item spec and column 5 handlers.
    ''' </summary>
    Private Sub cmbArea_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

#End Region

#Region "Show Zero Stock"

    ''' <summary>
    ''' Toggling the option only empties the grid. It is refilled by the next search from cmbSearch.
    ''' </summary>
    Private Sub chkShowZeroStock_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowZeroStock.CheckedChanged
        dgItem.Rows.Clear()
        cmbSearch.Focus()
    End Sub

#End Region

#Region "Rename ItemCode"

    Private Sub dgItem_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellValueChanged
        With Me.dgItem.CurrentRow
            If Not IsNothing(dgItem.CurrentRow) AndAlso Not Me.boolItemEdit Then
                Me.boolItemEdit = True
                Me.boolItemEdit = False
            End If
        End With
    End Sub

#End Region

#Region "Type to Search"
    Private Sub cmbSearch_TextChanged(sender As Object, e As EventArgs) Handles cmbSearch.TextChanged
        ' Each keystroke searches through loader, but only when TypeAndSearch is on and the mode
        ' is not Fast or Fast2. The placeholder "Search..." and blank text are skipped.
        If TypeAndSearch = True And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" Then
            If cmbSearch.Text.Trim <> "Search..." And cmbSearch.Text.Trim <> "" Then loader(cmbSearch.Text.Trim, True)
        End If
    End Sub
#End Region

#Region "ListSpec"

    Private Sub cmbItemSpec_Click(sender As Object, e As EventArgs) Handles cmbItemSpec.Click
        DropDownSpec()
    End Sub
    Private Sub cmbItemSpec_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbItemSpec.KeyDown
        If e.KeyCode = Keys.Down Then
            DropDownSpec()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the quantity box and hides the spec list.
    ''' </summary>
    Private Sub cmbItemSpec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbItemSpec.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtQty.Focus()
            listSpec.Visible = False
            e.Handled = True
        End If
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' Toggles the spec list in place of the combo's own dropdown. It opens only when the list
    ''' holds items, and the native dropdown is closed in both cases.
    ''' </summary>
    Private Sub DropDownSpec()
        If listSpec.Visible = True Then
            listSpec.Visible = False
            cmbItemSpec.DroppedDown = False
        Else
            If listSpec.Items.Count > 0 Then
                listSpec.Visible = True
                listSpec.Focus()
                cmbItemSpec.DroppedDown = False
            End If
        End If
    End Sub
    Private Sub listSpec_DoubleClick(sender As Object, e As EventArgs) Handles listSpec.DoubleClick
        listSpec.Visible = False
        cmbItemSpec.Focus()
    End Sub
    Private Sub listSpec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles listSpec.KeyPress
        If e.KeyChar() = Chr(13) Then
            listSpec.Visible = False
            cmbUnit.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' SpecListClick is raised while cmbItemSpec.Text is set here, so cmbItemSpec_TextChanged does
    ''' not query again and rebuild the list being read. The barcode box is emptied first so that
    ''' its TextChanged fires even when the same code is chosen again.
    ''' </summary>
    Private Sub listSpec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listSpec.SelectedIndexChanged
        If listSpec.SelectedItems.Count > 0 Then
            SpecListClick = True
            txtBarCode.Text = ""
            txtBarCode.Text = listSpec.SelectedItems(0).SubItems(0).Text
            cmbItemSpec.Text = listSpec.SelectedItems(0).SubItems(1).Text
            lblBatch.Text = listSpec.SelectedItems(0).SubItems(2).Text
            txtNote.Text = listSpec.SelectedItems(0).SubItems(3).Text
            SpecListClick = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the spec list from items whose Name equals cmbcat and whose ItemSpec starts with
    ''' the typed text. Only rows with Present=1 are included, and they are ordered by spec. When
    ''' barcodePress is not set, the barcode box is cleared and BC reset to 0.
    ''' </summary>
    Private Sub cmbItemSpec_TextChanged(sender As Object, e As EventArgs) Handles cmbItemSpec.TextChanged
        If Not SpecListClick Then
            If Not barcodePress Then
                txtBarCode.Text = ""
                BC = 0
            End If
            Dim conn As New SqlConnection("Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'")
            Dim x As Int32 = 0
            conn.Open()
            Dim cmd1 As SqlCommand = conn.CreateCommand
            cmd1.CommandText = "SELECT * FROM ITEMS WHERE Name LIKE @Name AND ItemSpec LIKE @ItemSpec AND Present=1 ORDER BY ItemSpec ASC"
            cmd1.Parameters.AddWithValue("@Name", cmbcat.Text.Trim)
            cmd1.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim & "%")
            Dim rd1 As SqlDataReader = cmd1.ExecuteReader
            cmd1.Dispose()
            listSpec.Items.Clear()

            ' Subitems are added in the order code, spec, batch, purchase price, stock. x follows
            ' the index of the item just added so its subitems attach to it.
            ' listSpec_SelectedIndexChanged reads the subitems back by these positions.
            Do While rd1.Read = True
                listSpec.Items.Add(rd1!ItemCode.ToString)
                listSpec.Items(x).SubItems.Add(rd1!ItemSpec.ToString)
                listSpec.Items(x).SubItems.Add(rd1!Batch.ToString)
                listSpec.Items(x).SubItems.Add(FormatNumber(rd1("PurchasePrice"), 2))
                listSpec.Items(x).SubItems.Add(FormatNumber(rd1!Stock + rd1!OStock, QtyDecimal))
                x = x + 1
            Loop
            rd1.Close()
            conn.Close()
        End If
    End Sub

#End Region

#Region "Bar Code"

    Private Sub txtBarCode_TextChanged(sender As Object, e As EventArgs) Handles txtBarCode.TextChanged


    End Sub
#End Region


    ''' <summary>
    ''' Enter moves to the unit box. Otherwise only digits (48–57), backspace and a single decimal
    ''' point (46) are accepted. Unlike the grid editor, a second point is refused even when the
    ''' text is selected.
    ''' </summary>
    Private Sub txtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtQty.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbUnit.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And e.KeyChar <> ControlChars.Back Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtQty.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

End Class
