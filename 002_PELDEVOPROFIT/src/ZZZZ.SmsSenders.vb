Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO
Imports System.Net

Partial Public Class ZZZZ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps square brackets out of the description and turns a typed apostrophe into a backtick. A
    ''' rejected key is swallowed by setting Handled and is signalled with a beep.
    ''' </summary>
    Private Sub txtDesc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDesc.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True : Beep()
        ElseIf e.KeyChar = "'" Then
            ' Assigning KeyChar replaces the character the text box inserts, so an apostrophe
            ' never reaches the text.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged

    End Sub

    ''' <summary>
    ''' Loads the remaining message count and the sender ID for PDKey into the SMSCount and SenderID
    ''' fields. It returns 1 once the query has run, and 0 if any step throws. When no row matches,
    ''' it still returns 1 and both fields keep their earlier values.
    ''' </summary>
    Function FromServer() As Integer
        FromServer = 0
        Try
            ' Ping throws when the host cannot be reached. That jumps straight to the Catch and
            ' returns 0 before any database work starts.
            My.Computer.Network.Ping("www.vendor.example")

            Dim MyServerConnection As New SqlConnection
            MyServerConnection.ConnectionString = "Data Source=" & My.Settings.VendorServer & ";Initial Catalog=CKEYSTORAGE;Integrated Security=False;User ID=<db-user>;Password=<db-password>;Connect Timeout=60;Encrypt=False;TrustServerCertificate=False"
            MyServerConnection.Open()

            Dim MyServerComm As SqlCommand
            Dim MyServerReader As SqlDataReader
            MyServerComm = MyServerConnection.CreateCommand

            ' Only the first row is read. Because the match uses LIKE, a PDKey containing % or _
            ' can match more than one row.
            MyServerComm.CommandText = "SELECT Count, SenderID FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            MyServerComm.Parameters.AddWithValue("@PDKey", PDKey)
            MyServerReader = MyServerComm.ExecuteReader
            ' Disposing the command does not close the reader, which keeps reading over the
            ' connection that is still open.
            MyServerComm.Dispose()

            If MyServerReader.Read Then
                SMSCount = MyServerReader.Item("Count")
                SenderID = MyServerReader.Item("SenderID").ToString()
            End If

            MyServerReader.Close()
            MyServerConnection.Close()

            FromServer = 1

        Catch Myex As Exception
            ' Any exception gives 0, whether it comes from the ping, the connection or the query.
            ' On 0 both sender workers stop without sending or showing anything.
            FromServer = 0 'no internet connection

        End Try
    End Function

    Private Sub lbltotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' With automatic amount on, cash paid follows the grand total minus the bank payment and is
    ''' not allowed below zero. A total of "1,500.00" with bank "400" gives "1,100.00", while bank
    ''' "2,000" gives "0.00".
    ''' </summary>
    Private Sub lblGrdTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGrdTotal.TextChanged
        If chkAutoAmount.Checked = True Then
            If Val(lblGrdTotal.Text.Trim.Replace(",", "")) >= Val(txtBankPaid.Text.Trim.Replace(",", "")) Then
                txtAmountPaid.Text = FormatNumber(Val(lblGrdTotal.Text.Trim.Replace(",", "")) - Val(txtBankPaid.Text.Trim.Replace(",", "")), 2)
            Else
                txtAmountPaid.Text = "0.00"
            End If
        End If
    End Sub

    Private Sub txtAmountPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmountPaid.TextChanged

    End Sub

    Private Sub lblGrdTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGrdTotal.Click

    End Sub

    Private Sub txtBarCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarCode.TextChanged

    End Sub

    ''' <summary>
    ''' This handler does nothing until a category is chosen. Checking the option shows the stored
    ''' VATPer in the VAT box and recalculates through amount(). Unchecking it copies whatever the
    ''' box holds back into VATPer, so a rate typed under one option is kept when switching.
    ''' </summary>
    Private Sub BtnInclusive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInclusive.CheckedChanged
        If cmbcat.Text.Trim <> "" Then
            If BtnInclusive.Checked = True Then
                txtvat.Text = FormatNumber(VATPer, 2)
                amount()
            Else
                VATPer = Val(txtvat.Text.Trim.Replace(",", ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the inclusive handler, so VATPer carries the rate typed in the VAT box across both
    ''' options.
    ''' </summary>
    Private Sub BtnExclusive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExclusive.CheckedChanged
        If cmbcat.Text.Trim <> "" Then
            If BtnExclusive.Checked = True Then
                txtvat.Text = FormatNumber(VATPer, 2)
                amount()
            Else
                VATPer = Val(txtvat.Text.Trim.Replace(",", ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking this option sets VAT to 0.00 when a category is chosen, locks the box and
    ''' recalculates even without a category. Unchecking only unlocks the box and does not put a
    ''' rate back.
    ''' </summary>
    Private Sub BtnCOT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCOT.CheckedChanged
        If BtnCOT.Checked = True Then
            If cmbcat.Text.Trim <> "" Then
                txtvat.Text = "0.00"
            End If
            txtvat.Enabled = False
            amount()
        Else
            txtvat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits (codes 48 to 57), backspace and one decimal point (code 46) get through. Any
    ''' other key is swallowed with a beep.
    ''' </summary>
    Private Sub txtBankPaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBankPaid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True : Beep()
            ElseIf Asc(e.KeyChar) = 46 Then
                ' The whole current text is scanned for a point. With "12.5" already typed, a
                ' second "." is refused.
                For i As Integer = 1 To Len(txtBankPaid.Text)
                    If Mid(txtBankPaid.Text, i, 1) = "." Then
                        e.Handled = True : Beep() : Exit For
                    End If
                Next
            End If
        End If

    End Sub



    ''' <summary>
    ''' Shows the customer's balance as of the picked date: total credits minus total debits, summed
    ''' by one grouped query over invoices, sales returns and receipts.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim cn As New SqlConnection
        Dim Balance As Double = 0
        cn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=<local-db-user>;Password='<local-db-password>'"
        Try
        cn.Open()
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        cmd = cn.CreateCommand

        ' An invoice counts its payments as debit and its total as credit, and a sales return is
        ' the reverse. Receipts go to debit or credit by CrDr. Invoices and returns count only
        ' with Present=1 and BillTime strictly before @Date, while receipts include @Date itself.
        ' If either payment column is NULL, the sum is NULL and counts as 0. Example: an invoice
        ' of 1000 with 300 paid gives credit 1000 and debit 300, a balance of 700.
        cmd.CommandText = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM(" & _
            "SELECT Name AS Name, ISNULL(AmountPaid+BankPaid,0) AS Debit, ISNULL(Total,0) AS Credit FROM TAXINVOICE " & _
            "WHERE Name LIKE @Name AND Present=1 AND BillTime<@Date UNION ALL " & _
            "SELECT Name AS Name, ISNULL(Total,0) AS Debit, ISNULL(AmountPaid+BankPaid,0) AS Credit FROM RETURNSALES " & _
            "WHERE Name LIKE @Name AND Present=1 AND BillTime<@Date UNION ALL " & _
            "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT " & _
            "WHERE ClientName LIKE @Name AND ReceiptDate<=@Date AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@Date AND CrDr LIKE 'Credit')X GROUP BY Name"
        ' The name goes to LIKE, so % or _ act as wildcards. Several matching names produce
        ' several grouped rows, and only the first is read.
        cmd.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        cmd.Parameters.AddWithValue("@Date", dtDate.Value)

        rd = cmd.ExecuteReader
        cmd.Dispose()

        ' With no row, Balance stays 0, so an unknown customer shows 0.00.
        If rd.Read Then
            Balance = rd.Item("CreditTotal") - rd.Item("DebitTotal")
        End If

        rd.Close()
        cn.Close()
        ' The label in cr is shown in parentheses before the formatted balance.
        MsgBox("Balance (" & cr & ") : " & FormatNumber(Balance, 2) & " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Balance")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub ChkSendSMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSendSMS.CheckedChanged

    End Sub

    ''' <summary>
    ''' Runs on a background worker started by the save handler with a WorkArgs. It sends the
    ''' invoice message to the customer, the owner or both through HTTP GET requests, then writes
    ''' the reduced SMSCount to the vendor database. SMSCount and SenderID are form fields shared
    ''' with FromServer and the other sender workers.
    ''' </summary>
    Private Sub BWSMSSender3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender3.DoWork
        Dim SMS_Text As String
        Dim ConnectionResult As Integer = 1
        Dim SMSSent As Integer = 0
        Dim work As WorkArgs = CType(e.Argument, WorkArgs)
        Dim fullName As String = work.PrmName

        ' An SMSCount of -1 or an empty SenderID makes the worker fetch both from the server
        ' first. Otherwise it uses the values already held in the fields.
        If SMSCount = -1 Or SenderID = "" Then
            ConnectionResult = FromServer()
        End If

        ' A 0 from FromServer ends the run with no message box.
        If ConnectionResult = 0 Then
            Exit Sub
        End If

        Dim Client As New WebClient

        Try

            ' A failed ping throws to the outer Catch, which shows the connection-failure message
            ' before anything is sent.
            My.Computer.Network.Ping("www.vendor.example")
            If work.PrmSendSMS = True Then
                ' Each message uses one credit. With 1 left, the customer message is sent, and the
                ' owner message then finds 0 and shows the pack-over notice.
                If SMSCount >= 1 Then
                    ' Names longer than 10 characters are cut to 7 plus "...", so "Alexandria
                    ' Traders" becomes "Alexand...". The full name is put back before the owner
                    ' message.
                    If Len(work.PrmName) > 10 Then
                        work.PrmName = Strings.Left(work.PrmName, 7) & "..."
                    End If

                    ' The Due line appears only when cash plus bank differs from the grand total.
                    ' Due is the earlier pending due plus this total minus what was paid: 200
                    ' pending, a total of 1,000 and 700 paid give 500.00.
                    If Not Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", "")) = Val(work.PrmGrdTotal.Trim.Replace(",", "")) Then
                        ' Sender, phone and message text are each escaped with
                        ' Uri.EscapeDataString, and the message lines are joined with CR LF. Every
                        ' "+91" in the phone number is removed.
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmPH.Trim.Replace("+91", "")) & "&text=" & Uri.EscapeDataString("Dear " & work.PrmName & Chr(13) & Chr(10) & "Thank you for choosing " & work.PrmCompany & "." & Chr(13) & Chr(10) & "Inv No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal & Chr(13) & Chr(10) & "Due(" & work.PrmCr & ") : " & FormatNumber((work.PrmDuePending + Val(work.PrmGrdTotal.Replace(",", ""))) - (Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", ""))), 2) & Chr(13) & Chr(10) & work.PrmFooter) & "&priority=ndnd&stype=normal"
                    Else
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmPH.Trim.Replace("+91", "")) & "&text=" & Uri.EscapeDataString("Dear " & work.PrmName & Chr(13) & Chr(10) & "Thank you for choosing " & work.PrmCompany & "." & Chr(13) & Chr(10) & "Inv No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim & Chr(13) & Chr(10) & work.PrmFooter) & "&priority=ndnd&stype=normal"
                    End If

                    ' The response body is read and discarded. Only an exception stops the credit
                    ' from being taken, so any reply from the gateway costs one message.
                    Using stream2 As Stream = Client.OpenRead(SMS_Text)
                    Using reader2 As StreamReader = New StreamReader(stream2)
                    Dim str2 As String = reader2.ReadToEnd()
                    stream2.Close()
                    reader2.Close()
                    End Using
                    End Using
                    ' The count drops in memory for each message, and it is written to the server
                    ' only after both message steps.
                    SMSCount -= 1
                    SMSSent = 1 'sms was sent to the customer
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' The shortened name was needed only for the customer text. The owner message uses the
            ' full name and has no footer.
            work.PrmName = fullName
            If work.PrmSendToOwner Then
                If SMSCount >= 1 Then
                    If Not Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", "")) = Val(work.PrmGrdTotal.Trim.Replace(",", "")) Then
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmOwnerNumber) & "&text=" & Uri.EscapeDataString("Customer : " & work.PrmName.Trim & "," & Chr(13) & Chr(10) & "Invoice No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim & Chr(13) & Chr(10) & "Due(" & work.PrmCr & ") : " & FormatNumber((work.PrmDuePending + Val(work.PrmGrdTotal.Replace(",", ""))) - (Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", ""))), 2)) & "&priority=ndnd&stype=normal"
                    Else
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmOwnerNumber) & "&text=" & Uri.EscapeDataString("Customer : " & work.PrmName.Trim & "," & Chr(13) & Chr(10) & "Invoice No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim) & "&priority=ndnd&stype=normal"
                    End If
                    Using stream3 As Stream = Client.OpenRead(SMS_Text)
                    Using reader3 As StreamReader = New StreamReader(stream3)
                    Dim str3 As String = reader3.ReadToEnd()
                    stream3.Close()
                    reader3.Close()
                    End Using
                    End Using
                    SMSCount -= 1
                    SMSSent += 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' The server row is set to the local count, not decremented on the server. If this
            ' update throws, the error is ignored and the send still counts as done.
            If SMSSent > 0 Then
                Dim ServerConnection As New SqlConnection
                Try
                    ServerConnection.ConnectionString = "Data Source=" & My.Settings.VendorServer & ";Initial Catalog=CKEYSTORAGE;Integrated Security=False;User ID=<db-user>;Password=<db-password>;Connect Timeout=60;Encrypt=False;TrustServerCertificate=False"
                    ServerConnection.Open()
                    Dim ServerComm As SqlCommand
                    ServerComm = ServerConnection.CreateCommand
                    ServerComm.CommandText = "UPDATE SMSMASTER SET Count=@Count WHERE PDKey LIKE @PDKey"
                    ServerComm.Parameters.AddWithValue("@Count", SMSCount)
                    ServerComm.Parameters.AddWithValue("@PDKey", PDKey)
                    ServerComm.ExecuteNonQuery()
                    ServerComm.Dispose()
                    ServerConnection.Close()

                Catch ex As Exception

                End Try
            End If

        Catch MyEX As Exception
            ' Any exception from the ping or from a request lands here. An owner message that was
            ' still due is then skipped.
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            Client.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same work as BWSMSSender3_DoWork, with CheckWork in the role of SMSSent. The save
    ''' handler starts whichever of the three workers is idle, so these runs read and decrement the
    ''' same SMSCount field.
    ''' </summary>
    Private Sub BWSMSSender2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender2.DoWork
        Dim SMS_Text As String
        Dim ConnectionResult As Integer = 1
        Dim CheckWork As Integer = 0

        Dim work As WorkArgs = CType(e.Argument, WorkArgs)
        Dim fullName As String = work.PrmName

        ' FromServer is called only while the count or sender ID has not been loaded. Later runs
        ' reuse the fields.
        If SMSCount = -1 Or SenderID = "" Then
            ConnectionResult = FromServer()
        End If

        If ConnectionResult = 0 Then
            Exit Sub
        End If

        Dim Client As New WebClient

        Try

            My.Computer.Network.Ping("www.vendor.example")
            If work.PrmSendSMS = True Then
                If SMSCount >= 1 Then
                    If Len(work.PrmName) > 10 Then
                        work.PrmName = Strings.Left(work.PrmName, 7) & "..."
                    End If

                    ' Equal paid and total amounts give the short message without a Due line.
                    ' Otherwise Due is the pending due plus the total minus cash and bank.
                    If Not Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", "")) = Val(work.PrmGrdTotal.Trim.Replace(",", "")) Then
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmPH.Trim.Replace("+91", "")) & "&text=" & Uri.EscapeDataString("Dear " & work.PrmName & Chr(13) & Chr(10) & "Thank you for choosing " & work.PrmCompany & "." & Chr(13) & Chr(10) & "Inv No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal & Chr(13) & Chr(10) & "Due(" & work.PrmCr & ") : " & FormatNumber((work.PrmDuePending + Val(work.PrmGrdTotal.Replace(",", ""))) - (Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", ""))), 2) & Chr(13) & Chr(10) & work.PrmFooter) & "&priority=ndnd&stype=normal"
                    Else
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmPH.Trim.Replace("+91", "")) & "&text=" & Uri.EscapeDataString("Dear " & work.PrmName & Chr(13) & Chr(10) & "Thank you for choosing " & work.PrmCompany & "." & Chr(13) & Chr(10) & "Inv No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim & Chr(13) & Chr(10) & work.PrmFooter) & "&priority=ndnd&stype=normal"
                    End If

                    Using stream2 As Stream = Client.OpenRead(SMS_Text)
                    Using reader2 As StreamReader = New StreamReader(stream2)
                    Dim str2 As String = reader2.ReadToEnd()
                    stream2.Close()
                    reader2.Close()
                    End Using
                    End Using
                    SMSCount -= 1
                    CheckWork = 1 'sms was sent to the customer
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            ' Puts back the full name that was shortened for the customer message.
            work.PrmName = fullName
            If work.PrmSendToOwner Then
                If SMSCount >= 1 Then
                    If Not Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", "")) = Val(work.PrmGrdTotal.Trim.Replace(",", "")) Then
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmOwnerNumber) & "&text=" & Uri.EscapeDataString("Customer : " & work.PrmName.Trim & "," & Chr(13) & Chr(10) & "Invoice No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim & Chr(13) & Chr(10) & "Due(" & work.PrmCr & ") : " & FormatNumber((work.PrmDuePending + Val(work.PrmGrdTotal.Replace(",", ""))) - (Val(work.PrmCashPaid.Trim.Replace(",", "")) + Val(work.PrmBankPaid.Trim.Replace(",", ""))), 2)) & "&priority=ndnd&stype=normal"
                    Else
                        SMS_Text = "http://bhashsms.com/api/sendmsg.php?user=<sms-user>&pass=<sms-password>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" & Uri.EscapeDataString(work.PrmOwnerNumber) & "&text=" & Uri.EscapeDataString("Customer : " & work.PrmName.Trim & "," & Chr(13) & Chr(10) & "Invoice No : " & work.PrmInNum.Trim & Chr(13) & Chr(10) & "Total(" & work.PrmCr & ") : " & work.PrmGrdTotal.Trim) & "&priority=ndnd&stype=normal"
                    End If

                    Using stream3 As Stream = Client.OpenRead(SMS_Text)
                    Using reader3 As StreamReader = New StreamReader(stream3)
                    Dim str3 As String = reader3.ReadToEnd()
                    stream3.Close()
                    reader3.Close()
                    End Using
                    End Using
                    SMSCount -= 1
                    CheckWork += 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' A count above 0 means at least one message used a credit, so the new SMSCount is
            ' stored for PDKey.
            If CheckWork > 0 Then
                Dim ServerConnection As New SqlConnection
                Try
                    ServerConnection.ConnectionString = "Data Source=" & My.Settings.VendorServer & ";Initial Catalog=CKEYSTORAGE;Integrated Security=False;User ID=<db-user>;Password=<db-password>;Connect Timeout=60;Encrypt=False;TrustServerCertificate=False"
                    ServerConnection.Open()
                    Dim ServerComm As SqlCommand
                    ServerComm = ServerConnection.CreateCommand
                    ServerComm.CommandText = "UPDATE SMSMASTER SET Count=@Count WHERE PDKey LIKE @PDKey"
                    ServerComm.Parameters.AddWithValue("@Count", SMSCount)
                    ServerComm.Parameters.AddWithValue("@PDKey", PDKey)
                    ServerComm.ExecuteNonQuery()
                    ServerComm.Dispose()
                    ServerConnection.Close()

                Catch ex As Exception
                End Try
            End If

        Catch MyEX As Exception
            'no connection
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            ' The WebClient is released whether sending succeeded or failed.
            Client.Dispose()
        End Try
    End Sub
End Class
