' Runs the keyboard and selection events of a sales-entry form. A barcode or a pick in a spec
' pop-up list loads an item's spec, rate, discount and stock label from ITEMS and SUBITEMS. A
' second "other items" section picks an item, loads its base unit and spec list, and looks up a
' unit conversion value. It then adds rows to dgOtherItem and, after StockCheck, to dgAdd with the
' quantity divided by that value. Deleting an other-item row that has a converted quantity copies
' it into dgDeduct. Each lookup opens its own SqlConnection from ServerName and DBName and closes
' it after reading.
Imports System.Data.SqlClient
Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

#Region "Barcode Key Press"
    Private Sub txtBarCode_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarCode.KeyPress
        Dim con As SqlConnection
        Dim Command As SqlCommand
        Dim DR As SqlDataReader
        ' BC is reset to 0 on every keystroke and set back to 1 only after a successful barcode
        ' match below.
        BC = 0
        If e.KeyChar = Chr(13) Then
            ' barcodePress is True only while this lookup runs and is cleared again before the
            ' handler returns.
            barcodePress = True
            ' Assigning a non-empty value first makes the following assignment to empty a real
            ' text change, so cmbcat's change handling runs even if it was already blank.
            cmbcat.Text = "TRS"
            cmbcat.Text = ""
            If txtBarCode.Text.Trim <> "" Then
                con = New SqlConnection
                con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
                con.Open()
                Command = con.CreateCommand
                ' Joins each SUBITEMS row to its parent ITEMS row by name, filters by item code,
                ' and keeps only rows where both are Present=1; with no wildcard in the code, LIKE
                ' matches the exact string.
                Command.CommandText = "SELECT S.ItemName AS ItemName, S.ItemSpec AS ItemSpec, S.Stock AS Stock, S.SalesPrice AS SalesPrice, S.PurchasePrice AS PurchasePrice, S.DiscountPercent AS DiscountPercent FROM ITEMS I, SUBITEMS S WHERE I.Name LIKE S.ItemName AND ItemCode LIKE @ItemCode AND I.Present=1 AND S.Present=1"
                Command.Parameters.AddWithValue("@ItemCode", txtBarCode.Text.Trim)
                DR = Command.ExecuteReader
                Command.Dispose()
                ' Only the first matching row is used; any further rows for the same code are
                ' ignored.
                If DR.Read = True Then
                    cmbcat.Text = DR("ItemName").ToString
                    cmbItemSpec.Text = DR("ItemSpec").ToString
                    ' When TransPerm is nonzero the purchase rate is left out of the label; for
                    ' example Stock 12.5 with QtyDecimal 3 shows "Stock in hand : 12.500" followed
                    ' by OrgUnit.
                    If TransPerm <> 0 Then
                        lblStock.Text = "Stock in hand : " & FormatNumber(Val(DR("Stock")), QtyDecimal) & " " & OrgUnit
                    Else
                        lblStock.Text = "Stock in hand : " & FormatNumber(Val(DR("Stock")), QtyDecimal) & " " & OrgUnit & "  |  Pur. Rate(" & cr & ") : " & FormatNumber(DR("PurchasePrice"), 2)
                    End If
                    ' With btnPriced unchecked the visible rate is 0.00, but OrgValue below still
                    ' receives the real sales price.
                    If btnPriced.Checked = True Then
                        txtrate.Text = FormatNumber(DR("SalesPrice"), 2)
                    Else
                        txtrate.Text = "0.00"
                    End If
                    OrgValue = CDbl(DR("SalesPrice"))
                    OrgPurValue = CDbl(DR("PurchasePrice"))
                    RatePurVal = OrgPurValue
                    txtDiscPercent.Text = FormatNumber(DR("DiscountPercent"), 2)
                    txtqty.Focus()
                    BC = 1
                Else
                    ' An unknown code clears the box and sends the user to manual item selection
                    ' in cmbcat.
                    txtBarCode.Text = ""
                    cmbcat.Focus()
                End If
                DR.Close()
                con.Close()
            Else
                cmbcat.Focus()
            End If
            barcodePress = False
            ' Marking Enter as handled keeps it from being inserted into the barcode text.
            e.Handled = True
        Else
            ' Any other key passes only if it is an ASCII letter, digit or backspace; everything
            ' else beeps and is discarded.
            If (Asc(e.KeyChar) < Asc("A") Or Asc(e.KeyChar) > Asc("Z")) And (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) And (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) Then
                If e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub
