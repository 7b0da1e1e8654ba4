' Handlers for the purchase-entry form that copy bill rows into the barcode form, look up supplier
' details by contact number, filter key presses, work out discounts and payment balances, and open
' the bulk-spec panel. Each database handler builds its own connection from ServerName and DBName,
' runs one parameterised query and closes the connection before returning. The form's text fields
' hold comma-formatted numbers, so values are stripped of commas and passed through Val before any
' arithmetic.
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
Partial Public Class PurchaseEntry
    Inherits System.Windows.Forms.Form

    Private Sub menuBarCode_Click(sender As Object, e As EventArgs) Handles menuBarCode.Click
        Dim Gcon As New SqlConnection()
        Dim Gcmd As SqlCommand
        Dim rd As SqlDataReader = Nothing
        Try
            ' Any error from closing the barcode form is ignored, so Show below still runs.
            BarCodeGen.Close()
        Catch ex As Exception
        End Try
        BarCodeGen.Show()
        Gcon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Try
        Gcon.Open()
        Gcmd = Gcon.CreateCommand
        With dgbill
            For iCnt As Integer = 0 To .Rows.Count - 1

                ' Rows whose item-code cell is empty are skipped.
                If IsNothing(.Rows.Item(iCnt).Cells(1).Value) = False Then
                    Gcmd.CommandText = "SELECT * FROM ITEMS WHERE ItemCode LIKE @ItemCode"
                    Gcmd.Parameters.Clear()
                    Gcmd.Parameters.AddWithValue("@ItemCode", .Rows.Item(iCnt).Cells(1).Value.ToString)
                    rd = Gcmd.ExecuteReader
                    Gcmd.Dispose()
                    If rd.Read Then
                        ' The quantity in cell 6 has its commas removed, and "\ 1" rounds it to a
                        ' whole label count, with halves going to the even number: "1,250.6" gives
                        ' 1251.
                        BarCodeGen.dgPrint.Rows.Add("Delete", rd("Name") & " - " & rd("ItemSpec").ToString, rd("ItemCode"), FormatNumber(rd("MRP"), PRD), FormatNumber(rd("SalesPrice"), PRD), Val(.Rows.Item(iCnt).Cells(6).Value.ToString.Replace(",", "")) \ 1, rd("BarCode").ToString)
                        ' Adds this row's count to whatever the label already shows, so the total
                        ' grows by one bill row at a time.
                        BarCodeGen.lblTotCount.Text = Val(BarCodeGen.lblTotCount.Text) + (Val(.Rows.Item(iCnt).Cells(6).Value.ToString.Replace(",", "")) \ 1)
                    End If
                    rd.Close()
                End If
            Next
        End With
        Finally
            ' Runs on success and on failure, so a reader left open by an exception is still
            ' closed before the connection.
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
            Gcon.Close()
        End Try

    End Sub


    Private Sub txtDesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesc.KeyPress
        ' Square brackets are refused with a beep, and an apostrophe is stored as a backtick.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then e.Handled = True : Beep() : Exit Sub
        If e.KeyChar = "'" Then e.KeyChar = "`"
    End Sub

    Private Sub txtBankPaid_TextChanged(sender As Object, e As EventArgs) Handles txtBankPaid.TextChanged
        ' Val of blank or non-numeric text is 0, so the reference field is shown only for a
        ' positive bank amount.
        If Val(txtBankPaid.Text.Trim) > 0 Then
            lblNr.Visible = True
            txtNr.Visible = True
        Else
            lblNr.Visible = False
            txtNr.Visible = False
        End If
    End Sub

    Private Sub txtNr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNr.KeyPress
        ' Enter moves focus to the item search instead of being typed.
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then e.Handled = True : Beep() : Exit Sub
            If e.KeyChar = "'" Then e.KeyChar = "`"
        End If
    End Sub

    Private Sub cmdLoadContact_Click(sender As Object, e As EventArgs) Handles cmdLoadContact.Click
        If txtcontact.Text.Trim <> "" Then
            ' Stays True from here until the fields have been cleared and refilled, and is reset
            ' to False at the end.
            ContactGen = True
            Dim Gcon As New SqlConnection()
            Dim Gcmd As SqlCommand
            Dim rd As SqlDataReader
            Gcon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
            Gcon.Open()
            Gcmd = Gcon.CreateCommand
            ' Searches both the distributor table and earlier purchases; only the first matching
            ' row is used.
            Gcmd.CommandText = "SELECT Name, TIN, Address, Area, ContactNumber FROM " & _
                        "(SELECT Name, TIN, Address, Area, ContactNumber FROM DISTRIBUTOR WHERE ContactNumber LIKE @Contact " & _
                        "UNION ALL " & _
                        "SELECT Name, TIN,  Address, Area, ContactNumber FROM PURCHASE WHERE ContactNumber LIKE @Contact)X"
            Gcmd.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            rd = Gcmd.ExecuteReader
            Gcmd.Dispose()
            ' The fields are cleared before reading, so a failed lookup leaves them blank,
            ' including the contact number that was typed.
            txtTIN.Text = "" : txtcontact.Text = "" : txtadd.Text = "" : cmbArea.Text = ""
            grpExisting.Visible = False
            If rd.Read Then
                txtTIN.Text = rd("TIN").ToString : txtcontact.Text = rd("ContactNumber").ToString : txtadd.Text = rd("Address").ToString
                cmbArea.Text = rd("Area").ToString
                grpExisting.Visible = True
            End If
            rd.Close()
            Gcon.Close()
            ContactGen = False
        End If

    End Sub
    Private Sub txtDiscAllPercent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            ' Allows only digits, one decimal point and backspace, so a minus sign is refused.
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                If Not (Asc(e.KeyChar) = 46 Or e.KeyChar = Chr(8)) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = 46 Then
                    ' If the text already holds a dot, a second one is refused: with "12.5" in the
                    ' box, typing "." beeps.
                    For i As Integer = 1 To Len(txtDiscAllPercent.Text)
                        If Mid(txtDiscAllPercent.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub txtDiscAllPercent_TextChanged(sender As Object, e As EventArgs) Handles txtDiscAllPercent.TextChanged
        DiscPercentCalc()
    End Sub
    Private Sub DiscPercentCalc()
        ' The discount base is footer cell 18 for inclusive VAT and cell 13 otherwise. With a base
        ' of 2,000.00 and 5 percent, the discount is 100.00.
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(18).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        Else
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(13).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        End If
    End Sub

    Private Sub chkAutoAmount_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoAmount.CheckedChanged
        ' Unchecking clears both payments to 0.00, which also hides the reference field through
        ' txtBankPaid_TextChanged.
        GrpAmountPaid.Enabled = chkAutoAmount.Checked
        If chkAutoAmount.Checked = False Then
            GrpAmountPaid.BackColor = Color.Coral
            txtAmountPaid.Text = "0.00" : txtBankPaid.Text = "0.00"
        Else
            GrpAmountPaid.BackColor = Color.DarkSeaGreen
            ' AutoAmountCash decides which field takes the balance. For example, with a total of
            ' 1,000 and 300 already in bank, cash becomes 700.
            If AutoAmountCash = True Then
                ' If the other payment is larger than the grand total, the balance is set to 0.00
                ' rather than a negative amount.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD)
                Else : txtAmountPaid.Text = "0.00"
                End If

            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD)
                Else : txtBankPaid.Text = "0.00"
                End If

            End If

        End If

    End Sub

    Private Sub cmdBulkSpec_Click(sender As Object, e As EventArgs) Handles cmdBulkSpec.Click
        Dim Gcon As New SqlConnection()
        Dim Gcmd As SqlCommand
        Dim rd As SqlDataReader = Nothing
        Gcon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=" + DBName + ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Try
        Gcon.Open()
        Gcmd = Gcon.CreateCommand
        Gcmd.CommandText = "SELECT * FROM INVDEF WHERE Name LIKE @Name"
        Gcmd.Parameters.AddWithValue("@Name", cmbSearch.Text.Trim)
        rd = Gcmd.ExecuteReader
        Gcmd.Dispose()
        ' The main panel is disabled while the bulk-spec group is open, and cmdCloseBulkSpec_Click
        ' enables it again.
        grpBulkSpec.Visible = True : panMain.Enabled = False
        lblBulkName.Text = cmbSearch.Text.Trim
        ' For an existing item its stored values are loaded and the unit is locked. Otherwise
        ' every field is blank or 0.00, and the unit can be edited.
        If rd.Read Then
            txtBulkUnit.Text = rd("Unit")
            txtBulkHSN.Text = rd("HSN")
            txtBulkVAT.Text = FormatNumber(rd("VAT"), PRD)
            txtBulkCess.Text = FormatNumber(rd("Cess"), PRD)
            txtBulkPurchaseRate.Text = FormatNumber(rd("PurchasePrice"), PRD)
            txtBulkSalesRate.Text = FormatNumber(rd("SalesPrice"), PRD)
            txtBulkMRP.Text = FormatNumber(rd("MRP"), PRD)
            txtBulkUnit.Enabled = False
            txtBulkPurchaseRate.Focus()
        Else
            txtBulkUnit.Text = "" : txtBulkHSN.Text = "" : txtBulkUnit.Enabled = True
            txtBulkUnit.Focus()
            txtBulkVAT.Text = "0.00" : txtBulkCess.Text = "0.00" : txtBulkPurchaseRate.Text = "0.00" : txtBulkSalesRate.Text = "0.00" : txtBulkMRP.Text = "0.00"
        End If
        Catch
            ' On any error the panel is closed so the form is usable again, then the exception is
            ' re-thrown.
            cmdCloseBulkSpec_Click(sender, e)
            Throw
        Finally
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
            Gcon.Close()
        End Try
    End Sub

    Private Sub cmdCloseBulkSpec_Click(sender As Object, e As EventArgs)
        ' Reverses the visibility and enabled state set when the bulk-spec panel was opened.
        grpBulkSpec.Visible = False : panMain.Enabled = True
    End Sub

End Class
