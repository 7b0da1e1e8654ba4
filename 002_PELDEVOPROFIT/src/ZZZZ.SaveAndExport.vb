Imports System.Net.Mail
Imports System.Net
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the billing form's save-and-export step and the SMS receipt notices that go with it,
    ''' plus keystroke filtering, customer lookup by contact number and an item-spec suggestion
    ''' list. cmdExport_Click validates and reformats the paid amounts, saves the bill (first
    ''' export, updt = 0) or updates it (updt = 1), and prints it. On a first save it packs the bill
    ''' into a WorkArgs and starts the first idle of three BackgroundWorkers. BWSMSSender1_DoWork
    ''' sends up to two SMS messages by HTTP GET, decrements the shared SMSCount for each one, and
    ''' writes the remaining count back to a remote SMSMASTER table. SMSCount, SenderID, updt and
    ''' DuePending are form-level state shared between the UI thread and the worker.
    ''' </summary>
    Private Sub BWSMSSender1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender1.DoWork
        ' ReturnVal starts at 1 so the send goes ahead when FromServer is not needed; counter
        ' counts the messages actually sent in this run.
        Dim ReturnVal As Integer = 1, counter As Integer = 0
        Dim Args As WorkArgs = e.Argument
        ' SMSCount = -1 or a blank SenderID means the pack details have not been loaded yet, so
        ' FromServer is called; a return of 0 ends the worker before anything is sent.
        If SMSCount = -1 Or SenderID = "" Then
            ReturnVal = FromServer()
        End If
        If ReturnVal = 0 Then
            Exit Sub
        End If
        Dim myClient As WebClient = New WebClient
        Dim destination As String
        ' The full name is kept because the customer message may shorten Args.PrmName; it is put
        ' back before the owner message is built.
        Dim fullName As String = Args.PrmName
        Try
            ' The Ping result is not checked; only an exception from it, such as an unresolvable
            ' host, skips both sends and reaches the outer Catch.
            My.Computer.Network.Ping("www.vendor.example")
            If Args.PrmSendSMS = True Then
                If SMSCount >= 1 Then
                    ' Names longer than 10 characters become the first 7 characters plus "...",
                    ' exactly 10 in all, e.g. "Abcdefghijkl" (12) becomes "Abcdefg...".
                    If Len(Args.PrmName) > 10 Then Args.PrmName = Microsoft.VisualBasic.Left(Args.PrmName, 7) & "..."
                    ' Commas are stripped because Val stops at the first non-numeric character:
                    ' "1,250.00" would give 1 instead of 1250.
                    Dim cash As Double = Val(Args.PrmCashPaid.Trim.Replace(",", ""))
                    Dim bank As Double = Val(Args.PrmBankPaid.Trim.Replace(",", ""))
                    Dim total As Double = Val(Args.PrmGrdTotal.Trim.Replace(",", ""))
                    ' A bill not fully settled by cash plus bank gets the "Due" variant. Example:
                    ' total 1,000.00, cash 600.00, bank 0, DuePending 200 gives Due = 200 + 1000 -
                    ' 600 = 600.00. The comparison is exact on Doubles.
                    If cash + bank <> total Then
                        ' "+91" is removed from the customer phone, and the whole message text is
                        ' escaped as one query value, so the line breaks and commas inside it
                        ' reach the gateway intact.
                        destination = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" + Uri.EscapeDataString(SenderID) + "&phone=" + Uri.EscapeDataString(Args.PrmPH.Trim.Replace("+91", "")) + "&text=" + Uri.EscapeDataString("Dear " + Args.PrmName + vbNewLine + "Thank you for choosing " + Args.PrmCompany + "." + vbNewLine + "Inv No : " + Args.PrmInNum.Trim + vbNewLine + "Total(" + Args.PrmCr + ") : " + Args.PrmGrdTotal + vbNewLine + "Due(" + Args.PrmCr + ") : " + FormatNumber((Args.PrmDuePending + Val(Args.PrmGrdTotal.Replace(",", "")) - (Val(Args.PrmCashPaid.Trim.Replace(",", "")) + Val(Args.PrmBankPaid.Trim.Replace(",", "")))), 2) + vbNewLine + Args.PrmFooter) + "&priority=ndnd&stype=normal"
                    Else
                        destination = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" + Uri.EscapeDataString(SenderID) + "&phone=" + Uri.EscapeDataString(Args.PrmPH.Trim.Replace("+91", "")) + "&text=" + Uri.EscapeDataString("Dear " + Args.PrmName + vbNewLine + "Thank you for choosing " + Args.PrmCompany + "." + vbNewLine + "Inv No : " + Args.PrmInNum.Trim + vbNewLine + "Total(" + Args.PrmCr + ") : " + Args.PrmGrdTotal.Trim + vbNewLine + Args.PrmFooter) + "&priority=ndnd&stype=normal"
                    End If
                    ' The gateway's reply is read in full but not inspected, so any response that
                    ' does not throw counts as a sent message.
                    Using myStream As Stream = myClient.OpenRead(destination)
                    Using sr As StreamReader = New StreamReader(myStream)
                    Dim msgresp As String = sr.ReadToEnd
                    myStream.Close()
                    sr.Close()
                    End Using
                    End Using
                    ' The count is lowered only after the request finished without an exception; a
                    ' failed request leaves SMSCount unchanged.
                    SMSCount = SMSCount - 1
                    counter = 1
                Else
                    ' This shows from the worker thread, so the dialog is not owned by the form.
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            Args.PrmName = fullName
            ' The owner message is sent to the fixed OwnerNumber without removing "+91", uses the
            ' same due formula, carries the untruncated name and has no footer.
            If Args.PrmSendToOwner = True Then
                ' This checks SMSCount again after the customer send, so a pack with one message
                ' left covers the customer but not the owner.
                If SMSCount >= 1 Then
                    Dim cash As Double = Val(Args.PrmCashPaid.Trim.Replace(",", ""))
                    Dim bank As Double = Val(Args.PrmBankPaid.Trim.Replace(",", ""))
                    Dim total As Double = Val(Args.PrmGrdTotal.Trim.Replace(",", ""))
                    Dim destination1 As String
                    If cash + bank <> total Then
                        destination1 = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" + Uri.EscapeDataString(SenderID) + "&phone=" + Uri.EscapeDataString(Args.PrmOwnerNumber) + "&text=" + Uri.EscapeDataString("Customer : " + Args.PrmName.Trim + "," + vbNewLine + "Invoice No : " + Args.PrmInNum.Trim + vbNewLine + "Total(" + Args.PrmCr + ") : " + Args.PrmGrdTotal.Trim + vbNewLine + "Due(" + Args.PrmCr + ") : " + FormatNumber((Args.PrmDuePending + Val(Args.PrmGrdTotal.Replace(",", "")) - (Val(Args.PrmCashPaid.Trim.Replace(",", "")) + Val(Args.PrmBankPaid.Trim.Replace(",", "")))), 2)) + "&priority=ndnd&stype=normal"
                    Else
                        destination1 = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" + Uri.EscapeDataString(SenderID) + "&phone=" + Uri.EscapeDataString(Args.PrmOwnerNumber) + "&text=" + Uri.EscapeDataString("Customer : " + Args.PrmName.Trim + "," + vbNewLine + "Invoice No : " + Args.PrmInNum.Trim + vbNewLine + "Total(" + Args.PrmCr + ") : " + Args.PrmGrdTotal.Trim) + "&priority=ndnd&stype=normal"
                    End If
                    Using myStream As Stream = myClient.OpenRead(destination1)
                    Using sr As StreamReader = New StreamReader(myStream)
                    Dim msgresp As String = sr.ReadToEnd
                    myStream.Close()
                    sr.Close()
                    End Using
                    End Using
                    SMSCount = SMSCount - 1
                    counter = counter + 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            ' The remote count is written only when at least one message went out, keyed by PDKey
            ' through LIKE.
            If counter > 0 Then
                Dim conn As New SqlConnection
                Try
                    ' This connects to the vendor server named in settings, not to the local
                    ' billing database.
                    conn.ConnectionString = "Data Source=" & My.Settings.VendorServer & ";Initial Catalog=<sms-database>;Integrated Security=False;User ID=<sms-db-user>;Password=<sms-db-password>;Connect Timeout=60;Encrypt=False;TrustServerCertificate=False"
                    conn.Open()
                    Dim com As SqlCommand = conn.CreateCommand
                    com.CommandText = "UPDATE SMSMASTER SET Count=@Count WHERE PDKey LIKE @PDKey"
                    com.Parameters.AddWithValue("@Count", SMSCount)
                    com.Parameters.AddWithValue("@PDKey", PDKey)
                    com.ExecuteNonQuery()
                    com.Dispose()
                    conn.Close()
                Catch ex As Exception
                Finally
                    conn.Close()
                End Try
            End If
        Catch ex As Exception
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            myClient.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Square brackets are refused, an apostrophe is typed as a backtick, and Enter is refused once
    ''' the note already has 3 lines, which limits typed notes to three lines.
    ''' </summary>
    Private Sub txtNote_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNote.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        ElseIf Asc(e.KeyChar) = 13 Then
            If txtNote.Lines.Length >= 3 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the note field instead of inserting a character; other keys get the
    ''' same bracket and apostrophe filtering as the note.
    ''' </summary>
    Private Sub txtBillNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRefNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            txtNote.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub
    Private Sub txtBillNumber_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRefNumber.TextChanged

    End Sub
    Private Sub dtRefDate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            txtRefNumber.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtRefDate_ValueChanged(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The bill date can be changed only while the box is ticked.
    ''' </summary>
    Private Sub chkEditDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEditDate.CheckedChanged
        dtDate.Enabled = chkEditDate.Checked
    End Sub
    ''' <summary>
    ''' The txtNr field and its label show whenever the bank amount parses above zero; "0.00" or
    ''' blank hides them. Val reads only the leading digits, so "1,000" counts as 1.
    ''' </summary>
    Private Sub txtBankPaid_TextChanged(sender As Object, e As System.EventArgs) Handles txtBankPaid.TextChanged
        If Val(txtBankPaid.Text.Trim) > 0 Then
            lblNr.Visible = True
            txtNr.Visible = True
        Else
            lblNr.Visible = False
            txtNr.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Enter jumps to the amount field; bracket and apostrophe filtering matches the other text
    ''' fields.
    ''' </summary>
    Private Sub txtNr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress
        If e.KeyChar = Chr(13) Then
            txtamt.Focus()
            e.Handled = True
        Else
            If e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Steps run in a fixed order: validate, normalise amounts, optionally save the customer,
    ''' compute the due amount, save or update, then print and clear the grids. A zero from
    ''' DuePendingCalculation aborts after the text boxes were already reformatted and the customer
    ''' possibly saved.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        If cmbname.Text.Trim = "" Then
            MsgBox("*Don't leave necessory Customer detail fields blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbname.Focus()
            Exit Sub
        ElseIf Val(txtAmountPaid.Text.Trim.Replace(",", "")) + Val(txtBankPaid.Text.Trim.Replace(",", "")) > Val(lblGrdTotal.Text.Trim.Replace(",", "")) Then
            If MsgBox("The input of Amount Paid is more than the Grand Total. Are you sure want to continue?", MsgBoxStyle.YesNo, "Alert") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' Each amount is rewritten as a grouped two-decimal string, e.g. "1250" becomes
        ' "1,250.00", so later Val calls must strip commas again.
        txtAmountPaid.Text = FormatNumber(Val(txtAmountPaid.Text.Replace(",", "")), 2)
        txtBankPaid.Text = FormatNumber(Val(txtBankPaid.Text.Replace(",", "")), 2)
        txtDiscAll.Text = FormatNumber(Val(txtDiscAll.Text.Replace(",", "")), 2)
        txtRoundOff.Text = FormatNumber(Val(txtRoundOff.Text.Trim.Replace(",", "")), 2)
        If chkCust.Checked = True Then
            patsaver()
        End If
        If DuePendingCalculation() = 0 Then
            Exit Sub
        End If
        ' SMS notices go out only on the first save; later exports of the same bill take the
        ' updater path and send nothing.
        If updt = 0 Then
            saver()
            If ChkSendSMS.Checked = True Or chkSendOwner.Checked = True Then
                Dim Args As New WorkArgs
                Args.PrmName = cmbname.Text.Trim
                Args.PrmPH = txtcontact.Text.Trim
                Args.PrmCompany = CompName
                Args.PrmOwnerNumber = OwnerNumber
                Args.PrmSendSMS = ChkSendSMS.Checked
                Args.PrmSendToOwner = chkSendOwner.Checked
                Args.PrmFooter = SMSSign
                Args.PrmCr = cr
                Args.PrmInNum = lblbillno.Text
                Args.PrmGrdTotal = lblGrdTotal.Text.Trim
                Args.PrmDuePending = DuePending
                ' Paid amounts are passed as formatted strings, and the worker strips their commas
                ' again before comparing them.
                Args.PrmCashPaid = FormatNumber(Val(txtAmountPaid.Text.Trim.Replace(",", "")), 2)
                Args.PrmBankPaid = FormatNumber(Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
                ' This turns off the cross-thread control-access check for every control in the
                ' process, not only for this form.
                Control.CheckForIllegalCrossThreadCalls = False
                ' Up to three sends can run at once; when all three workers are busy, this bill's
                ' messages are skipped with no notice.
                If Not BWSMSSender1.IsBusy Then '1 can be run
                    BWSMSSender1.RunWorkerAsync(Args)
                ElseIf Not BWSMSSender2.IsBusy Then '1 is busy but 2 not so 2 can be run
                    BWSMSSender2.RunWorkerAsync(Args)
                ElseIf Not BWSMSSender3.IsBusy Then '1 and 2 busy but 3 can be run 
                    BWSMSSender3.RunWorkerAsync(Args)
                End If
            End If
        ElseIf updt = 1 Then
            updater()
        End If
        ' Setting updt to 1 after either path makes any further export of this bill an update.
        updt = 1
        printer(2)
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Searches both saved clients and past tax invoices for the typed contact; only the first row
    ''' returned is used, and the UNION ALL gives no guaranteed order between the two tables.
    ''' </summary>
    Private Sub cmdLoadContact_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadContact.Click, Button2.Click
        If txtcontact.Text.Trim <> "" Then
            ContactGen = True
            Dim conn As New SqlConnection
            ' conn.Open is outside the Try, so a connection failure propagates and the Finally
            ' does not run.
            conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            conn.Open()
            Try
            Dim com As SqlCommand = conn.CreateCommand
            com.CommandText = "SELECT Name, TIN, Address, Area FROM (SELECT Name, TIN, Address, Area FROM CLIENTS WHERE ContactNumber LIKE @Contact UNION ALL SELECT Name, TIN, Address, Area FROM TAXINVOICE WHERE ContactNumber LIKE @Contact)X"
            com.Parameters.AddWithValue("@Contact", txtcontact.Text.Trim)
            Dim reader As SqlDataReader = com.ExecuteReader
            com.Dispose()
            ' Fields are cleared before reading, so a number with no match leaves them blank and
            ' hides the existing-customer group.
            cmbname.Text = ""
            txtTIN.Text = ""
            txtadd.Text = ""
            grpExisting.Visible = False
            If reader.Read() = True Then
                cmbname.Text = reader("Name").ToString
                txtTIN.Text = reader("TIN").ToString
                txtadd.Text = reader("Address").ToString
                grpExisting.Visible = True
            End If
            reader.Close()
            Finally
            conn.Close()
            End Try
            ' ContactGen is True only while the lookup runs.
            ContactGen = False
        End If
    End Sub
    Private Sub cmbcat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbcat.SelectedIndexChanged

    End Sub
    Private Sub cmbname_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbname.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Accepts digits, backspace and at most one decimal point. Enter moves to the barcode box when
    ''' the BarCode setting is "Yes", otherwise to the category box.
    ''' </summary>
    Private Sub txtDiscAllPercent_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscAllPercent.KeyPress
        If e.KeyChar = Chr(13) Then
            If BarCode = "Yes" Then
                txtBarCode.Focus()
            Else
                cmbcat.Focus()
            End If
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' The existing text is scanned for a dot; finding one rejects the second, e.g.
                ' "12.5" refuses another ".".
                For I As Integer = 1 To Len(txtDiscAllPercent.Text)
                    If Mid(txtDiscAllPercent.Text, I, 1) = Chr(46) Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtDiscAllPercent_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDiscAllPercent.TextChanged

    End Sub
    Private Sub lbltotal_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub cmdProfit_Click(sender As System.Object, e As System.EventArgs) Handles cmdProfit.Click

    End Sub
    ''' <summary>
    ''' Unticking zeroes both payment boxes. Ticking fills cash with the total minus the bank
    ''' amount, e.g. total 1,500.00 and bank 400.00 give 1,100.00. A bank amount above the total
    ''' gives 0.00.
    ''' </summary>
    Private Sub chkAutoAmount_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAutoAmount.CheckedChanged
        GrpAmountPaid.Enabled = chkAutoAmount.Checked
        If chkAutoAmount.Checked = False Then
            txtAmountPaid.Text = "0.00"
            txtBankPaid.Text = "0.00"
        Else
            If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
            Else
                txtAmountPaid.Text = "0.00"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both option handlers set the rate from btnPriced alone: the stored OrgValue when priced,
    ''' 0.00 otherwise. Toggling either button gives the same result whichever event fires.
    ''' </summary>
    Private Sub btnFree_CheckedChanged(sender As Object, e As System.EventArgs) Handles btnFree.CheckedChanged
        If btnPriced.Checked = True Then
            txtrate.Text = FormatNumber(OrgValue, 2)
        Else
            txtrate.Text = "0.00"
        End If
    End Sub
    Private Sub btnPriced_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles btnPriced.CheckedChanged
        If btnPriced.Checked = True Then
            txtrate.Text = FormatNumber(OrgValue, 2)
        Else
            txtrate.Text = "0.00"
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the spec suggestions on every edit unless the text was set by a list click. A
    ''' manual edit, as opposed to a barcode entry, also clears the barcode and resets BC.
    ''' </summary>
    Private Sub cmbItemSpec_TextChanged(sender As Object, e As System.EventArgs) Handles cmbItemSpec.TextChanged
        If SpecListClick = False Then
            If barcodePress = False Then
                txtBarCode.Text = ""
                BC = 0
            End If
            Dim conn As New SqlConnection
            Dim I As Integer = 0
            conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<db-user>;Password='<db-password>'"
            conn.Open()
            Try
            Dim com As SqlCommand = conn.CreateCommand
            ' Only specs of the current item with Present = 1 are listed, and the appended "%"
            ' makes this a prefix match: "12" lists "12mm" and "120".
            com.CommandText = "SELECT * FROM SUBITEMS WHERE ItemName LIKE @ItemName AND ItemSpec LIKE @ItemSpec AND Present=1 ORDER BY ItemSpec ASC"
            com.Parameters.AddWithValue("@ItemName", cmbcat.Text.Trim)
            com.Parameters.AddWithValue("@ItemSpec", cmbItemSpec.Text.Trim & "%")
            Dim reader As SqlDataReader = com.ExecuteReader
            com.Dispose()
            listSpec.Items.Clear()
            While (reader.Read())
                listSpec.Items.Add(reader("ItemSpec").ToString)
                listSpec.Items(I).SubItems.Add(reader("ItemCode").ToString)
                listSpec.Items(I).SubItems.Add(FormatNumber(reader("SalesPrice"), 2))
                I = I + 1
            End While
            reader.Close()
            Finally
            conn.Close()
            End Try
        End If
    End Sub
    Private Sub cmbItemSpec_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbItemSpec.SelectedIndexChanged

    End Sub
End Class
