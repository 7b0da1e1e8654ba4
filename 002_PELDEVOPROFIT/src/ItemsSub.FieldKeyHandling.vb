' Drives the item master editor: clicking a button column of the dgitem grid either loads that row
' into the editor fields for editing, removes the item, or opens a companion form for location,
' unit conversion or rename. Data reaches those forms through shared variables such as
' ItemCodeSub, which are set just before each form is shown. The KeyPress handlers make Enter move
' focus along a fixed chain: code, name or spec, batch, group, HSN, tax, cess, unit, opening
' stock, opening rate, MOQ, purchase price, sales price, and later MRP, wholesale price, discount,
' barcode and goods type. Numeric fields accept digits, backspace and one decimal point. Code-like
' fields accept ASCII letters and digits. Free-text fields refuse square brackets and turn an
' apostrophe into a backtick. A shared EnAlt flag lets one keystroke be swallowed in the text
' combos, and unitCheck queries the transaction tables to decide whether an item's unit may still
' be changed.
Partial Public Class ItemsSub
    Inherits Form

    'Datagrid Button click event for Delete and Print
    Private Sub dgitem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgitem.CellContentClick
        ' Any exception here, for example a cell whose Value is Nothing so that ToString fails, is
        ' swallowed, so the click simply stops partway without telling the user.
        Try


            'Button clicking section
            With dgitem
                ' rowindex is a class-level field and stays set after this handler returns; every
                ' branch below works on this row.
                rowindex = .CurrentCell.RowIndex


                'To EDIT
                If .CurrentCell.ColumnIndex = 0 Then

                    ' Grid columns map to editor fields by index: 2 code, 3 spec, 4 batch, 5
                    ' group, 6 HSN, 7 tax, 8 cess, 9 opening stock, 10 opening rate, 11 stock, 12
                    ' unit, 13 MOQ, 14 to 17 the four prices, 18 discount, 19 barcode, 20 goods
                    ' type and 21 note; columns 0, 1 and 22 to 24 are the buttons handled in this
                    ' method.
                    With .Rows(rowindex)
                        txtItemCode.Text = .Cells(2).Value.ToString
                        ' Code and spec are locked while editing, and so is the auto-code
                        ' checkbox, because flipping it would overwrite the loaded code.
                        txtItemCode.Enabled = False
                        chkItemCode.Enabled = False
                        cmbSpec.Text = .Cells(3).Value.ToString
                        cmbSpec.Enabled = False
                        txtBatch.Text = .Cells(4).Value.ToString
                        ' The batch as loaded: Save Edit finds the item's row by it.
                        txtBatch.Tag = txtBatch.Text
                        ' A blank batch stays editable so that one can be entered during the edit,
                        ' while an existing batch is locked.
                        If txtBatch.Text.Trim <> "" Then
                            txtBatch.Enabled = False
                        End If
                        cmbGroup.Text = .Cells(5).Value.ToString
                        txtHSN.Text = .Cells(6).Value.ToString
                        txtVAT.Text = .Cells(7).Value.ToString
                        txtCess.Text = .Cells(8).Value.ToString

                        'Check if the User is Admin or Not
                        txtOpStock.Text = .Cells(9).Value.ToString
                        ' This is an exact, case-sensitive comparison, so only a user name spelled
                        ' exactly as "Admin" keeps opening stock editable.
                        If UserName <> "Admin" Then
                            txtOpStock.Enabled = False
                        End If
                        'Opening Stock can be changed by Admin alone!

                        txtOpRate.Text = .Cells(10).Value.ToString
                        ' Commas are stripped before Val because Val stops at the first comma. For
                        ' example, "1,250.50" would become 1; after stripping it becomes 1250.5,
                        ' which is then formatted with QtyDecimal decimal places.
                        txtStock.Text = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")), QtyDecimal)
                        cmbUnit.Text = .Cells(12).Value.ToString
                        ' The unit combo stays locked after loading; it can only be unlocked
                        ' through chkUnit_Click, which goes through unitCheck first.
                        chkUnit.Checked = False
                        txtMOQ.Text = .Cells(13).Value.ToString
                        txtPurchasePrice.Text = .Cells(14).Value.ToString
                        txtSalesPrice.Text = .Cells(15).Value.ToString
                        txtMRP.Text = .Cells(16).Value.ToString
                        txtWSPrice.Text = .Cells(17).Value.ToString
                        txtDiscPercent.Text = .Cells(18).Value.ToString
                        txtBarCode.Text = .Cells(19).Value.ToString
                        cmbGoodsType.Text = .Cells(20).Value.ToString
                        txtNote.Text = .Cells(21).Value.ToString

                        cmbGroup.Focus()


                    End With

                    cmdadd.Text = "Save Edit"


                ElseIf .CurrentCell.ColumnIndex = 1 Then

                    ' The row is taken out of the grid only when Hider returns 1 for this item
                    ' code; any other result leaves the grid unchanged. ReArrange then runs on the
                    ' shortened grid.
                    If Hider(.Rows(rowindex).Cells(2).Value.ToString) = 1 Then
                        dgitem.Rows.RemoveAt(rowindex)
                        ReArrange()
                    End If

                ElseIf .CurrentCell.ColumnIndex = 22 Then
                    'Present at Location

                    Try
                        ' Closing any open instance first makes the following Show work on a fresh
                        ' default instance that opens with this row's values. Close on a form that
                        ' was never shown may throw, and that exception is ignored.
                        ItemsPresent.Close()
                    Catch ex As Exception

                    End Try

                    ' The shared values are set before Show so they hold this row's code and spec.
                    ' The name comes from cmbName, not from the grid.
                    ItemCodeSub = dgitem.CurrentRow.Cells(2).Value.ToString
                    ItemNameSub = cmbName.Text.Trim
                    ItemSpecSub = dgitem.CurrentRow.Cells(3).Value.ToString

                    ItemsPresent.Show()

                ElseIf .CurrentCell.ColumnIndex = 23 Then
                    'Unit Conversion

                    Try
                        UnitConversion.Close()
                    Catch ex As Exception

                    End Try


                    With UnitConversion
                        ' The conversion grid gets one row: code, name, spec and the current unit
                        ' from column 12.
                        .dgItem.Rows.Add(dgitem.CurrentRow.Cells(2).Value.ToString, cmbName.Text.Trim, dgitem.CurrentRow.Cells(3).Value.ToString, dgitem.CurrentRow.Cells(12).Value.ToString)


                        ' For a row whose unit cell reads "KG", the label shows "Unit Value : New
                        ' Unit = ? x KG".
                        .lblFormula.Text = "Unit Value : New Unit = ? x " & dgitem.CurrentRow.Cells(12).Value.ToString
                        .Show()
                    End With

                ElseIf .CurrentCell.ColumnIndex = 24 Then

                    Try
                        ItemRename.Close()
                    Catch ex As Exception

                    End Try
                    ' Only the item code is passed to the rename form.
                    ItemCodeSub = dgitem.CurrentRow.Cells(2).Value.ToString
                    ItemRename.Show()


                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtItemCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtItemCode.KeyPress
        ' When Enter is pressed on a blank code it is not handled, so focus stays in the code box.
        If e.KeyChar = ChrW(13) Then
            If txtItemCode.Text.Trim <> "" Then
                If cmbName.Enabled Then
                    cmbName.Focus()
                Else
                    cmbSpec.Focus()
                End If

                cmbSpec.Focus()

                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            End If


        End If
    End Sub

    ''' <summary>
    ''' This is the numeric-field pattern repeated below: digits, backspace and at most one "."
    ''' pass. A minus sign is refused, so negative values cannot be typed. Enter moves on to the
    ''' sales price.
    ''' </summary>
    Private Sub txtPurchasePrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPurchasePrice.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtSalesPrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' The check looks at the existing text. For example, with "12.5" in the box a
                ' second "." is refused even when the selected text would have replaced the first
                ' one.
                If txtPurchasePrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same numeric rules; Enter goes to the barcode.
    ''' </summary>
    Private Sub txtDiscPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiscPercent.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtBarCode.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtDiscPercent.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs) Handles txtSearch.GotFocus
        ' "Search..." works as placeholder text: it is cleared on focus and restored by the
        ' LostFocus handler when the box is left blank.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(13) Then

            ' Both the placeholder and an empty box load the full list through the
            ' "AllItemsList..." value. Anything else is passed to loader trimmed.
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllItemsList...")
            End If

            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Replacing the apostrophe means the search text reaching loader never contains one.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearch_LostFocus(sender As Object, e As EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' Resets the editor through ReArrange, restores the placeholder and reloads every item.
        ReArrange()
        txtSearch.Text = "Search..."
        loader("AllItemsList...")
    End Sub

    Private Sub cmbSpec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbSpec.KeyPress
        ' When EnAlt is 1, exactly one keypress is swallowed here and the flag is cleared, so the
        ' next key behaves normally.
        If Not EnAlt = 1 Then
            If e.KeyChar = ChrW(13) Then
                ' Enter on an empty spec is left unhandled and focus stays, so a spec has to be
                ' given before moving to the batch.
                If cmbSpec.Text.Trim <> "" Then
                    txtBatch.Focus()
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If

    End Sub

    Private Sub cmdRemovedList_Click(sender As Object, e As EventArgs) Handles cmdRemovedList.Click
        Try
            ' Closes and reopens the removed-items form so it opens as a new default instance; an
            ' error from Close is ignored.
            ItemsSubRemoved.Close()
        Catch ex As Exception

        End Try
        ItemsSubRemoved.Show()
    End Sub

    Private Sub txtMRP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMRP.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtWSPrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtMRP.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub chkItemCode_CheckedChanged(sender As Object, e As EventArgs) Handles chkItemCode.CheckedChanged
        If chkItemCode.Checked Then
            ' The code is made of six date digits (day, month, two-digit year) followed by four
            ' characters drawn at random from allowChrs, giving ten characters. rdm.Next(0,
            ' Length) picks an index from 0 to Length minus 1.
            txtItemCode.Text = Now.ToString("ddMMyy")
            For Count As Integer = 0 To 3
                txtItemCode.Text = txtItemCode.Text.Trim & allowChrs((rdm.Next(0, allowChrs.Length)))
            Next
            cmbSpec.Focus()
        Else
            ' Unchecking discards whatever code is in the box, whether it was generated or typed.
            txtItemCode.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Uses the numeric rules with Enter going to the cess field; the one-dot check reads txtVAT's
    ''' text.
    ''' </summary>
    Private Sub txtTax_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = ChrW(13) Then
            txtCess.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtVAT.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' HSN is treated as free text with the EnAlt and bracket rules; Enter moves to the tax field.
    ''' </summary>
    Private Sub txtHSN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHSN.KeyPress
        If Not EnAlt = 1 Then
            If e.KeyChar = ChrW(13) Then
                txtVAT.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Cess is numeric; Enter moves on to the unit.
    ''' </summary>
    Private Sub txtCess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCess.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbUnit.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtCess.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub cmbName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbName.KeyPress
        If Not EnAlt = 1 Then
            If e.KeyChar = ChrW(13) Then
                If cmbName.Text.Trim <> "" Then
                    cmbSpec.Focus()
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    Private Sub txtStock_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStock.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' While the unit combo is disabled, Enter skips straight to opening stock.
            If cmbUnit.Enabled Then
                cmbUnit.Focus()
            Else
                txtOpStock.Focus()
            End If

            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtStock.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub cmbUnit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbUnit.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter on a blank unit is not handled, so the unit must be filled before moving on.
            ' The remaining keys follow the alphanumeric-only rule.
            If cmbUnit.Text.Trim <> "" Then
                txtOpStock.Focus()
                e.Handled = True
            End If
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opening stock is numeric; Enter moves to the opening rate.
    ''' </summary>
    Private Sub txtOpStock_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOpStock.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtOpRate.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtOpStock.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' MOQ is numeric; Enter moves to the purchase price.
    ''' </summary>
    Private Sub txtMOQ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMOQ.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtPurchasePrice.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtMOQ.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Group accepts any Enter, even on empty text, and moves to HSN.
    ''' </summary>
    Private Sub cmbGroup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbGroup.KeyPress
        If Not EnAlt = 1 Then


            If e.KeyChar = ChrW(13) Then
                txtHSN.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opening rate is numeric; Enter moves to MOQ.
    ''' </summary>
    Private Sub txtOpRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOpRate.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtMOQ.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtOpRate.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the trimmed item code appears in none of the nine transaction and stock
    ''' tables, and False as soon as any row comes back. Since the LIKE pattern has no wildcards, it
    ''' matches the code as a whole unless the code itself contains LIKE special characters.
    ''' </summary>
    Function unitCheck() As Boolean
        Dim con As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand
        Dim rdr As SqlClient.SqlDataReader

        unitCheck = True

        With con
            ' The server and database come from the shared ServerName and DBName values, and the
            ' server is addressed as its SQLEXPRESS instance.
            .ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='DB_PASSWORD_PLACEHOLDER'"

            .Open()
        End With

        cmd = con.CreateCommand
        With cmd
            .CommandText = "SELECT DISTINCT(ItemCode) FROM (SELECT DISTINCT(ItemCode) FROM TAXINVOICEITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM ESTIMATEITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM PURCHASEITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM RETURNPURCHASEITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM RETURNSALESITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM SALESORDERITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM PURCHASEORDERITEMS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM STOCKLOSS WHERE ItemCode LIKE @ItemCode UNION ALL " &
                                  "SELECT DISTINCT(ItemCode) FROM STOCKADJUST WHERE ItemCode LIKE @ItemCode)X"
            .Parameters.AddWithValue("@ItemCode", txtItemCode.Text.Trim)
            rdr = .ExecuteReader
            .Dispose()
        End With

        ' One row is enough: the outer DISTINCT returns at most the code itself, so any result
        ' means the item is in use.
        If rdr.Read = True Then
            unitCheck = False
        End If

        con.Close()

    End Function

    Private Sub chkUnit_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnit.CheckedChanged
        ' The checkbox state alone decides whether the unit combo is enabled; the edit-row load
        ' clears it, which locks the combo again.
        cmbUnit.Enabled = chkUnit.Checked
    End Sub

    Private Sub chkUnit_Click(sender As Object, e As EventArgs) Handles chkUnit.Click
        ' The checked state is flipped here only when unitCheck finds no transaction for the item
        ' code; otherwise the state is left as is and a message explains why.
        If unitCheck() = True Then
            chkUnit.Checked = Not chkUnit.Checked
        Else
            MsgBox("Unit cannot be changed since the item is present in some transactions.", vbExclamation, "Alert")
        End If
    End Sub

    Private Sub txtBatch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBatch.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbGroup.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Unlike the other text fields, Handled is also set here, so the key is dropped
            ' instead of being entered as a backtick.
            e.KeyChar = Char.Parse("`")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The barcode accepts only ASCII letters, digits and backspace; Enter moves to the goods type.
    ''' </summary>
    Private Sub txtBarCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarCode.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbGoodsType.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The wholesale price is numeric; Enter moves to the discount percent.
    ''' </summary>
    Private Sub txtWSPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtWSPrice.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtDiscPercent.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                If txtWSPrice.Text.Contains(".") Then
                    e.Handled = True
                    Beep()
                End If
            End If
        End If
    End Sub

    Private Sub txtBarCode_TextChanged(sender As Object, e As EventArgs) Handles txtBarCode.TextChanged

    End Sub

End Class
