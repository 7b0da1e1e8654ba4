Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Threading
Imports PELDEVO_PROFIT.PublicModule
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    Private Sub txtNote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNote.KeyPress
        'a function to eliminate the invalid charactors from leaving blank.
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        ElseIf Asc(e.KeyChar) = 13 AndAlso Me.txtNote.Lines.Length >= 3 Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Private Sub txtBillNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            txtOrderNumber.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

#Region "Numeric Latest"

    Private Sub txtBankPaid_TextChanged(sender As Object, e As EventArgs) Handles txtBankPaid.TextChanged
        ' The reference number fields show only for a positive bank amount. An empty box gives Val
        ' 0, which hides them.
        If Val(txtBankPaid.Text.Trim) > 0 Then 'adding reference no    2018_03_25
            lblNr.Visible = True
            txtNr.Visible = True
        Else
            lblNr.Visible = False
            txtNr.Visible = False
        End If
    End Sub
    Private Sub txtNr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNr.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
#End Region

#Region "save"
    Private Sub menuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExport.Click
        If dgbill.Rows.Count = 0 Then
            If MsgBox("The entry contains no particulars in the list. Are you still want to continue?", MsgBoxStyle.YesNo, "Empty List") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation") : cmbname.Focus() : Exit Sub
        End If
        'checking validity of values input in textbox after an export

        If Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            ' Cash and bank amounts are added together and checked against the grand total, but
            ' going over only asks for confirmation and never blocks the save.
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' Amounts are rewritten with SRD decimals before any later step reads them. Commas are
        ' stripped first because Val stops at the first comma, so Val("1,250.00") gives 1.
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), SRD)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), SRD) 'cash+cheque             20180116
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), SRD)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), SRD)

        '@This Code Part will save the details of the existing Contact
        If chkCust.Checked = True Then 'save c autosave
            patsaver()
        End If
        '@This Code will load to DiscIndividual Function, which will individualy discount the discount
        'amount specified in the DiscAll text box and the grdTotal have been changed.
        If Not Val(txtDiscAll.Text.Trim.Replace(",", "")) = Nothing Then
            DiscIndividual()
        End If

        'when round off is checked
        If chkRoundOff.Checked = True Then

            If Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtAmountPaid.Text.Trim.Replace(",", "")) And
                Val(lblGrdTotal.Text.Trim.Replace(",", "")) <> Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                BoolDontAmountPaid = True
            End If
            txtRoundOff.Text = ""
            ' The round-off is the grand total rounded to a whole number, minus the total. For
            ' example, 1234.56 gives 0.44, 1234.40 gives -0.40, and 1234.50 gives 0.50, because a
            ' midpoint rounds away from zero.
            txtRoundOff.Text = FormatNumber(Math.Round(Val(lblGrdTotal.Text.Trim.Replace(",", "")), 0, MidpointRounding.AwayFromZero) - Val(lblGrdTotal.Text.Trim.Replace(",", "")), SRD)
            BoolDontAmountPaid = False
        End If

        '@This Code will find the actual pending amount to save in the Contact. 
        If DuePendingCalculation() = Nothing Then
            Exit Sub
        End If
        'a new Entry option to save the value.
        If updt = 0 Then
            saver()
            If ChkSendSMS.Checked Or chkSendOwner.Checked Then
                ' The SMS details are copied from the controls on the UI thread before the worker
                ' starts, so the message shows the values as they were at save time.
                Dim IntoParam As New WorkArgs
                IntoParam.PrmName = cmbname.Text.Trim
                IntoParam.PrmPH = txtcontact.Text.Trim
                IntoParam.PrmCompany = CompName
                IntoParam.PrmOwnerNumber = OwnerNumber
                IntoParam.PrmSendSMS = ChkSendSMS.Checked
                IntoParam.PrmSendToOwner = chkSendOwner.Checked
                IntoParam.PrmFooter = SMSSign
                IntoParam.PrmCr = "Rs"
                IntoParam.PrmInNum = Me.lblbillno.Text
                IntoParam.PrmGrdTotal = lblGrdTotal.Text.Trim
                IntoParam.PrmDuePending = DuePending
                'the cash paid contains the amount only paid via cash.
                IntoParam.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), SRD)
                IntoParam.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), SRD)

                'allowing the background thread to access the form's controls.
                Control.CheckForIllegalCrossThreadCalls = False
                ' The first idle worker takes the message. When both workers are busy, no SMS is
                ' sent for this invoice.
                If BWSMSSender1.IsBusy <> True Then
                    BWSMSSender1.RunWorkerAsync(IntoParam)
                ElseIf BWSMSSender3.IsBusy <> True Then
                    BWSMSSender3.RunWorkerAsync(IntoParam)
                Else
                    If BWSMSSender3.IsBusy <> True Then
                        BWSMSSender3.RunWorkerAsync(IntoParam)
                    End If
                End If
            End If
        ElseIf updt = 1 Then
            updater()
        End If
        'set information to note that entry has been saved.
        updt = 1

        ' The extra-charge and deduction grids are cleared only after printing, so the printout
        ' still includes them.
        printer(2)
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        If AutoNewInvoice = True Then
            NewEntry()
        End If
    End Sub
