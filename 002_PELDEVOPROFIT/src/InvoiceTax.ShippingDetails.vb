' Handles the invoice form's shipping-detail fields and a discount reset on the bill grid. Key
' handlers limit what can be typed into each shipping field and, on Enter, move focus along a
' fixed chain: ship name, contact, TIN, address, area, then search; order number goes to topic,
' then note. Two lookups fill the shipping fields from the CLIENTS and TAXINVOICE tables, one
' keyed by contact number and one by name. The shared ShipContactGen flag stops the contact lookup
' from setting off the name lookup while it writes the name box. The discount reset rebuilds every
' filled bill row and the footer totals, then recomputes the round-off when rounding is on.
Imports System.Data.SqlClient
Imports DGVfooter_Basic.DGVfooter
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form



    Private Sub cmdDiscountReset_Click(sender As System.Object, e As System.EventArgs) Handles cmdDiscountReset.Click
        Dim sd As Double
        Dim spd As Double
        Dim sgd As Double
        Dim sfd As Double

        ' Does nothing unless the footer's column 11 total is non-zero, so a second click after a
        ' reset leaves the grid untouched.
        If Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) <> 0 Then
            sd = 0
            spd = 0
            sgd = 0
            sfd = 0
            ' The four sums restart at zero and are rebuilt only from rows that are kept, because
            ' the footer is overwritten with them afterwards.
            For i As Integer = 0 To (dgbill.RowCount - 1)
                ' Rows whose column 0 holds nothing are skipped, so they add nothing to the
                ' totals.
                If Not IsNothing(dgbill.Rows(i).Cells(0).Value) Then
                    With dgbill.Rows(i)
                        .Cells(12).Value = FormatNumber(Val(.Cells(11).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(12).Value.ToString.Trim.Replace(",", "")), SRD)
                        .Cells(11).Value = FormatNumber(0, SRD)
                        ' Column 12 is rebuilt as column 8 times column 6 with column 11 now zero.
                        ' For example, 5 × 20 gives 100.00 at SRD decimal places.
                        .Cells(12).Value = FormatNumber(Val(.Cells(8).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(6).Value.ToString.Trim.Replace(",", "")), SRD)
                        ' Column 14 is column 12 times the rate in column 13 over 100. With 100
                        ' and 18, it is 18.00.
                        .Cells(14).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(.Cells(13).Value.ToString.Trim.Replace(",", "")) / 100, SRD)
                        ' Column 17 adds columns 12, 14 and 16. With 100, 18 and 0, it is 118.00.
                        .Cells(17).Value = FormatNumber(Val(.Cells(12).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(14).Value.ToString.Trim.Replace(",", "")) + Val(.Cells(16).Value.ToString.Trim.Replace(",", "")), SRD)

                        ' The sums read back the formatted cells and strip the commas, so they add
                        ' the rounded values shown in the grid.
                        sd = sd + Val(.Cells(12).Value.ToString.Trim.Replace(",", ""))
                        spd = spd + Val(.Cells(14).Value.ToString.Trim.Replace(",", ""))
                        sgd = sgd + Val(.Cells(16).Value.ToString.Trim.Replace(",", ""))
                        sfd = sfd + Val(.Cells(17).Value.ToString.Trim.Replace(",", ""))


                    End With
                End If
            Next
            ' Both discount inputs are cleared so they match the zero discount now in the grid.
            txtDiscAllPercent.Text = ""
            txtDiscAll.Text = ""
            With footer.Rows(0)
                .Cells(11).Value = FormatNumber(0, SRD)
                .Cells(12).Value = FormatNumber(sd, SRD)
                .Cells(14).Value = FormatNumber(spd, SRD)
                .Cells(16).Value = FormatNumber(sgd, SRD)
                .Cells(17).Value = FormatNumber(sfd, SRD)
                ' lblTotal gets the raw Double, not the SRD-formatted string used in the footer.
                lblTotal.Text = sfd
            End With
            If chkRoundOff.Checked Then
                ' BoolDontAmountPaid is raised only when the grand total matches neither the cash
                ' nor the bank paid field. It is lowered again after the round-off write, so it is
                ' True only while txtRoundOff is being rewritten.
                If (Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", ""))) And (Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", ""))) Then
                    BoolDontAmountPaid = True
                End If
                ' Clearing first makes the next write a real text change even when the round-off
                ' value is unchanged.
                txtRoundOff.Text = ""
                ' Round-off is the grand total rounded to a whole number (halves away from zero)
                ' minus the total. 1234.50 gives 0.50, and 1234.49 gives -0.49.
                txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
                BoolDontAmountPaid = False
            End If
        End If
    End Sub

    Private Sub dtDate_ValueChanged(sender As Object, e As EventArgs) Handles dtDate.ValueChanged

        ' Dates before the fixed cutoff use VAT captions and all later dates use GST captions.
        If dtDate.Value < #7/1/2017# Then
            GstVat("VAT")
        Else
            GstVat("GST")
        End If
    End Sub
    ''' <summary>
    ''' Stores the mode in strGstVat and relabels the TIN caption and the four tax column headers.
    ''' For example, "GST" gives "GST(%)" and "GST(" &amp; cur &amp; ")".
    ''' </summary>
    Private Sub GstVat(ByVal GV As String)
        strGstVat = GV
        If GV = "VAT" Then
            lblTIN.Text = "TIN :"
        Else
            lblTIN.Text = "GSTIN :"
        End If


        colBillTax.HeaderText = GV & "(%)"
        colBillTaxAmount.HeaderText = GV & "(" & cur & ")"
        colItemTax.HeaderText = GV & "(%)"
        colItemTaxAmount.HeaderText = GV & "(" & cur & ")"
    End Sub
    Private Sub cmbname_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbname.SelectedIndexChanged
        ' Returns at once, so selecting an entry here has no effect.
        Exit Sub
    End Sub
    Private Sub cmbShipName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbShipName.KeyPress
        ' Enter moves on only when a name has been typed. On a blank name, Enter passes through
        ' unhandled.
        If e.KeyChar = ChrW(13) Then
            If cmbShipName.Text.Trim <> "" Then
                txtShipContact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmbShipName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShipName.SelectedIndexChanged
        Exit Sub
    End Sub

    Private Sub txtcontact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcontact.TextChanged
        Exit Sub
    End Sub

    Private Sub txtShipContact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipContact.KeyPress
        ' Enter is tested before the digit check, so it moves focus instead of being rejected as a
        ' non-digit.
        If e.KeyChar = ChrW(13) Then
            txtShipTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            ' Besides the digits 0 to 9, only '+' (code 43) and backspace get through.
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtShipContact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipContact.TextChanged
        Exit Sub
    End Sub

    Private Sub txtTIN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTIN.TextChanged
        Exit Sub
    End Sub

    Private Sub txtShipTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipTIN.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtShipAddress.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> ChrW(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtShipTIN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipTIN.TextChanged
        Exit Sub
    End Sub

    Private Sub txtadd_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtadd.TextChanged
        Exit Sub
    End Sub

    Private Sub txtShipAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShipAddress.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtShipAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShipAddress.TextChanged
        Exit Sub
    End Sub

    Private Sub cmbArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbArea.SelectedIndexChanged
        Exit Sub
    End Sub

    Private Sub cmbShipArea_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbShipArea.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmbShipArea_SelectedIndexChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles cmbShipArea.SelectedIndexChanged
        Exit Sub
    End Sub
    Private Sub cmdShipLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShipLoadContact.Click
        If txtShipContact.Text.Trim <> "" Then
            ' ShipContactGen stays True until the Finally block, so writing cmbShipName.Text below
            ' does not start cmbShipName_TextChanged's own name lookup.
            ShipContactGen = True
            Dim scon As New SqlClient.SqlConnection
            Dim sdr As SqlClient.SqlDataReader = Nothing
            Try
            ' Both lookups build this same connection string from ServerName and DBName, pointing
            ' at the SQLEXPRESS instance on that server.
            scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
            scon.Open()
            Dim scmd As SqlClient.SqlCommand = scon.CreateCommand
            ' UNION ALL searches saved clients and past invoices together. The trimmed contact is
            ' passed as a LIKE pattern, so any % or _ typed acts as a wildcard.
            scmd.CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact)X"
            scmd.Parameters.AddWithValue("@Contact", txtShipContact.Text.Trim())
            sdr = scmd.ExecuteReader
            scmd.Dispose()
            ' The fields are cleared before the read, so when nothing matches they stay empty
            ' instead of keeping the previous party. txtShipVehicle is cleared but never refilled.
            cmbShipName.Text = ""
            txtShipTIN.Text = ""
            txtShipVehicle.Text = ""
            txtShipAddress.Text = ""
            cmbShipArea.Text = ""
            ' Only the first row returned is used, even if several match.
            If sdr.Read Then
                cmbShipName.Text = sdr("Name").ToString
                txtShipTIN.Text = sdr("TIN").ToString
                txtShipAddress.Text = sdr("Address").ToString
                cmbShipArea.Text = sdr("Area").ToString
            End If
            Finally
            ' The reader is closed before the connection. The connection is closed even when Open
            ' or the query throws.
            If sdr IsNot Nothing Then sdr.Close()
            scon.Close()
            ShipContactGen = False
            End Try
        End If
    End Sub

    Private Sub cmbShipName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShipName.TextChanged
        ' Runs one query on every text change, including each keystroke. It is skipped only while
        ' the contact lookup is writing the name.
        If Not ShipContactGen Then


            Dim scon As New SqlClient.SqlConnection
            Dim sdr As SqlClient.SqlDataReader = Nothing
            Try
            scon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_PASSWORD'"
            scon.Open()
            Dim scmd As SqlClient.SqlCommand = scon.CreateCommand
            ' TAXINVOICE has an empty PriceMode so both halves of the UNION ALL return the same
            ' six columns. Only four of them are read below.
            scmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TAXINVOICE WHERE Name LIKE @Name)X"
            scmd.Parameters.AddWithValue("@Name", cmbShipName.Text.Trim())
            sdr = scmd.ExecuteReader
            scmd.Dispose()

            ' Writing these fields triggers their TextChanged handlers, which all return at once,
            ' so no further lookup is chained.
            txtShipContact.Text = ""
            txtShipTIN.Text = ""
            txtShipAddress.Text = ""
            cmbShipArea.Text = ""
            If sdr.Read Then
                txtShipContact.Text = sdr("ContactNumber").ToString
                txtShipTIN.Text = sdr("TIN").ToString
                txtShipAddress.Text = sdr("Address").ToString
                cmbShipArea.Text = sdr("Area").ToString
            End If
            Finally
            If sdr IsNot Nothing Then sdr.Close()
            scon.Close()
            End Try
        End If

    End Sub

    Private Sub txtOrderNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrderNumber.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Same pattern as the shipping fields: Enter moves to cmbTopic, brackets are rejected,
            ' and an apostrophe becomes a backtick.
            cmbTopic.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtOrderNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNumber.TextChanged
        Exit Sub
    End Sub

    Private Sub cmbTopic_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTopic.KeyPress
        If e.KeyChar = ChrW(13) Then
            txtNote.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub cmbSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        ' Non-short-circuit And evaluates every condition. The search runs only in type-and-search
        ' mode, outside the Fast and Fast2 bill modes, and only when the text is not the
        ' "Search..." placeholder.
        If TypeAndSearch And cmbBillMode.Text <> "Fast" And cmbBillMode.Text <> "Fast2" And cmbSearch.Text.Trim <> "Search..." Then
            If cmbSearch.Text.Trim <> "" Then
                ' Blank text is skipped. Otherwise loader gets the trimmed text together with
                ' True.
                loader(cmbSearch.Text.Trim, True)
            End If
        End If

    End Sub


    Private Sub dgItem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellContentClick
        Exit Sub
    End Sub

    Private Sub dgbill_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellContentClick
        Exit Sub
    End Sub

End Class
