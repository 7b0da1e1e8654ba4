' Works out a customer's running balance and sends invoice SMS messages through an HTTP gateway
' from background workers. cmdDue_Click sums credits and debits over invoices, sales returns and
' receipts in SQL Server and shows the difference in a message box. Three BackgroundWorker DoWork
' handlers each take a WorkArgs from e.Argument and check FromServer. Each then sends a customer
' message and an owner message as GET requests, passing every query value through
' EncodeQueryValue. Each message sent lowers the shared SMSCount field. When at least one message
' went out, the same number is subtracted from the SMSMASTER row on a MySQL server matched by
' PDKey.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class InvoiceTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the typed name's balance as of dtDate: credit total minus debit total. Nothing is
    ''' caught here, so a failed open or query leaves the method before the message box, once the
    ''' Finally has closed what was opened.
    ''' </summary>
    Private Sub cmdDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDue.Click
        Dim Con9 As New SqlConnection
        Dim Bal As Double
        Bal = 0

        Con9.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        Dim SQLredr9 As SqlDataReader = Nothing
        Try
        Con9.Open()
        Dim SQLCmd9 As SqlCommand = Con9.CreateCommand
        Dim Select8 As String
        ' Wraps the union below as derived table X and sums it per Name; ISNULL turns an all-NULL
        ' column total into 0.
        Select8 = "SELECT Name, ISNULL(SUM(Debit),0) DebitTotal, ISNULL(SUM(Credit),0) AS CreditTotal FROM("
        Dim Select1 As String
        ' Invoice rows count money paid as debit and the invoice total as credit, so the unpaid
        ' part raises the balance. Example: Total 1000, AmountPaid 600, BankPaid 0 gives credit
        ' 1000 and debit 600, adding 400. If either paid column is NULL, their sum is NULL and the
        ' whole debit becomes 0. Only bills strictly before the chosen date count.
        Select1 = "SELECT Name AS Name, ISNULL(AmountPaid+BankPaid,0) AS Debit, ISNULL(Total,0) AS Credit FROM TAXINVOICE WHERE Name LIKE @Name AND Present=1 AND BillTime<@BalDate UNION ALL "
        Dim Select11 As String
        ' Returns mirror invoices: the return total is a debit and the money paid back is a
        ' credit. Example: Total 200 with nothing paid back lowers the balance by 200.
        Select11 = "SELECT Name AS Name, ISNULL(Total,0) AS Debit, ISNULL(AmountPaid+BankPaid,0) AS Credit FROM RETURNSALES WHERE Name LIKE @Name AND Present=1 AND BillTime<@BalDate UNION ALL "
        Dim Select10 As String
        ' Receipt amounts land in the debit or credit column by their CrDr text. The test uses <=,
        ' so a receipt dated on the chosen date counts, unlike invoices and returns, which need an
        ' earlier BillTime.
        Select10 = "SELECT ClientName AS Name, Amount AS Debit, 0 AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BalDate AND CrDr LIKE 'Debit' UNION ALL SELECT ClientName AS Name, 0 AS Debit, Amount AS Credit FROM RECEIPT WHERE ClientName LIKE @Name AND ReceiptDate<=@BalDate AND CrDr LIKE 'Credit')X GROUP BY Name"
        SQLCmd9.CommandText = Select8 & Select1 & Select11 & Select10
        ' @Name is compared with LIKE, so % or _ in the typed name act as wildcards and can match
        ' several names. GROUP BY then yields several rows, and only the first is read.
        SQLCmd9.Parameters.AddWithValue("@Name", cmbname.Text.Trim)
        SQLCmd9.Parameters.AddWithValue("@BalDate", dtDate.Value)
        SQLredr9 = SQLCmd9.ExecuteReader
        ' Disposing the command here leaves the reader open; it is still read on the next line.
        SQLCmd9.Dispose()
        ' With no matching row Bal stays 0. Example: credits 1400 and debits 1000 give a balance
        ' of 400.
        If SQLredr9.Read = True Then Bal = CDbl(SQLredr9("CreditTotal") - SQLredr9("DebitTotal"))
        Finally
            ' The reader is still Nothing if Open or ExecuteReader threw, hence the check before
            ' closing.
            If SQLredr9 IsNot Nothing Then SQLredr9.Close()
            Con9.Close()
        End Try
        ' SRD is the digits-after-decimal argument of FormatNumber.
        MsgBox("Balance (" + cur + ") : " + FormatNumber(CDbl(Bal), SRD) + " /-", MsgBoxStyle.Information, "Balance [" & cmbname.Text.Trim & "]")
    End Sub

    Private Sub ChkSendSMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSendSMS.CheckedChanged

    End Sub

    ''' <summary>
    ''' Percent-encodes a value so that characters such as &amp;, =, spaces and the vbCrLf line
    ''' breaks in message text stay inside one query parameter; for example "A&amp;B" becomes
    ''' "A%26B". Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EncodeQueryValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return System.Uri.EscapeDataString(value)
    End Function

    ''' <summary>
    ''' Sends the customer SMS, then the owner SMS, then lowers the remote count by the number sent.
    ''' The order matters: both sends share SMSCount, and the customer step shortens PrmName, which
    ''' must be restored before the owner step.
    ''' </summary>
    Private Sub BWSMSSender3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender3.DoWork
        Dim msg As String
        Dim wc As System.Net.WebClient
        Dim sent As Integer = 0 'To count number of sms sent.
        Dim prm As WorkArgs = CType(e.Argument, WorkArgs)
        Dim fullName As String = prm.PrmName
        ' Returning here happens before the WebClient is made and before the Try, so nothing is
        ' sent, no message is shown and the Finally does not run.
        If FromServer() = 0 Then
            Exit Sub
        End If

        wc = New System.Net.WebClient
        Try

            ' An exception from the ping lands in the outer Catch, which shows the failure message
            ' and skips both sends and the MySQL update.
            My.Computer.Network.Ping("www.vendorsite.example")
            ' A customer SMS needs both the flag and at least one message left in SMSCount.
            If prm.PrmSendSMS = True AndAlso SMSCount >= 1 Then
                ' Names longer than 10 characters become their first 7 characters plus "...",
                ' which is 10 in all. Only the customer text is shortened: the full name is put
                ' back on prm before the owner message below.
                If Len(prm.PrmName) > 10 Then
                    prm.PrmName = Microsoft.VisualBasic.Left(prm.PrmName, 7) + "..."
                End If
                ' Val reads digits only up to the first character it cannot parse, so commas are
                ' stripped first; "1,200" becomes 1200 rather than 1. A due line is added only
                ' when cash plus bank differs from the grand total.
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    ' Due is PrmDuePending plus the grand total minus cash and bank paid. Example:
                    ' pending 500, total "1,200", cash "700", bank "0" gives 500 + 1200 - 700 =
                    ' 1000. The phone number loses a leading "+91" before encoding.
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD) & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                Else
                    ' A fully paid invoice gets the same text without the due line.
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                End If
                ' Opening the URL performs the GET request. The gateway's reply is read to the end
                ' before both the stream and the reader are closed.
                Dim Stream As IO.Stream = wc.OpenRead(msg)
                Dim Reader As New IO.StreamReader(Stream)
                Try
                    Dim response As String = Reader.ReadToEnd
                Finally
                    Stream.Close()
                    Reader.Close()
                End Try
                ' The count is lowered only after the reply was read. If OpenRead throws, neither
                ' SMSCount nor sent changes, and the outer Catch skips everything after it.
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                sent = 1
            Else
                ' The warning appears only when a customer SMS was asked for but SMSCount was
                ' below 1.
                If prm.PrmSendSMS = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            prm.PrmName = fullName
            ' SMSCount is checked again after the customer send. With SMSCount at 1, the customer
            ' message uses it, and the owner gets the message-pack warning instead.
            If prm.PrmSendToOwner = True AndAlso SMSCount >= 1 Then
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    ' The owner text carries the full trimmed name and no footer. The owner number
                    ' is encoded as stored, without the +91 stripping applied to the customer
                    ' phone.
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD)) & "&priority=ndnd&stype=normal"
                Else
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim) & "&priority=ndnd&stype=normal"
                End If
                ' Same request and close pattern as the customer send.
                Dim qtream As IO.Stream = wc.OpenRead(msg)
                Dim qeader As New IO.StreamReader(qtream)
                Try
                    Dim qesponse As String = qeader.ReadToEnd
                Finally
                    qtream.Close()
                    qeader.Close()
                End Try
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                ' After both steps, sent is 0, 1 or 2.
                sent = sent + 1
            Else
                If prm.PrmSendToOwner = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' The remote count is lowered only when something went out, by the same amount
            ' SMSCount was lowered.
            If sent > 0 Then
                Dim Con As MySqlConnection
                Dim Cmd As MySqlCommand
                Con = New MySqlConnection

                Try
                    Con.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=app_STORAGE; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    Con.Open()
                    Cmd = Con.CreateCommand
                    ' sent is an Integer, so the text becomes, for example, "Count=Count-2". PDKey
                    ' is matched with LIKE.
                    Cmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & sent & " WHERE PDKey LIKE @PDKey"
                    Cmd.Parameters.AddWithValue("@PDKey", PDKey)
                    ' Any error from this update is caught by the empty Catch, so no message
                    ' appears and the local SMSCount stays lowered.
                    Cmd.ExecuteNonQuery()
                    Cmd.Dispose()
                    Con.Close()
                Catch ex As Exception

                Finally
                    Con.Close()
                End Try
            End If

        Catch ex As Exception
            ' Any failure from the ping, either send or building the URLs ends up here; a message
            ' already sent stays counted in SMSCount.
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            ' The WebClient is disposed on every path after it was created.
            wc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same steps in the same order as BWSMSSender3_DoWork, with its own WebClient and
    ''' counters. It shares SMSCount and PDKey with the other two workers.
    ''' </summary>
    Private Sub BWSMSSender2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender2.DoWork
        Dim msg As String
        Dim wc As System.Net.WebClient
        Dim sent As Integer = 0 'To count number of sms sent.
        Dim prm As WorkArgs = CType(e.Argument, WorkArgs)
        Dim fullName As String = prm.PrmName
        ' A zero from FromServer ends the work silently, before any network call.
        If FromServer() = 0 Then
            Exit Sub
        End If

        wc = New System.Net.WebClient
        Try

            My.Computer.Network.Ping("www.vendorsite.example")
            If prm.PrmSendSMS = True AndAlso SMSCount >= 1 Then
                If Len(prm.PrmName) > 10 Then
                    prm.PrmName = Microsoft.VisualBasic.Left(prm.PrmName, 7) + "..."
                End If
                ' Commas are removed before Val, as in the other workers, so "2,500" compares as
                ' 2500 against cash plus bank.
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD) & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                Else
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                End If
                Dim Stream As IO.Stream = wc.OpenRead(msg)
                Dim Reader As New IO.StreamReader(Stream)
                Try
                    Dim response As String = Reader.ReadToEnd
                Finally
                    Stream.Close()
                    Reader.Close()
                End Try
                ' Lowered only once the gateway reply has been fully read.
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                sent = 1
            Else
                If prm.PrmSendSMS = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            ' The owner message needs the untruncated name captured before FromServer was called.
            prm.PrmName = fullName
            If prm.PrmSendToOwner = True AndAlso SMSCount >= 1 Then
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD)) & "&priority=ndnd&stype=normal"
                Else
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim) & "&priority=ndnd&stype=normal"
                End If
                Dim qtream As IO.Stream = wc.OpenRead(msg)
                Dim qeader As New IO.StreamReader(qtream)
                Try
                    Dim qesponse As String = qeader.ReadToEnd
                Finally
                    qtream.Close()
                    qeader.Close()
                End Try
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                sent = sent + 1
            Else
                If prm.PrmSendToOwner = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' Skipped when no message was sent, so the remote count is touched only after a real
            ' send.
            If sent > 0 Then
                Dim Con As MySqlConnection
                Dim Cmd As MySqlCommand
                Con = New MySqlConnection

                Try
                    Con.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=app_STORAGE; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    Con.Open()
                    Cmd = Con.CreateCommand
                    Cmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & sent & " WHERE PDKey LIKE @PDKey"
                    Cmd.Parameters.AddWithValue("@PDKey", PDKey)
                    Cmd.ExecuteNonQuery()
                    Cmd.Dispose()
                    Con.Close()
                Catch ex As Exception

                Finally
                    Con.Close()
                End Try
            End If

        Catch ex As Exception
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            wc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps and order as the other two DoWork handlers: FromServer check, ping, customer SMS,
    ''' owner SMS, then the remote count update.
    ''' </summary>
    Private Sub BWSMSSender1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender1.DoWork
        Dim msg As String
        Dim wc As System.Net.WebClient
        Dim sent As Integer = 0 'To count number of sms sent.
        Dim prm As WorkArgs = CType(e.Argument, WorkArgs)
        Dim fullName As String = prm.PrmName
        If FromServer() = 0 Then
            Exit Sub
        End If

        wc = New System.Net.WebClient
        Try

            My.Computer.Network.Ping("www.vendorsite.example")
            If prm.PrmSendSMS = True AndAlso SMSCount >= 1 Then
                ' Example: "Ramachandran" (12 characters) becomes "Ramacha..." for the customer
                ' text only.
                If Len(prm.PrmName) > 10 Then
                    prm.PrmName = Microsoft.VisualBasic.Left(prm.PrmName, 7) + "..."
                End If
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD) & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                Else
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmPH.Trim.Replace("+91", "")) & "&text=" & EncodeQueryValue("Dear " & prm.PrmName & vbCrLf & "Thank you for choosing " & prm.PrmCompany & "." & vbCrLf & "Inv No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & prm.PrmFooter) & "&priority=ndnd&stype=normal"
                End If
                Dim Stream As IO.Stream = wc.OpenRead(msg)
                Dim Reader As New IO.StreamReader(Stream)
                Try
                    Dim response As String = Reader.ReadToEnd
                Finally
                    Stream.Close()
                    Reader.Close()
                End Try
                ' Each successful send lowers SMSCount by exactly one.
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                sent = 1
            Else
                If prm.PrmSendSMS = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If
            prm.PrmName = fullName
            ' Because SMSCount is re-read here, the customer message gets the last remaining
            ' message before the owner does.
            If prm.PrmSendToOwner = True AndAlso SMSCount >= 1 Then
                If Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")) <> Val(prm.PrmGrdTotal.Trim.Replace(",", "")) Then
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim & vbCrLf & "Due(" & prm.PrmCr & ") : " & FormatNumber(CDbl(prm.PrmDuePending + Val(prm.PrmGrdTotal.Replace(",", "")) - (Val(prm.PrmCashPaid.Trim.Replace(",", "")) + Val(prm.PrmBankPaid.Trim.Replace(",", "")))), SRD)) & "&priority=ndnd&stype=normal"
                Else
                    msg = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" & EncodeQueryValue(SenderID) & "&phone=" & EncodeQueryValue(prm.PrmOwnerNumber) & "&text=" & EncodeQueryValue("Customer : " & prm.PrmName.Trim & "," & vbCrLf & "Invoice No : " & prm.PrmInNum.Trim & vbCrLf & "Total(" & prm.PrmCr & ") : " & prm.PrmGrdTotal.Trim) & "&priority=ndnd&stype=normal"
                End If
                Dim qtream As IO.Stream = wc.OpenRead(msg)
                Dim qeader As New IO.StreamReader(qtream)
                Try
                    Dim qesponse As String = qeader.ReadToEnd
                Finally
                    qtream.Close()
                    qeader.Close()
                End Try
                SMSCount = SMSCount - 1 'To reduce SMSCount by 1.
                sent = sent + 1
            Else
                If prm.PrmSendToOwner = True Then
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' sent carries the number of messages sent into the SMSMASTER update.
            If sent > 0 Then
                Dim Con As MySqlConnection
                Dim Cmd As MySqlCommand
                Con = New MySqlConnection

                Try
                    Con.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=app_STORAGE; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    Con.Open()
                    Cmd = Con.CreateCommand
                    Cmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & sent & " WHERE PDKey LIKE @PDKey"
                    Cmd.Parameters.AddWithValue("@PDKey", PDKey)
                    Cmd.ExecuteNonQuery()
                    Cmd.Dispose()
                    Con.Close()
                Catch ex As Exception

                Finally
                    Con.Close()
                End Try
            End If

        Catch ex As Exception
            ' Shown for any exception in the sending path; the empty inner Catch keeps MySQL
            ' update errors from reaching here.
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        Finally
            ' Runs whether the sends succeeded or failed.
            wc.Dispose()
        End Try
    End Sub
End Class
