' Handles the customer and bill-entry fields of the sales order form. Typing a name looks it up in
' the CLIENTS and TAXINVOICE tables and fills the contact fields, and patsaver adds the name to
' CLIENTS when no row has it. Key handlers filter characters and move focus along name, contact,
' TIN, cmbdc and address. Deleting a grid row subtracts its values from the footer totals and
' renumbers the rows. The total, discount and round-off fields each recompute lblGrdTotal as total
' minus discount plus round-off.
Imports System.Data.SqlClient
Partial Public Class OrderSales
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds the customer to CLIENTS only when no row matches the trimmed name exactly, using the
    ''' form's field values, with CustomerGroup and Note as empty strings.
    ''' </summary>
    Private Sub patsaver()
        Dim newcon As New SqlConnection
        newcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
        newcon.Open()
        Dim scmd As SqlCommand = newcon.CreateCommand
        scmd.CommandText = "SELECT * FROM CLIENTS WHERE Name = @Name"
        scmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim sdr As SqlDataReader = scmd.ExecuteReader
        scmd.Dispose()
        ' A False Read means no client has this name. The reader is closed before the insert
        ' because by default a SqlClient connection cannot run another command while a reader is
        ' open on it.
        If sdr.Read = False Then
            sdr.Close()
            scmd = newcon.CreateCommand
            scmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,TIN,Address,Area,PriceMode,CustomerGroup,Note) VALUES(@Name,@ContactNumber,@TIN,@Address,@Area,@PriceMode,'','')"
            scmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            scmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
            scmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            scmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            scmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            scmd.Parameters.AddWithValue("@PriceMode", cmbPriceMode.Text.Trim)
            scmd.ExecuteNonQuery()
            scmd.Dispose()
        End If
        newcon.Close()
    End Sub
    Private Sub menuRe_Click(sender As System.Object, e As System.EventArgs) Handles menuRe.Click
        ' NewEntry runs only when the user confirms, because it clears the grid and the footer
        ' totals.
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", vbYesNo, "Alert") = vbYes Then
            NewEntry()
        End If
    End Sub
    Private Sub NewEntry()
        CloseFlag()
        ' Sets the latest allowed date to the end of today, one second before the next midnight.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        ' Sets the earliest allowed date to 1 April of the current April-to-March year. A date in
        ' March gives 1 April of the previous year, and a date in April or later gives 1 April of
        ' the same year.
        If dtDate.Value.Month < 4 Then
            dtDate.MinDate = "01 April " & dtDate.Value.AddYears(-1).Year
        Else
            dtDate.MinDate = "01 April " & dtDate.Value.Year
        End If
        menuDelete.Enabled = False
        menuPSave.Enabled = True
        menuExport.Enabled = True
        lblBillType.Visible = False
        lblbillno.Visible = False
        dtDate.Checked = False
        ' Resets the footer totals and both total labels to zero. Quantity uses QtyDecimal places
        ' and the other totals are set to plain "0.00".
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Rows(0).Cells(13).Value = "0.00"
        footer.Rows(0).Cells(14).Value = "0.00"
        footer.Rows(0).Cells(16).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00"
        lblTotal.Text = "0.00"
        footer.Rows(0).Cells(18).Value = "0.00"
        footer.Rows(0).Cells(19).Value = "0.00"
        lblGrdTotal.Text = "0.00"
        updt = 0
        dgbill.Rows.Clear()
        ' rwCnt is the row counter that the delete handler decrements and uses to renumber rows,
        ' so it must return to zero with the grid.
        rwCnt = 0
        dtDate.Value = Today
        cmbname.Text = DefCust
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        ' The first field to get focus depends on the bill mode. Fast goes to the search box,
        ' Fast2 to the description, and any other mode to the customer name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub
    Private Sub cmbname_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        If e.KeyChar = Chr(13) Then
            ' This reads as (Trim = "") = False, so Enter moves to the contact field only when the
            ' name is not blank. On a blank name the key is left unhandled.
            If cmbname.Text.Trim = "" = False Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub cmbname_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbname.TextChanged
        ' The window title follows the name as it is typed, and the client lookup runs again on
        ' every change.
        Me.Text = cmbname.Text & " - " & cmbHeader.Text
        patnamegen()
    End Sub
    Private Sub patnamegen()
        ' The lookup runs only while ContactGen is False, so setting that flag lets code change
        ' the name without reloading the contact fields.
        If ContactGen = False Then
            Dim newcon As New SqlConnection
            newcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            newcon.Open()
            Dim scmd As SqlCommand = newcon.CreateCommand
            ' Searches both client records and earlier tax invoices. Invoice rows carry an empty
            ' PriceMode, and the typed text is used as the LIKE pattern without added wildcards.
            scmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TAXINVOICE WHERE Name LIKE @Name)X"
            scmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            Dim sdr As SqlDataReader = scmd.ExecuteReader
            scmd.Dispose()
            ' The fields are cleared before the read, so a name with no match leaves them blank.
            txtcontact.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            ' The price mode of a customer looked up before goes back to the one set in FORMAT.
            If grpExisting.Visible Then cmbPriceMode.Text = DefPriceMode
            grpExisting.Visible = False
            ' Only the first returned row is used. The query has no ORDER BY, so it does not fix
            ' whether a CLIENTS or TAXINVOICE row comes first.
            If sdr.Read Then
                txtcontact.Text = sdr("ContactNumber").ToString
                txtTIN.Text = sdr("TIN").ToString
                txtadd.Text = sdr("Address").ToString
                cmbArea.Text = sdr("Area").ToString
                cmbPriceMode.Text = sdr("PriceMode")
                grpExisting.Visible = True
            End If
            sdr.Close()
            newcon.Close()
        End If
    End Sub
    Private Sub cmbdc_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdc.KeyPress
        ' Enter on cmbdc moves on to the address, the next step in the entry order.
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtcontact_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        If e.KeyChar = Chr(13) Then
            txtTIN.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 43 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub dgbill_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim X As Integer = .CurrentCell.RowIndex

                ' Only a click in column 0 deletes. Before the row is removed, its values are
                ' subtracted from the matching footer cells.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = vbYes Then
                        With .CurrentRow
                            ' Commas are stripped before Val because FormatNumber adds thousands
                            ' separators and Val stops reading at a comma. For example,
                            ' Val("1,200") is 1.
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")), QtyDecimal)
                            ' Footer cell 8 drops by quantity times cell 8, not by cell 8 alone.
                            ' With 500.00 in the footer and a row of quantity 2 at 50, the footer
                            ' becomes 400.00.
                            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(8).Value.ToString.Replace(",", ""))), SRD)
                            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(.Cells(14).Value.ToString.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(.Cells(16).Value.ToString.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                            ' Changing lblTotal fires lbltotal_TextChanged, which recomputes the
                            ' grand total.
                            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(17).Value.ToString.Replace(",", "")), SRD)
                            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - Val(.Cells(19).Value.ToString.Replace(",", "")), SRD)
                        End With

                        .Rows.RemoveAt(X)
                        rwCnt -= 1
                        ' Renumbers column 0 from the removed index onward. Deleting index 1 of
                        ' four rows leaves rwCnt at 3, and the rows at indexes 1 and 2 get numbers
                        ' 2 and 3.
                        For i As Integer = X To rwCnt - 1
                            .Rows(i).Cells(0).Value = i + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtadd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtDiscAll_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDiscAll.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            ' Allows digits, backspace and one decimal point. A second point is refused after the
            ' current text is scanned for an existing one.
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAll_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscAll.TextChanged
        ' Grand total is total minus discount plus round-off. For example, 1,000.00 less 50 plus
        ' -0.25 gives 949.75.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
    Private Sub txtRoundOff_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                ' Allows digits, "-", "." and backspace. Only one point is accepted, and after the
                ' Exit For the caret is still moved to the end.
                If Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = 46 Then 'CHECK IF MULTIPLE DOT
                    For i As Integer = 1 To Len(txtRoundOff.Text)

                        If Mid(txtRoundOff.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next

                ElseIf Asc(e.KeyChar) = 45 Then 'CHECK IF MULTIPLE SIGN
                    ' A minus sign is accepted only once. The typed key is suppressed and "-" is
                    ' put at the front of the text wherever the caret is.
                    For i As Integer = 1 To Len(txtRoundOff.Text)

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
            ' Moves the caret to the end of the text, where the accepted key will then be
            ' inserted.
            txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
        End If
    End Sub
    Private Sub txtRoundOff_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
    Private Sub txtTIN_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbdc.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtTIN_TextChanged(sender As Object, e As EventArgs) Handles txtTIN.TextChanged
    End Sub
    Private Sub txtDesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDesc.KeyPress
        ' Uses the same bracket filter and apostrophe-to-backtick swap as the name and address
        ' fields.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub lbltotal_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblTotal.TextChanged
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then
            ' A percentage discount is recomputed through DiscPercentCalc whenever the total
            ' changes. For example, 2,000.00 at 5% gives 100.00.
            DiscPercentCalc()
        End If
        ' Runs after the percentage branch, so whatever that branch leaves in the discount field
        ' is what gets subtracted here.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)

    End Sub
End Class