#End Region

#Region "Amount Total"
    ''' <summary>
    ''' A discount amount and a discount percent are exclusive, so typing an amount blanks the
    ''' percent before amount recomputes the totals.
    ''' </summary>
    Private Sub txtDiscAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscAmount.TextChanged
        If txtDiscAmount.Text.Trim <> "" Then
            txtDiscPercent.Text = ""
        End If
        amount()
    End Sub
#End Region

#Region "not valid symbol check"
    Private Sub txtunit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter submits the line through cmdadd_Click; square brackets are refused and an
        ' apostrophe is swapped for a backtick before it reaches the text.
        If e.KeyChar = Chr(13) Then
            cmdadd_Click(sender, e)
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = CChar("`")
            End If
        End If
    End Sub
#End Region

#Region "Add To List"
    Private Sub cmdAddOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddOther.Click
        Dim qty As Double = 0
        ' The checks run in order and stop at the first failure; a specification is required only
        ' when the chosen item has entries in listOtherSpec.
        If cmbOtherItems.Text.Trim = "" Then
            MsgBox("*Don't leave the Particular field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbOtherItems.Focus()
        ElseIf txtOtherQty.Text.Trim = "" Then
            MsgBox("*Don't leave the Quantity field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtOtherQty.Focus()
        ElseIf (listOtherSpec.Items.Count > 0 And cmbOtherSpec.Text.Trim = "") Then
            MsgBox("*Don't leave the Specification field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbOtherSpec.Focus()
        Else
            ' A blank txtOtherValue means no conversion value is known, so the stock check and the
            ' dgAdd row are skipped.
            If txtOtherValue.Text <> "" Then
                ' Commas are stripped because Val stops at the first comma: "1,250" would read as
                ' 1, not 1250. A zero result from StockCheck aborts the add with nothing written.
                qty = StockCheck(cmbOtherItems.Text.Trim, OtherBarCode, cmbOtherUnit.Text.Trim, Val(txtOtherQty.Text.Trim.Replace(",", "")), Val(txtOtherValue.Text.Trim.Replace(",", "")))
                If qty = 0 Then
                    Exit Sub
                End If
                ' dgAdd gets the quantity divided by the conversion value; for example 24 entered
                ' with a value of 12 records 2.
                dgAdd.Rows.Add(cmbOtherItems.Text.Trim, OtherBarCode, Val(txtOtherQty.Text.Trim.Replace(",", "")) / Val(txtOtherValue.Text.Trim.Replace(",", "")))
                ' Column order matters to the delete handler: "Dlt" in column 0, converted
                ' quantity in column 5, barcode in column 6.
                dgOtherItem.Rows.Add("Dlt", cmbOtherItems.Text.Trim, cmbOtherSpec.Text.Trim, FormatNumber(Val(txtOtherQty.Text.Replace(",", "")), QtyDecimal), cmbOtherUnit.Text.Trim, FormatNumber(Val(txtOtherQty.Text.Trim.Replace(",", "")) / Val(txtOtherValue.Text.Trim.Replace(",", "")), QtyDecimal), OtherBarCode)
            Else
                ' Without a conversion value, column 5 stays empty, so deleting this row later
                ' adds nothing to dgDeduct.
                dgOtherItem.Rows.Add("Dlt", cmbOtherItems.Text.Trim, cmbOtherSpec.Text.Trim, FormatNumber(Val(txtOtherQty.Text.Replace(",", "")), QtyDecimal), cmbOtherUnit.Text.Trim, "", OtherBarCode)
            End If
            ' Clears the entry fields for the next item; OtherBarCode is blanked so the next row
            ' does not inherit this row's code.
            cmbOtherItems.SelectedIndex = -1
            txtOtherQty.Text = ""
            OtherBarCode = ""
            listOtherSpec.Visible = False
            cmbOtherUnit.Items.Clear()
            cmbOtherItems.Focus()
        End If
    End Sub

    Private Sub cmbUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbUnit.KeyPress
        ' Enter moves focus to the rate box; other keys pass through unchanged.
        If e.KeyChar = Chr(13) Then
            txtrate.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cmbUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUnit.SelectedIndexChanged
    End Sub

    Private Sub cmbOtherItems_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOtherItems.KeyPress
        ' Enter moves to the spec box; the same bracket and apostrophe filtering as the unit field
        ' applies.
        If e.KeyChar = Chr(13) Then
            cmbOtherSpec.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = CChar("`")
            End If
        End If
    End Sub

    Private Sub txtOtherQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherQty.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbOtherUnit.Focus()
            e.Handled = True
        Else
            ' Only digits, backspace and one decimal point are accepted; the scan below refuses a
            ' second '.' wherever it appears, so "12.5" cannot take another.
            If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = Asc(".") Then
                    Dim i, N As Integer
                    N = Len(txtOtherQty.Text)
                    For i = 1 To N
                        If Mid(txtOtherQty.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub cmbOtherUnit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOtherUnit.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter in the unit box adds the row exactly as the add button does.
            cmdAddOther_Click(sender, e)
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub dgDeduct_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDeduct.CellContentClick

    End Sub
#End Region

#Region "Item Delete"
    Private Sub dgOtherItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOtherItem.CellContentClick
        Dim Value As Integer
        Try
            With dgOtherItem
                ' Only a click in column 0, the "Dlt" column, deletes, and only after the user
                ' confirms.
                Value = .CurrentCell.RowIndex
                'For Deleting Particulars from sale details
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' A row with a converted quantity is copied into dgDeduct as name, barcode
                        ' and quantity without commas before it is removed.
                        If Convert.ToString(.CurrentRow.Cells(5).Value).Trim <> "" Then
                            With .CurrentRow
                                dgDeduct.Rows.Add(.Cells(1).Value.ToString, .Cells(6).Value.ToString, .Cells(5).Value.ToString.Trim.Replace(",", ""))
                            End With
                        End If
                        .Rows.RemoveAt(Value)
                    End If
                End If
            End With
        Catch ex As Exception
            ' Errors are shown only for data rows, so header clicks, where RowIndex is negative,
            ' fail silently.
            If e.RowIndex >= 0 Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Delete Record")

        End Try
    End Sub
#End Region

    Private Sub cmbOtherItems_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOtherItems.TextChanged
    End Sub

    Private Sub cmbOtherUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOtherUnit.SelectedIndexChanged
        Dim Con As New SqlConnection
        Dim Command As SqlCommand
        Dim DR As SqlDataReader
        Con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        Con.Open()
        Command = Con.CreateCommand
        ' Finds the conversion entry for this item and unit pair.
        Command.CommandText = "SELECT * FROM UNITCONVERSION WHERE Name LIKE @Name AND Unit LIKE @Unit"
        Command.Parameters.AddWithValue("@Name", cmbOtherItems.Text.Trim)
        Command.Parameters.AddWithValue("@Unit", cmbOtherUnit.Text.Trim)
        DR = Command.ExecuteReader
        Command.Dispose()
        ' A match loads UnitValue; without a match a filled box falls back to "1", and an empty
        ' box stays empty.
        If DR.Read = True Then
            txtOtherValue.Text = DR("UnitValue").ToString
        ElseIf txtOtherValue.Text.Trim <> "" Then
            txtOtherValue.Text = "1"
        End If
        DR.Close()
        Con.Close()
    End Sub

    Private Sub cmbOtherItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOtherItems.SelectedIndexChanged

        Dim Con As New SqlConnection
        Dim Command As SqlCommand
        Dim DR As SqlDataReader
        Dim j As Integer
        j = 0

        Con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
        Con.Open()
        Command = Con.CreateCommand
        Command.CommandText = "SELECT * FROM ITEMS WHERE Present=1 AND Name LIKE @Name"
        Command.Parameters.AddWithValue("@Name", cmbOtherItems.Text.Trim)
        DR = Command.ExecuteReader
        Command.Dispose()
        ' Dependent fields are cleared before the read, so an unknown item leaves the unit, spec
        ' and value controls empty.
        txtOtherValue.Text = ""
        txtOtherQty.Text = ""
        OtherBarCode = ""
        cmbOtherSpec.Items.Clear()
        listOtherSpec.Items.Clear()
        cmbOtherUnit.Items.Clear()
        If DR.Read = True Then
            ' The item's base unit becomes the only unit entry and is selected with a conversion
            ' value of 1, before OtherUnitAdder is called.
            cmbOtherUnit.Items.Add(DR("Unit").ToString)
            cmbOtherUnit.Text = DR("Unit").ToString
            txtOtherValue.Text = "1"
            OtherUnitAdder()
            ' The reader must be closed before the same command runs again on this connection,
            ' which allows one open reader at a time.
            DR.Close()
            ' Reuses the command, so the @Name parameter already set to the item name drives the
            ' SUBITEMS query.
            Command.CommandText = "SELECT * FROM SUBITEMS WHERE ItemName LIKE @Name"
            DR = Command.ExecuteReader
            Command.Dispose()
            Do While DR.Read = True
                ' Each spec row puts the item code in column 0, the spec in column 1 and the
                ' formatted sales price in column 2; j is the index of the row just added.
                listOtherSpec.Items.Add(DR("ItemCode").ToString)
                listOtherSpec.Items(j).SubItems.Add(DR("ItemSpec").ToString)
                listOtherSpec.Items(j).SubItems.Add(FormatNumber(DR("SalesPrice"), 2))
                j = j + 1
            Loop
        End If
        DR.Close()
        Con.Close()
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter returns to the start of a new line: the barcode box when BarCode is "Yes",
            ' otherwise the item combo.
            If BarCode = "Yes" Then
                txtBarCode.Focus()
            Else
                cmbcat.Focus()
            End If
            e.Handled = True
        Else
            ' Digits, backspace, one '.' and one '-' are allowed; any other key beeps.
            If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                If Asc(e.KeyChar) <> Asc("-") And Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = Asc(".") Then
                    Dim i, N As Integer
                    N = Len(txtRoundOff.Text)
                    For i = 1 To N
                        If Mid(txtRoundOff.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                ElseIf (Asc(e.KeyChar) = Asc("-")) Then
                    Dim i, N As Integer
                    N = Len(txtRoundOff.Text)
                    For i = 1 To N
                        If Mid(txtRoundOff.Text, i, 1) = "-" Then
                            e.Handled = True
                            Beep()
                            Exit Sub
                        End If
                    Next
                    e.Handled = True
                    txtRoundOff.Text = "-" & txtRoundOff.Text
                    Exit Sub
                End If
            End If
            ' Moving the caret to the end before the key is applied makes accepted characters
            ' append, and backspace remove the last character.
            txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged

    End Sub

    Private Sub cmbItemSpec_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbItemSpec.MouseClick
        DropDownSpec()
    End Sub

    Private Sub cmbItemSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            txtqty.Focus()
            listSpec.Visible = False
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Toggles listSpec over the combo; it opens only when it has entries, and the combo's own
    ''' dropdown is closed so that only the list shows.
    ''' </summary>
    Private Sub DropDownSpec()
        If listSpec.Visible = True Then
            listSpec.Visible = False
            cmbItemSpec.DroppedDown = False
        ElseIf listSpec.Items.Count > 0 Then
            listSpec.Visible = True
            listSpec.Focus()
            cmbItemSpec.DroppedDown = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking confirms the choice, hides the list and returns focus to the spec combo.
    ''' </summary>
    Private Sub listSpec_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSpec.DoubleClick
        listSpec.Visible = False
        cmbItemSpec.Focus()
    End Sub

    ''' <summary>
    ''' Enter does the same as a double-click.
    ''' </summary>
    Private Sub listSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles listSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            listSpec.Visible = False
            cmbItemSpec.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub listSpec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listSpec.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection is cleared, so an empty selection is
        ' ignored.
        If listSpec.SelectedItems.Count > 0 Then
            Dim Con As SqlConnection
            Dim Command As SqlCommand
            Dim DR As SqlDataReader
            ' SpecListClick is held True while the fields are rewritten and cleared at the end.
            SpecListClick = True
            txtBarCode.Text = ""
            ' In listSpec, sub-item 0 is the spec and sub-item 1 the item code, the reverse of
            ' listOtherSpec.
            cmbItemSpec.Text = listSpec.SelectedItems(0).SubItems(0).Text
            txtBarCode.Text = listSpec.SelectedItems(0).SubItems(1).Text
            BC = 1
            Con = New SqlConnection
            Con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD'"
            Con.Open()
            Command = Con.CreateCommand()
            ' Looks up price, stock and discount by item code alone; the rate and label rules
            ' match the barcode handler.
            Command.CommandText = "SELECT SalesPrice, PurchasePrice, Stock, DiscountPercent FROM SUBITEMS WHERE ItemCode LIKE @ItemCode"
            Command.Parameters.AddWithValue("@ItemCode", listSpec.SelectedItems(0).SubItems(1).Text)
            DR = Command.ExecuteReader()
            Command.Dispose()
            If DR.Read = True Then
                If btnPriced.Checked = True Then
                    txtrate.Text = FormatNumber(DR("SalesPrice"), 2)
                Else
                    txtrate.Text = "0.00"
                End If
                OrgValue = CDbl(DR("SalesPrice"))
                OrgPurValue = CDbl(DR("PurchasePrice"))
                RatePurVal = OrgPurValue
                If TransPerm <> 0 Then
                    lblStock.Text = "Stock in hand : " & FormatNumber(Val(DR("Stock")), QtyDecimal) & " " & OrgUnit
                Else
                    lblStock.Text = "Stock in hand : " & FormatNumber(Val(DR("Stock")), QtyDecimal) & " " & OrgUnit & "  |  Pur. Rate(" & cr & ") : " & FormatNumber(DR("PurchasePrice"), 2)
                End If
                txtDiscPercent.Text = FormatNumber(DR("DiscountPercent"), 2)
            End If
            DR.Close()
            Con.Close()
            SpecListClick = False
        End If
    End Sub

    Private Sub cmbOtherSpec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOtherSpec.Click
        DropDownOtherSpec()
    End Sub

    ''' <summary>
    ''' Enter hides the list and moves to the quantity box.
    ''' </summary>
    Private Sub cmbOtherSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbOtherSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            txtOtherQty.Focus()
            listOtherSpec.Visible = False
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' PreviewKeyDown fires for every key, so each key pressed in the spec combo toggles the list.
    ''' </summary>
    Private Sub cmbOtherSpec_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles cmbOtherSpec.PreviewKeyDown
        DropDownOtherSpec()
    End Sub

    ''' <summary>
    ''' Same toggle as DropDownSpec, applied to the other-items spec list.
    ''' </summary>
    Private Sub DropDownOtherSpec()
        If listOtherSpec.Visible = True Then
            listOtherSpec.Visible = False
            cmbOtherSpec.DroppedDown = False
        ElseIf listOtherSpec.Items.Count > 0 Then
            listOtherSpec.Visible = True
            listOtherSpec.Focus()
            cmbOtherSpec.DroppedDown = False
        End If
    End Sub

    ''' <summary>
    ''' Double-click confirms the choice, hides the list and returns focus to the spec combo.
    ''' </summary>
    Private Sub listOtherSpec_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listOtherSpec.DoubleClick
        listOtherSpec.Visible = False
        cmbOtherSpec.Focus()
    End Sub

    ''' <summary>
    ''' Enter does the same as a double-click.
    ''' </summary>
    Private Sub listOtherSpec_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles listOtherSpec.KeyPress
        If e.KeyChar = Chr(13) Then
            listOtherSpec.Visible = False
            cmbOtherSpec.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub listOtherSpec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listOtherSpec.SelectedIndexChanged
        If listOtherSpec.SelectedItems.Count > 0 Then
            ' The combo is refilled with only the chosen spec so that its text matches its single
            ' entry. OtherBarCode takes the code from column 0 for the next add.
            cmbOtherSpec.Items.Clear()
            OtherBarCode = listOtherSpec.SelectedItems(0).SubItems(0).Text
            cmbOtherSpec.Items.Add(listOtherSpec.SelectedItems(0).SubItems(1).Text)
            cmbOtherSpec.Text = listOtherSpec.SelectedItems(0).SubItems(1).Text
        End If
    End Sub

    Private Sub cmbcat_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcat.TabStopChanged

    End Sub

    Private Sub txtTIN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbdc.Focus()
            e.Handled = True
        Else
            ' Only digits and backspace are accepted; Enter moves on to cmbdc.
            If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                If e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtTIN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTIN.TextChanged

    End Sub
End Class
