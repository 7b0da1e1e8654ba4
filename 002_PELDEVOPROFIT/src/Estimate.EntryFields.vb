' Handles the entry side of an estimate or quotation form: customer detail fields, per-key input
' filtering, row deletion from the bill grid and the grand total. Each change to the customer name
' looks the name up in CLIENTS and TAXINVOICE and fills the detail fields from the first row
' found, while patsaver adds the name to CLIENTS only when no row has that exact name. The first
' row of the footer grid holds column totals that are kept in step with dgbill: deleting a bill
' row subtracts that row's values, and lblTotal is reduced by the same column 17 amount. The grand
' total label is recalculated from total, discount and round-off whenever any of those texts
' changes. NewEntry puts all of this state back to zero for a fresh document.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class Estimate
    Inherits System.Windows.Forms.Form

    Private Sub patsaver()
        '--------Existing pat saver-----------------
        Dim conn As New SqlConnection
        ' The Finally disposes the connection even when the lookup or insert throws, and the
        ' exception still reaches the caller.
        Try
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd = conn.CreateCommand
        ' The trimmed name must match exactly, so a name that differs only in spacing inside the
        ' text counts as a new client.
        cmd.CommandText = "SELECT * FROM CLIENTS WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim Rd As SqlDataReader = cmd.ExecuteReader
        cmd.Dispose()
        If Rd.Read = False Then
            ' The reader is closed before a second command runs on the same connection, because a
            ' connection cannot run a command while another reader on it is still open.
            Rd.Close()
            cmd = conn.CreateCommand
            ' CustomerGroup and Note are written as empty strings, and the other six columns come
            ' from the form fields.
            cmd.CommandText = "INSERT INTO CLIENTS(Name,ContactNumber,TIN,Address,Area,PriceMode,CustomerGroup,Note) VALUES(@Name,@ContactNumber,@TIN,@Address,@Area,@PriceMode,'','')"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            cmd.Parameters.AddWithValue("@ContactNumber", txtcontact.Text.Trim)
            cmd.Parameters.AddWithValue("@TIN", txtTIN.Text.Trim)
            cmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
            cmd.Parameters.AddWithValue("@Area", cmbArea.Text.Trim)
            cmd.Parameters.AddWithValue("@PriceMode", cmbPriceMode.Text.Trim)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()
        Else
            conn.Close()
        End If
        Finally
            conn.Dispose()
        End Try
    End Sub
    Private Sub menuRe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRe.Click
        If MsgBox("The current data on the fields will be cleared. Are you sure want to make a new entry?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.Yes Then
            NewEntry()
        End If
    End Sub
    Private Sub NewEntry()
        CloseFlag()
        ' One second before tomorrow's midnight is the last moment of today, so any time today can
        ' be chosen but no later date.
        dtDate.MaxDate = Today.AddDays(1).AddSeconds(-1)
        dtDate.Value = Now
        ' The lowest allowed date is 1 April of the year the current April-based year began. A
        ' month of 2 gives April of the previous year, and a month of 7 gives April of the same
        ' year.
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

        ' The totals are reset in both the footer row and lblTotal so that later subtractions and
        ' grand-total sums start from zero.
        footer.Rows(0).Cells(6).Value = FormatNumber(0, QtyDecimal)
        footer.Rows(0).Cells(8).Value = "0.00"
        footer.Rows(0).Cells(11).Value = "0.00"
        footer.Rows(0).Cells(12).Value = "0.00"
        footer.Rows(0).Cells(14).Value = "0.00"
        footer.Rows(0).Cells(16).Value = "0.00"
        footer.Rows(0).Cells(17).Value = "0.00"
        lblTotal.Text = "0.00"
        footer.Rows(0).Cells(19).Value = "0.00"
        lblGrdTotal.Text = "0.00"
        updt = 0
        dgbill.Rows.Clear()
        ' rwCnt is set back to zero together with clearing the grid, because the delete handler
        ' uses it to renumber rows.
        rwCnt = 0
        dtDate.Value = Today
        cmbname.Text = DefCust
        txtDiscAll.Text = ""
        txtRoundOff.Text = ""
        ' The first field to get focus depends on the bill mode, and any mode other than Fast or
        ' Fast2 starts at the customer name.
        If cmbBillMode.Text = "Fast" Then
            cmbSearch.Focus()
        ElseIf cmbBillMode.Text = "Fast2" Then
            txtDesc.Focus()
        Else
            cmbname.Focus()
        End If
    End Sub
    Private Sub cmbname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbname.KeyPress
        ' Enter moves on to the contact number only when a name has been typed, so an empty name
        ' keeps focus here.
        If e.KeyChar = Chr(13) Then
            If cmbname.Text.Trim <> "" Then
                txtcontact.Focus()
                e.Handled = True
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Or e.KeyChar = "&" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' An apostrophe is swapped for a backtick rather than blocked, so the user still gets
            ' a character.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub cmbname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbname.TextChanged
        Me.Text = cmbname.Text & " - " & cmbHeader.Text
        ' The lookup runs on every text change, including the one NewEntry causes when it sets the
        ' default customer.
        patnamegen()
    End Sub
    Private Sub patnamegen()
        ' When ContactGen is set, no lookup happens and the detail fields keep whatever the user
        ' typed.
        If ContactGen Then
        Else
            Dim conn As New SqlConnection
            conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            conn.Open()
            Dim cmd = conn.CreateCommand
            ' TAXINVOICE rows have no price mode, so they return an empty one. No wildcard is
            ' added to the name, so LIKE matches the typed text as a pattern.
            cmd.CommandText = "SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM (SELECT Name, TIN, ContactNumber, Address, Area, PriceMode FROM CLIENTS WHERE Name LIKE @Name UNION ALL SELECT Name, TIN, ContactNumber, Address, Area, '' AS PriceMode FROM TAXINVOICE WHERE Name LIKE @Name)X"
            cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            cmd.Dispose()
            ' The fields are cleared first so details from an earlier match never remain.
            ' cmbPriceMode goes back to the one set in FORMAT only after a looked-up customer.
            txtcontact.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            If grpExisting.Visible Then cmbPriceMode.Text = DefPriceMode
            grpExisting.Visible = False
            ' Only the first row read is used. With no ORDER BY, the query sets no order between
            ' CLIENTS and TAXINVOICE matches.
            If rd.Read Then
                txtcontact.Text = rd("ContactNumber").ToString
                txtTIN.Text = rd("TIN").ToString
                txtadd.Text = rd("Address").ToString
                cmbArea.Text = rd("Area").ToString
                cmbPriceMode.Text = rd("PriceMode").ToString
                grpExisting.Visible = True
            End If
            rd.Close()
            conn.Close()
        End If
    End Sub
    Private Sub cmbdc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdc.KeyPress
        ' Enter moves from here to the address, which follows name, contact and TIN in the
        ' keyboard order.
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtcontact_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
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
    Private Sub dgbill_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgbill.CellClick
        Try
            With dgbill
                Dim currow As Integer = .CurrentCell.RowIndex
                ' Column 0 holds each row's serial number and also acts as its delete control.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        With .CurrentRow
                            ' Commas are stripped before Val because Val stops at the first comma:
                            ' Val("1,234") is 1, while Val("1234") is 1234.
                            footer.Rows(0).Cells(6).Value = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(6).Value).Replace(",", "")), QtyDecimal)
                            ' Footer column 8 is reduced by the row's column 6 times column 8. A
                            ' row of 3 and 25.00 takes 75.00 off the footer.
                            footer.Rows(0).Cells(8).Value = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - (Val(Convert.ToString(.Cells(6).Value).Replace(",", "")) * Val(Convert.ToString(.Cells(8).Value).Replace(",", ""))), SRD)
                            footer.Rows(0).Cells(11).Value = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(11).Value).Replace(",", "")), SRD)
                            footer.Rows(0).Cells(12).Value = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(12).Value).Replace(",", "")), SRD)
                            footer.Rows(0).Cells(14).Value = FormatNumber(Val(footer.Rows(0).Cells(14).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(14).Value).Replace(",", "")), SRD)
                            footer.Rows(0).Cells(16).Value = FormatNumber(Val(footer.Rows(0).Cells(16).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(16).Value).Replace(",", "")), SRD)
                            footer.Rows(0).Cells(17).Value = FormatNumber(Val(footer.Rows(0).Cells(17).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(17).Value).Replace(",", "")), SRD)
                            ' Changing lblTotal fires lbltotal_TextChanged, which recalculates the
                            ' grand total.
                            lblTotal.Text = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(Convert.ToString(.Cells(17).Value).Replace(",", "")), SRD)
                            footer.Rows(0).Cells(19).Value = FormatNumber(Val(footer.Rows(0).Cells(19).Value.Replace(",", "")) - Val(Convert.ToString(.Cells(19).Value).Replace(",", "")), SRD)
                        End With
                        ' The row index was captured before the dialog, so the row removed is the
                        ' one that was clicked.
                        dgbill.Rows.RemoveAt(currow)
                        rwCnt -= 1
                        ' Rows after the deleted one move up and are renumbered. With 5 rows,
                        ' deleting index 1 leaves rwCnt at 4, and indexes 1 to 3 get numbers 2 to
                        ' 4.
                        For i As Integer = currow To rwCnt - 1
                            dgbill.Rows(i).Cells(0).Value = i + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtadd_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtDiscAll_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            ' Digits, backspace and a single decimal point are accepted. Typing "." into "12.5" is
            ' rejected because a point is already there.
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                For i As Integer = 1 To Len(txtDiscAll.Text)
                    If Mid(txtDiscAll.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAll_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAll.TextChanged
        ' Grand total is footer column 17 minus the discount plus the round-off. For example, 500
        ' minus 20 plus 0.5 gives 480.50.
        lblGrdTotal.Text = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString().Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
    Private Sub txtRoundOff_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
                ' Only digits, minus, point and backspace get past this check.
                If Asc(e.KeyChar) <> 45 And Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                    e.Handled = True
                    Beep()
                ElseIf Asc(e.KeyChar) = 46 Then
                    For i As Integer = 1 To Len(txtRoundOff.Text)
                        If Mid(txtRoundOff.Text, i, 1) = "." Then
                            e.Handled = True
                            Beep()
                            Exit For
                        End If
                    Next
                ElseIf Asc(e.KeyChar) = 45 Then
                    ' A second minus is refused. The first one is swallowed as a key and placed in
                    ' front of the text, so it always leads wherever the caret is.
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
            ' Setting Text after adding the minus puts the caret back at the start. Moving it to
            ' the end before the key takes effect keeps typed digits after the sign.
            txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
        End If
    End Sub
    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        lblGrdTotal.Text = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString().Trim().Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
    Private Sub txtTIN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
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
    Private Sub txtDesc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        ' Unlike the name field, the description field allows an ampersand and blocks only
        ' brackets.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub lbltotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then
            ' The percentage discount is worked out again by DiscPercentCalc. 10 percent of 500
            ' gives 50.00. Setting txtDiscAll then fires its own TextChanged.
            DiscPercentCalc()
        End If
        ' This works from lblTotal, while the discount and round-off handlers work from footer
        ' column 17. The delete handler reduces both by the same amount.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString, SRD)
    End Sub
    Private Sub cmbHeader_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHeader.SelectedIndexChanged
        Me.Text = cmbname.Text & " - " & cmbHeader.Text
        ' Only the exact text ESTIMATE gives the estimate labels, and every other header gives the
        ' quotation labels.
        If cmbHeader.Text = "ESTIMATE" Then
            menuRe.Text = "New Estimate"
            menuDelete.Text = "Cancel Estimate"
        Else
            menuRe.Text = "New Quotation"
            menuDelete.Text = "Cancel Quotation"
        End If
    End Sub
End Class