#End Region

#Region "load Contact Details with Invoice Number"
    Private Sub cmdLoadContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadContact.Click
        'To load the details form the Contact records if containg any name, TIN, address, Area of existing Customers.
        If Not txtcontact.Text.Trim = "" Then
            ' This stays True while the lookup overwrites the customer fields and is reset once
            ' they are filled.
            ContactGen = True
            Dim conn1 As New SqlConnection
            'connecting to the SQL Server database.
            conn1.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            Dim rdr1 As SqlDataReader = Nothing
            Try
            conn1.Open()
            Dim cmd1 As SqlCommand = conn1.CreateCommand
            ' LIKE takes the typed number as a pattern, so % or _ in it act as wildcards. Only the
            ' first row read is used, and without ORDER BY it is not fixed whether a CLIENTS or
            ' TAXINVOICE row comes first.
            cmd1.CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact)X"
            cmd1.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            rdr1 = cmd1.ExecuteReader 'initiates the execution of query and containds the matched data.
            cmd1.Dispose()
            ' The fields are cleared before reading so that a number with no match leaves no
            ' details from the previous customer.
            cmbname.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            cmbArea.Text = ""
            grpExisting.Visible = False
            If rdr1.Read() Then
                cmbname.Text = rdr1.Item("Name").ToString
                txtTIN.Text = rdr1.Item("TIN").ToString
                txtadd.Text = rdr1.Item("Address").ToString
                cmbArea.Text = rdr1.Item("Area").ToString
                grpExisting.Visible = True
            End If
            Finally
                If rdr1 IsNot Nothing Then rdr1.Close()
                conn1.Close()
                ContactGen = False
            End Try
        End If
    End Sub
#End Region

#Region "Discount by percent"

    Private Sub txtDiscAllPercent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbSearch.Focus()
            e.Handled = True
            'checks if it is not a number nor the '.' or backspace get a  handled exception.
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
                ' checks if it is a '.' to get a handle of more than two decimal places.
            ElseIf Asc(e.KeyChar) = 46 Then
                Dim xrr As Integer = 1 'to keep the starting length to be analysed to ensure a '.'
                Dim vLen As Integer = Len(txtDiscAllPercent.Text)
                For xr = xrr To vLen
                    If Mid(txtDiscAllPercent.Text, xr, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtDiscAllPercent_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscAllPercent.TextChanged
        'Automatically calculate the discount amount vice versa percent.
        DiscPercentCalc()
    End Sub

    Private Sub DiscPercentCalc()
        ' An inclusive VAT method takes the percentage of footer cell 17, and any other method
        ' uses cell 12. For example, 5 percent of 2,000.00 gives a discount of 100.00.
        If cmbVATMethod.Text = "Inclusive" Then
            'calulate percent
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(17).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        Else
            'calculate percent
            txtDiscAll.Text = FormatNumber(Val(footer.Rows(0).Cells(12).Value.ToString.Trim.Replace(",", "")) * Val(txtDiscAllPercent.Text.Trim.Replace(",", "")) / 100, SRD)
        End If
    End Sub
#End Region

#Region "Individual Profit Calculation"
    Private Sub cmdProfit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProfit.Click
        Dim ProfitText As String = "The total profit(" + cur + ") earned in this invoice is " 'variable to contain the description of profit.
        'a messagebox to display the total profit.
        MsgBox(ProfitText + FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(footer.Rows(0).Cells(19).Value.Trim.Replace(",", "")), SRD), MsgBoxStyle.Information, "Profit")
    End Sub
#End Region

#Region "Automatically provide amount for whoever is paid."
    Private Sub chkAutoAmount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoAmount.CheckedChanged
        'Auto amount cash and cheque after enabled checkbox.
        GrpAmountPaid.Enabled = chkAutoAmount.Checked
        ' Unchecking resets both paid amounts to zero.
        If chkAutoAmount.Checked = False Then
            GrpAmountPaid.BackColor = Color.Coral
            txtAmountPaid.Text = "0.00"
            txtBankPaid.Text = "0.00"
        Else
            GrpAmountPaid.BackColor = Color.DarkSeaGreen
            ' When checked, the balance goes to cash if AutoAmountCash is set and to bank
            ' otherwise. For example, a grand total of 1,000.00 with 300.00 by bank and a return
            ' of 50.00 fills cash with 650.00. If the other amount is larger than the grand total,
            ' the filled amount is 0.00.
            If AutoAmountCash = True Then
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                    txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")), SRD)
                Else
                    txtAmountPaid.Text = "0.00"
                End If
            Else
                If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtAmountPaid.Text.Trim.Replace(",", "")) Then
                    txtBankPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtAmountPaid.Text.Trim.Replace(",", "")) - Val(lblLessReturn.Text.Trim.Replace(",", "")), SRD)
                Else
                    txtBankPaid.Text = "0.00"
                End If
            End If
        End If
    End Sub

#End Region

End Class
