' Event handlers on the return-purchase form look up a party's net balance, fill party details
' from an earlier contact number, filter keystrokes in text boxes, turn an overall discount
' percentage into an amount, and split the grand total into cash and bank paid. The two database
' handlers each open their own SQL Server connection from the shared ServerName and DBName, read
' at most one row and close it. The form-level values footer, PRD, cur, ContactGen and
' AutoAmountCash are shared with the rest of the form. Changing txtBankPaid from code also runs
' txtBankPaid_TextChanged, which shows or hides the bank number fields.
Imports System.Data.SqlClient
Imports System.Math
Imports DGVfooter_Basic.DGVfooter

Partial Public Class ReturnPurchase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The balance is total debit minus total credit for the typed name. A purchase counts its
    ''' Total as debit and its cash plus bank paid as credit. A return reverses both, and each
    ''' payment counts as credit or debit by its CrDr value. For example, a purchase of 1000 with
    ''' 600 paid and a return of 200 with 50 refunded give (1000 + 50) - (600 + 200) = 250.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click

        Dim CNX As New SqlConnection()
        Dim aDue As Double = 0.0

        CNX.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
        CNX.Open()

        Dim mycommand As SqlCommand = CNX.CreateCommand
        ' The four SELECTs are combined with UNION ALL into the derived table X, then grouped by
        ' name, so each matching row adds once to the sums.
        Dim SqlInner As String = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        Dim SqlIn As String = "SELECT Name AS Name, Total AS Debit, AmountPaid+BankPaid AS Credit FROM PURCHASE WHERE Name = @Name AND Present=1 UNION ALL "
        Dim SqlRet As String = "SELECT Name AS Name, AmountPaid+BankPaid AS Debit, Total AS Credit FROM RETURNPURCHASE WHERE Name = @Name AND Present=1 UNION ALL "
        ' The LIKE patterns have no wildcards, so only rows whose CrDr is Credit or Debit are
        ' counted; any other value is left out of the balance.
        Dim SqlClos As String = "SELECT DistributorName AS Name, 0 AS Debit, Amount AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Credit' UNION ALL " _
                                & "SELECT DistributorName AS Name, Amount AS Debit, 0 AS Credit FROM PAYMENT WHERE DistributorName = @Name AND CrDr LIKE 'Debit')X GROUP BY Name"

        mycommand.CommandText = SqlInner & SqlIn & SqlRet & SqlClos
        ' The name is matched with =, so characters in the name match only themselves.
        mycommand.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        Dim MyRead As SqlDataReader = mycommand.ExecuteReader()
        mycommand.Dispose()
        ' Only the first grouped row is read. If nothing matches the balance stays 0.
        If MyRead.Read Then
            aDue = MyRead.Item("DebitTotal") - MyRead.Item("CreditTotal")
        End If
        MyRead.Close()
        CNX.Close()
        ' A negative figure means credits exceed debits. The amount is shown with PRD decimal
        ' places after the currency label in cur.
        MsgBox("Balance (" & cur & ") : " & FormatNumber(aDue, PRD) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub

    ''' <summary>
    ''' Square brackets are refused with a beep, and a typed apostrophe is stored as a backtick.
    ''' Pasted text does not raise KeyPress, so it is not filtered here.
    ''' </summary>
    Private Sub txtDesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"c
        End If
    End Sub

    Private Sub txtBankPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBankPaid.TextChanged
        ' Val reads digits only up to the first comma or other non-numeric character, and empty
        ' text gives 0, which hides the number fields. Hiding them does not clear txtNr.
        If Val(txtBankPaid.Text.Trim) > 0 Then
            lblNr.Visible = True
            txtNr.Visible = True
        Else
            lblNr.Visible = False
            txtNr.Visible = False
        End If
    End Sub

    Private Sub txtNr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress
        ' Enter moves focus to the search combo instead of being typed; bracket and apostrophe
        ' handling matches txtDesc.
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"c
        End If
    End Sub

    Private Sub cmdLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        ' ContactGen is True only while this load runs and is set back to False at the end.
        If txtcontact.Text.Trim <> "" Then
            ContactGen = True
            Dim CNX As New SqlConnection()
            CNX.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=UserPeldevoProfit;Password='YOUR_DB_PASSWORD'"
            CNX.Open()
            Dim mycommand As SqlCommand = CNX.CreateCommand
            Dim SqlInner As String = "SELECT Name, TIN, Address, Area, ContactNumber FROM ("
            Dim SqlDis = "SELECT Name, TIN, Address, Area, ContactNumber FROM DISTRIBUTOR WHERE ContactNumber LIKE @Contact UNION ALL "
            Dim SqlPur = "SELECT Name, TIN,  Address, Area, ContactNumber FROM PURCHASE WHERE ContactNumber LIKE @Contact)X"

            mycommand.CommandText = SqlInner & SqlDis & SqlPur
            ' The typed text is used as a LIKE pattern, so % or _ in it act as wildcards. Without
            ' them, only exact matches are found.
            mycommand.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            Dim MyRead As SqlDataReader = mycommand.ExecuteReader()
            mycommand.Dispose()
            ' The fields are cleared before the row is read, so when nothing matches, the typed
            ' contact number is lost as well and grpExisting stays hidden.
            txtTIN.Text = ""
            txtcontact.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False

            ' Only the first row is used, and the query has no ORDER BY, so when several rows
            ' match, which one comes first is not fixed.
            If MyRead.Read Then
                txtTIN.Text = MyRead.Item("TIN").ToString
                txtcontact.Text = MyRead.Item("ContactNumber").ToString
                txtadd.Text = MyRead.Item("Address").ToString
                cmbArea.Text = MyRead.Item("Area").ToString
                grpExisting.Visible = True
            End If
            MyRead.Close()
            CNX.Close()
            ContactGen = False
        End If
    End Sub

    Private Sub txtDiscAllPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = ControlChars.Back Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim i As Integer
                ' A second decimal point is refused if the text already holds one.
                For i = 1 To Len(txtDiscAllPercent.Text)
                    If Mid(txtDiscAllPercent.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAllPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        DiscPercentCalc()
    End Sub

    ''' <summary>
    ''' The percentage is applied to footer cell 16 when VAT is Inclusive and to cell 11 otherwise.
    ''' Commas are stripped first because Val stops at them. For example, "2,500.00" and 10 give
    ''' 2500 * 10 / 100 = 250, formatted to PRD places.
    ''' </summary>
    Private Sub DiscPercentCalc()
        If cmbVATMethod.Text = "Inclusive" Then
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(16).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        Else
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(11).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, PRD)
        End If
    End Sub

    ''' <summary>
    ''' When unchecked, the paid group is disabled and both amounts are zeroed. When checked,
    ''' AutoAmountCash picks which field is filled with the rest of the grand total. For example, a
    ''' total of 1,200 with 500 bank paid sets cash to 700, and a bank amount above the total sets
    ''' cash to 0.00.
    ''' </summary>
    Private Sub chkAutoAmount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAutoAmount.CheckedChanged
        GrpAmountPaid.Enabled = chkAutoAmount.Checked
        If Not chkAutoAmount.Checked Then
            GrpAmountPaid.BackColor = Color.Coral
            txtAmountPaid.Text = "0.00"
            txtBankPaid.Text = "0.00"
        Else
            GrpAmountPaid.BackColor = Color.DarkSeaGreen
            If AutoAmountCash Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), PRD)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")), PRD)
                Else
                    txtBankPaid.Text = "0.00"
                End If
            End If
        End If
    End Sub


End Class
