' Handles the expense form's entry fields: key filtering, deleting bill rows, keeping the totals
' in step, two database lookups and saving. KeyPress handlers block disallowed characters with a
' beep, move focus on Enter and turn apostrophes into backticks. Setting lblTotal sets off a chain
' of TextChanged handlers, first the discount, then the grand total, then the cash and bank paid
' split. The balance and contact lookups each open their own SQL Server connection and read only
' the first returned row. Saving first normalises the discount and round-off, then inserts or
' updates depending on updt.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Expense
    Inherits System.Windows.Forms.Form

    Private Sub cmbdc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter moves focus to the address box instead of being typed into the combo box.
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else

        End If
    End Sub

    Private Sub txtcontact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcontact.KeyPress
        ' Enter jumps to the TIN box. Only digits (ASCII 48 to 57), '+' (43) and backspace get
        ' through.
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
            ' Column 0 serves as the delete button and also holds the row's serial number.
            With dgbill
                Dim i As Integer
                i = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        With .CurrentRow
                            ' Each footer total has the deleted row's value taken off it. Values
                            ' are stored as formatted strings, so commas are stripped before Val.
                            ' The quantity column uses QtyDecimal places and the money columns use
                            ' 2.
                            Dim f4 As String = FormatNumber(Val(footer.Rows(0).Cells(4).Value.Replace(",", "")) - Val(.Cells(4).Value.ToString.Replace(",", "")), QtyDecimal)
                            Dim f6 As String = FormatNumber(Val(footer.Rows(0).Cells(6).Value.Replace(",", "")) - Val(.Cells(6).Value.ToString.Replace(",", "")) * Val(.Cells(8).Value.ToString.Replace(",", "")), 2)
                            Dim f8 As String = FormatNumber(Val(footer.Rows(0).Cells(8).Value.Replace(",", "")) - Val(.Cells(8).Value.ToString.Replace(",", "")), 2)
                            Dim f9 As String = FormatNumber(Val(footer.Rows(0).Cells(9).Value.Replace(",", "")) - Val(.Cells(9).Value.ToString.Replace(",", "")), 2)
                            Dim f11 As String = FormatNumber(Val(footer.Rows(0).Cells(11).Value.Replace(",", "")) - Val(.Cells(11).Value.ToString.Replace(",", "")), 2)
                            Dim f12 As String = FormatNumber(Val(footer.Rows(0).Cells(12).Value.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), 2)
                            ' Setting lblTotal fires lbltotal_TextChanged, which recalculates the
                            ' discount and the grand total.
                            Dim tot As String = FormatNumber(Val(lblTotal.Text.Replace(",", "")) - Val(.Cells(12).Value.ToString.Replace(",", "")), 2)
                            footer.Rows(0).Cells(4).Value = f4
                            footer.Rows(0).Cells(6).Value = f6
                            footer.Rows(0).Cells(8).Value = f8
                            footer.Rows(0).Cells(9).Value = f9
                            footer.Rows(0).Cells(11).Value = f11
                            footer.Rows(0).Cells(12).Value = f12
                            lblTotal.Text = tot
                        End With
                        ' After removal the later rows are renumbered. For example, deleting index
                        ' 1 of 4 rows makes rwCnt 3, and rows 1 and 2 are relabelled 2 and 3.
                        .Rows.RemoveAt(i)
                        rwCnt = rwCnt - 1
                        For j As Integer = i To rwCnt - 1
                            .Rows(j).Cells(0).Value = j + 1
                        Next
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        ' Same character rules as the name combo box, but Enter is not handled here.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        Else

        End If
    End Sub

    Private Sub txtDiscAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAll.KeyPress
        ' Enter moves to the search box. Digits, backspace and one '.' (46) are accepted, so
        ' typing '.' into "12.5" beeps and is dropped.
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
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
        ' Grand total = footer column 12 total − discount + round-off, rounded to 2 places.
        lblGrdTotal.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), 2)
    End Sub

    Private Sub txtRoundOff_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRoundOff.KeyPress
        ' Accepts digits, backspace, a single '.' and a single '-' (45).
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        Else
            If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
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
                    ' A '-' is never inserted at the caret. If none is present it is prepended, so
                    ' "12" becomes "-12". The handler then exits before the caret move.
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
            ' KeyPress fires before the character is inserted, so putting the caret at the end
            ' makes the typed digit append to the text.
            txtRoundOff.Select(txtRoundOff.Text.Length, txtRoundOff.Text.Length)
        End If
    End Sub

    Private Sub txtRoundOff_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoundOff.TextChanged
        ' Same grand total formula as the discount box, so a change to either input refreshes it.
        lblGrdTotal.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), 2)
    End Sub

    Private Sub txtTIN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTIN.KeyPress
        ' Enter moves on. Only ASCII letters (65 to 90, 97 to 122), digits and backspace are
        ' accepted.
        If e.KeyChar = Chr(13) Then
            cmbPOS.Focus()
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            If e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub lbltotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTotal.TextChanged
        ' A positive percentage turns into an amount. For a footer total of 2000 at 5%, the
        ' discount becomes 100.00, and setting it also runs txtDiscAll_TextChanged.
        If Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) > 0 Then txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, 2)
        ' This recomputation uses lblTotal, while the discount and round-off handlers use footer
        ' column 12.
        lblGrdTotal.Text = FormatNumber(Val(lblTotal.Text.Trim.Replace(",", "")) - Val(txtDiscAll.Text.Trim.Replace(",", "")) + CDbl(Val(txtRoundOff.Text.Trim.Replace(",", "")).ToString), 2)
    End Sub

    Private Sub lblGrdTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGrdTotal.TextChanged
        ' With automatic amounts on, one payment field takes whatever the other leaves of the
        ' grand total. Example with AutoAmountCash: a grand total of 1000 and bank 400 gives cash
        ' 600.00, while bank 1200 gives cash 0.00.
        If chkAutoAmount.Checked = True Then
            If AutoAmountCash = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                ' Otherwise cash is treated as fixed and the bank field takes the remainder,
                ' floored at 0.00.
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), 2)
                Else
                    txtBankPaid.Text = "0.00"
                End If
            End If
        End If
    End Sub

    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim cnDue As New SqlConnection
        Dim due As Double = 0

        ' Builds a connection string from ServerName and DBName pointing at the SQLEXPRESS
        ' instance.
        cnDue.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        cnDue.Open()

        Dim cmdDue As SqlCommand
        Dim drDue As SqlDataReader

        cmdDue = cnDue.CreateCommand

        ' Balance for a party, combined from three tables. An expense records its paid amounts as
        ' debit and its total as credit, a sales return the reverse, and payments by their CrDr
        ' flag. For example, an expense totalling 500 with 300 paid leaves a balance of 200.
        Dim str1 As String = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        Dim str2 As String = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM EXPENSE WHERE Name LIKE @Name AND Present=1 UNION ALL "
        Dim str3 As String = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 UNION ALL "
        Dim str4 As String = "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE DistributorName LIKE @Name AND CrDr LIKE 'Debit' UNION ALL " & _
                             "SELECT DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE DistributorName LIKE @Name AND CrDr LIKE 'Credit')X GROUP BY Name"

        cmdDue.CommandText = str1 & str2 & str3 & str4
        ' The name goes to LIKE as a parameter, so wildcard characters in it act as a pattern.
        ' Only the first grouped row is read.
        cmdDue.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        drDue = cmdDue.ExecuteReader
        cmdDue.Dispose()

        ' When no rows match, due stays 0 and the balance shows 0.00.
        If drDue.Read Then
            due = drDue("CreditTotal") - drDue("DebitTotal")
        End If
        drDue.Close()
        cnDue.Close()
        MsgBox("Balance (" & cur & ") : " & FormatNumber(due, 2) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub

    Private Sub cmdLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        ' Does nothing when the contact box is blank.
        If txtcontact.Text.Trim <> "" Then
            ' ContactGen is held True while the customer fields are overwritten and reset to False
            ' afterwards.
            ContactGen = True
            Dim cnContact As New SqlConnection
            cnContact.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            cnContact.Open()
            Dim cmdContact As SqlCommand
            Dim drContact As SqlDataReader
            cmdContact = cnContact.CreateCommand

            ' Matches the contact number against both the clients table and earlier tax invoices.
            cmdContact.CommandText = "SELECT Name, TIN, Address, Area FROM " & _
                                    "(SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL " & _
                                     "SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact)X"
            cmdContact.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)

            drContact = cmdContact.ExecuteReader
            cmdContact.Dispose()
            ' Fields are cleared and the existing-customer group hidden first, so a number with no
            ' match leaves the form blank.
            cmbname.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False
            If drContact.Read Then
                cmbname.Text = drContact("Name").ToString
                txtTIN.Text = drContact("TIN").ToString
                txtadd.Text = drContact("Address").ToString
                cmbArea.Text = drContact("Area").ToString
                grpExisting.Visible = True
            End If
            drContact.Close()
            cnContact.Close()
            ContactGen = False
        End If
    End Sub

    Private Sub menuSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSave.Click
        ' An empty bill needs confirmation, while a blank name stops the save entirely.
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
        Else
            ' Normalises both boxes to 2-place formatted numbers before they are used.
            txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
            txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)

            ' DiscIndividual is called only when the overall discount is non-zero.
            If Val(txtDiscAll.Text.Trim.Replace(",", "")) <> 0 Then
                DiscIndividual()
            End If

            If chkRoundOff.Checked = True Then
                ' Clearing first fires txtRoundOff_TextChanged, so the grand total is recalculated
                ' without the old round-off before it is rounded. Example: base 1234.56 with an
                ' old 0.44 shows 1235.00. Clearing restores 1234.56, so 0.44 is computed again;
                ' without clearing the result would be 0.00.
                txtRoundOff.Text = ""
                ' Rounds the grand total to a whole number, with halves going away from zero:
                ' 99.50 gives 100 and a round-off of 0.50.
                txtRoundOff.Text = FormatNumber(Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), 2)
            End If

            ' updt 0 inserts through saver and updt 1 updates through updater. It is then set to
            ' 1, so later saves of the same entry run as updates.
            If updt = 0 Then
                saver()
            ElseIf updt = 1 Then
                updater()
            End If
            updt = 1
            MsgBox("Entry saved successfully.", MsgBoxStyle.Information, "Saved")
        End If
    End Sub

End Class
