' Handles keystrokes, the URD switch, new-item code generation, bulk item-code lookup and the
' save-and-print step of a purchase entry form. Enter moves focus from one field to the next. Most
' text handlers reject square brackets and turn an apostrophe into a backtick. URD can only change
' while the bill grid dgbill is empty, and while URD is checked the VAT method is held at
' "Exclusive". The save menu formats the payment fields, applies discounts and round-off, and
' calls saver or updater according to updt. It then sets updt to 1 and prints, so a later save
' updates the same entry.
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter jumps to the bulk discount box. Otherwise only digits, Backspace and a single decimal
    ''' point get through, and any other key beeps and is discarded.
    ''' </summary>
    Private Sub txtBulkCess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBulkCess.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtBulkDiscount.Focus()
            e.Handled = True
            Exit Sub
        End If
        ' Codes 48 to 57 are the characters '0' to '9'.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not (Asc(e.KeyChar) = 46) And Not (e.KeyChar = ChrW(8)) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' This scans the whole current text, so a second point is refused even when the
                ' first one is selected for overwriting.
                For i As Integer = 1 To Len(txtBulkCess.Text)
                    If Mid(txtBulkCess.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' With particulars in the bill, this only warns. Otherwise it flips the box itself, empties
    ''' the item grid and locks the item code column again.
    ''' </summary>
    Private Sub chkURD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkURD.Click
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbCrLf & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
        Else
            chkURD.Checked = Not chkURD.Checked
            dgItem.Rows.Clear()
            colItemItemCode.ReadOnly = True
            cmbSearch.Focus()
        End If
    End Sub
    ''' <summary>
    ''' If rows exist the change is undone. Either way, the VAT combo ends up following the final
    ''' Checked state.
    ''' </summary>
    Private Sub chkURD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkURD.CheckedChanged
        ' Setting Checked back inside CheckedChanged raises this handler again; the flag makes
        ' that inner call return at once.
        Static reverting As Boolean
        If reverting Then Exit Sub
        If dgbill.Rows.Count > 0 Then
            MsgBox("The list contains some Particulars." & vbCrLf & "Remove all to change URD.", MsgBoxStyle.Exclamation, "Alert")
            reverting = True
            chkURD.Checked = (Not chkURD.Checked)
            reverting = False
        End If
        If chkURD.Checked = True Then
            cmbVATMethod.Text = "Exclusive"
            cmbVATMethod.Enabled = False
        Else
            cmbVATMethod.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The clicked cell becomes current first, so the menu action works on the row under the
    ''' pointer.
    ''' </summary>
    Private Sub dgItem_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgItem.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            dgItem.CurrentCell = dgItem.Rows(e.RowIndex).Cells(e.ColumnIndex)
            contextBarcode.Items.Clear()
            contextBarcode.Items.Add("New Item")
            contextBarcode.Show(dgItem, New Point(e.X, e.Y))
        End If
    End Sub
    ''' <summary>
    ''' The code is six date digits (ddMMyy) plus four random characters from allowChrs, ten
    ''' characters in all. It goes into column 1 of the current row. Cells 0 to 18 are shaded and
    ''' cell 19 is set to "1", so the row needs at least 20 columns.
    ''' </summary>
    Private Sub contextBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles contextBarcode.Click
        With dgItem
            Dim tmi As String = Now.ToString("ddMMyy")
            For i As Integer = 0 To 3
                ' Next's upper bound is exclusive, so every index drawn falls inside allowChrs.
                tmi = tmi & allowChrs(rdm.Next(0, allowChrs.Length))
            Next
            .CurrentRow.Cells(1).Value = tmi

            With .Rows(dgItem.CurrentCell.RowIndex)
                For i As Integer = 0 To 18
                    .Cells(i).Style.BackColor = Color.LightGreen
                Next
                .Cells(19).Value = "1"
            End With
            colItemItemCode.ReadOnly = False
        End With
    End Sub
    ''' <summary>
    ''' Enter moves to the quantity box. Brackets are refused, and an apostrophe is replaced by a
    ''' backtick before it reaches the text.
    ''' </summary>
    Private Sub cmbBulkBatch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbBulkBatch.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtBulkQuantity.Focus()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(Asc("`"))
        End If
    End Sub
    ''' <summary>
    ''' Looks up a present item with the typed code. If its name matches lblBulkName, the spec is
    ''' filled in. The item is then added at once when the fixed-quantity box is checked; otherwise
    ''' focus goes to quantity. A different name means the code is taken, so the box is cleared. If
    ''' nothing is found, nothing happens.
    ''' </summary>
    Private Sub cmdBulkGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBulkGen.Click
        If txtBulkItemCode.Text.Trim <> Nothing Then
            Dim cn As New SqlClient.SqlConnection
            cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            cn.Open()

            Dim cmd As SqlClient.SqlCommand = cn.CreateCommand
            ' The code is matched with =, so characters in the typed code match only
            ' themselves.
            cmd.CommandText = "SELECT Name, ItemSpec FROM ITEMS WHERE ItemCode = @ItemCode AND Present=1"
            cmd.Parameters.AddWithValue("@ItemCode", txtBulkItemCode.Text.Trim)
            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            If dr.Read = True Then
                If lblBulkName.Text.Trim = dr("Name").ToString Then
                    cmbBulkSpec.Text = dr("ItemSpec").ToString
                    If chkBulkQty.Checked Then
                        ' The add runs before the batch list below is reloaded, so it sees the
                        ' batches left from the previous lookup.
                        cmdBulkAdd_Click(sender, e)
                    Else
                        txtBulkQuantity.Focus()
                    End If
                    ' The first reader is closed before the second query because a connection
                    ' allows one open reader at a time unless multiple active result sets are
                    ' enabled.
                    dr.Close()

                    cmd.CommandText = "SELECT Batch FROM ITEMS WHERE ItemCode = @ItemCode AND Present=1"
                    ' The same parameter object is reused with a fresh value for the batch query.
                    cmd.Parameters("@ItemCode").Value = txtBulkItemCode.Text.Trim
                    dr = cmd.ExecuteReader
                    cmd.Dispose()

                    ' The list is replaced, not appended, and gets one entry per matching row.
                    cmbBulkBatch.Items.Clear()
                    Do While dr.Read = True
                        cmbBulkBatch.Items.Add(dr("Batch").ToString)
                    Loop
                Else
                    MsgBox("This ItemCode belongs to " & dr("Name").ToString & ". Please try again with a different code", MsgBoxStyle.Exclamation, "Existing itemcode")
                    txtBulkItemCode.Text = ""
                    txtBulkItemCode.Focus()
                End If
            End If
            dr.Close()
            cn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Applies the same bracket and apostrophe filter, without Enter navigation.
    ''' </summary>
    Private Sub cmbItemGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbItemGroup.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(Asc("`"))
        End If
    End Sub
    Private Sub menuStockControlForm_Click(sender As System.Object, e As System.EventArgs) Handles menuStockControlForm.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then Exit Sub
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Distributor detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Val on blank text gives 0. For example, cash 600 plus bank 500 is 1100, which is
            ' more than a grand total of "1,000.00" read as 1000, so the user is asked to confirm.
            If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
                If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' The fields are normalised to PRD decimals before distSaver and saver read them.
            txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), PRD)
            txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), PRD)
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), PRD)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), PRD)

            distSaver()
            ' DiscIndividual runs only when an overall discount was entered.
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then DiscIndividual()

            If chkRoundOff.Checked Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    ' The flag is true only across the two round-off assignments, and only when
                    ' neither paid field equals the total. Handlers fired by those text changes
                    ' are the only ones that can see it set.
                    BoolDontAmountPaid = True
                End If
                ' Clearing first makes the next assignment change the text even when the new value
                ' equals the old one.
                txtRoundOff.Text = ""
                ' Round-off is the total rounded to a whole number minus the total. 1234.56 gives
                ' 0.44, 1234.40 gives -0.40, and 1234.50 rounds away from zero to 1235, giving
                ' 0.50.
                txtRoundOff.Text = FormatNumber(Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), PRD)
                BoolDontAmountPaid = False
            End If
            ' updt 0 inserts a new entry and enables barcode printing. updt 1 updates the existing
            ' one.
            If updt = 0 Then
                saver()
                menuBarCode.Enabled = True
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            printer(True)
            ' The addition and deduction grids are emptied only after printing.
            dgAdd.Rows.Clear()
            dgDeduct.Rows.Clear()
        End If
    End Sub
    ''' <summary>
    ''' A checked box disables the group combo.
    ''' </summary>
    Private Sub chkItemGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkItemGroup.CheckedChanged
        cmbItemGroup.Enabled = Not chkItemGroup.Checked
    End Sub
    Private Sub txtBillNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBillNumber.TextChanged
    End Sub
    ''' <summary>
    ''' Enter moves to cmbPOS; the character filter matches the other text handlers.
    ''' </summary>
    Private Sub txtRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbPOS.Focus()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(Asc("`"))
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the address field; other keys pass unchanged.
    ''' </summary>
    Private Sub cmbPOS_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPOS.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A checked box fixes the quantity at 1, and cmdBulkGen_Click then adds the item immediately.
    ''' </summary>
    Private Sub chkBulkQty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBulkQty.CheckedChanged
        If chkBulkQty.Checked Then
            txtBulkQuantity.Text = "1"
        Else
            txtBulkQuantity.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checking clears the item grid; unchecking leaves it as is.
    ''' </summary>
    Private Sub chkNewItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNewItem.CheckedChanged
        If chkNewItem.Checked Then
            dgItem.Rows.Clear()
            cmbSearch.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A pending unit in cmbNewUnit is added to the current row's unit combo (column 7) before it
    ''' is assigned, because a combo cell's value must be one of its items. It is then cleared so it
    ''' is applied once.
    ''' </summary>
    Private Sub dgItem_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellEndEdit
        If cmbNewUnit <> "" Then
            Dim cboc As New DataGridViewComboBoxCell
            cboc = dgItem.Rows(dgItem.CurrentCell.RowIndex).Cells(7)
            cboc.Items.Add(cmbNewUnit)
            dgItem.Rows(dgItem.CurrentCell.RowIndex).Cells(7).Value = cmbNewUnit
            cmbNewUnit = ""
        End If
    End Sub
End Class
