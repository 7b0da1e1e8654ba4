Imports MySql.Data.MySqlClient

Partial Public Class receipts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The list of unpaid invoices for the customer. cmdInvoice_Click fills and shows it, and
    ''' picking a row or pressing cmdNew hides it again.
    ''' </summary>
    Friend WithEvents grpInvoice As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Phone number for the owner copy of each payment message. Any "+91" in it is removed before
    ''' sending, but unlike the customer number it is not trimmed.
    ''' </summary>
    Private OwnerNumber As String
    ''' <summary>
    ''' Sender name passed to the SMS gateway. FromServer overwrites it only when the remote
    ''' SMSMASTER row for PDKey is found.
    ''' </summary>
    Private SenderID As String
    ''' <summary>
    ''' Local copy of the remaining message balance, shared by the three DoWork methods. FromServer
    ''' reloads it from the remote Count, each message sent lowers it by one, and the remote row is
    ''' then reduced by the same number.
    ''' </summary>
    Private SMSCOunt As Long

    ''' <summary>
    ''' Background work that sends a payment message to the customer, a copy to the owner, or both,
    ''' depending on the flags in the WorkArgs argument. It sends only after FromServer has
    ''' refreshed the balance and sender name, and nothing is sent if that refresh fails.
    ''' </summary>
    Private Sub BWSMSReportSaver_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Dim Clsnt As System.Net.WebClient
        Dim myURL As String
        Dim GetMsg As System.IO.Stream
        Dim GetMsgReader As System.IO.StreamReader
        Dim Msg As String
        Dim GetMsgO As System.IO.Stream
        Dim GetMsgReaderO As System.IO.StreamReader
        Dim MsgO As String
        Dim Sent As Integer = 0

        Dim WA As WorkArgs = e.Argument

        ' FromServer returns 0 on any exception while reading the balance, so the method exits
        ' before building any message and shows nothing.
        If FromServer() = 0 Then Exit Sub

        Clsnt = New System.Net.WebClient

        Try
            ' The ping result is not checked. Only an exception from it stops the work, and that
            ' lands in the catch at the end.
            My.Computer.Network.Ping("www.vendorsite.example")
            If WA.PrmSendSMS Then
                If SMSCOunt >= 1 Then
                    ' With PrmSendDue the customer text adds a line with the balance still due as
                    ' of today. Without it, the text ends after the date and footer. If(…, "")
                    ' puts an empty string in place of a Nothing company name or footer, and only
                    ' this branch does that.
                    If WA.PrmSendDue Then
                        ' The phone is trimmed and every "+91" is removed, so "+919876543210" is
                        ' sent as "9876543210". The text goes through Uri.EscapeDataString, so its
                        ' spaces, commas and line breaks are percent-encoded before being appended
                        ' to the query.
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + If(WA.PrmCompany, "") + ".
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2) + "
" + If(WA.PrmFooter, "")) + " &priority=ndnd&stype=normal"
                    Else
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + WA.PrmCompany + ".
Date : " + WA.PrmDate + "
" + WA.PrmFooter) + " &priority=ndnd&stype=normal"
                    End If

                    ' The gateway's reply is read to the end but not examined, so the balance is
                    ' decremented whenever the request completes without an exception.
                    GetMsg = Clsnt.OpenRead(myURL)
                    GetMsgReader = New System.IO.StreamReader(GetMsg)
                    Msg = GetMsgReader.ReadToEnd
                    GetMsg.Close()
                    GetMsgReader.Close()
                    SMSCOunt = SMSCOunt - 1
                    ' Sent is set rather than incremented because the customer message is the
                    ' first one counted.
                    Sent = 1
                Else
                    ' Reached when the balance is zero or below. If FromServer found no row and no
                    ' earlier value was loaded, SMSCOunt is still 0 and every send ends here.
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' The owner check uses the balance left after the customer message. For example, with
            ' one message left and both flags on, the customer gets it and the owner copy is
            ' refused with the pack-over message.
            If WA.PrmSendToOwner Then
                If SMSCOunt >= 1 Then
                    myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + OwnerNumber.Replace("+91", "") + "&text=" + Uri.EscapeDataString(WA.PrmName.Trim + " made payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + "
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2)) + " &priority=ndnd&stype=normal"
                    GetMsgO = Clsnt.OpenRead(myURL)
                    GetMsgReaderO = New System.IO.StreamReader(GetMsgO)
                    MsgO = GetMsgReaderO.ReadToEnd
                    GetMsgO.Close()
                    GetMsgReaderO.Close()
                    SMSCOunt = SMSCOunt - 1
                    ' Sent ends at 0, 1 or 2.
                    Sent += 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            ' The remote count is reduced by Sent in one UPDATE. For example, Count 5 with both
            ' messages sent becomes 3 remotely, while SMSCOunt goes from 5 to 3 locally.
            If Sent > 0 Then
                Dim SvrCn As MySqlConnection = New MySqlConnection
                Dim SvrCmd As MySqlCommand

                ' A failure here is swallowed. The messages stay sent and SMSCOunt stays lowered,
                ' but the remote Count keeps its old value.
                Try
                    SvrCn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=sms_storage; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    SvrCn.Open()
                    SvrCmd = SvrCn.CreateCommand

                    ' Sent is an Integer written into the text. PDKey goes in as a parameter, and
                    ' LIKE matches it exactly unless it holds wildcard characters.
                    SvrCmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & Sent & " WHERE PDKey LIKE @PDKey"
                    SvrCmd.Parameters.AddWithValue("@PDKey", PDKey)
                    SvrCmd.ExecuteNonQuery()
                    SvrCmd.Dispose()
                    SvrCn.Close()
                Catch myerror As Exception

                End Try
            End If
        Catch ex As Exception
            ' Any exception from the ping or a gateway request ends up here. If the customer
            ' message went out and the owner request then throws, the UPDATE is skipped, so the
            ' remote count is not reduced for the message that was sent.
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        End Try

    End Sub

    ''' <summary>
    ''' Reads the remaining message count and sender name for PDKey from the remote SMSMASTER table
    ''' into SMSCOunt and SenderID. Returns 1 when the query ran, even if no row matched, and in
    ''' that case both fields keep their earlier values. Returns 0 on any exception.
    ''' </summary>
    Function FromServer() As Integer
        Dim Result As Integer = 0
        Dim SvrCn As MySqlConnection = Nothing
        Dim SvrCmd As MySqlCommand
        Dim SvrDa As MySqlDataReader = Nothing

        Try
            My.Computer.Network.Ping("www.vendorsite.example")
            SvrCn = New MySqlConnection
            SvrCn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=sms_storage; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
            SvrCn.Open()
            SvrCmd = SvrCn.CreateCommand

            SvrCmd.CommandText = "SELECT Count, SenderID FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            SvrCmd.Parameters.AddWithValue("@PDKey", PDKey)
            SvrDa = SvrCmd.ExecuteReader
            SvrCmd.Dispose()

            If SvrDa.Read Then
                SMSCOunt = SvrDa.Item("Count")
                SenderID = SvrDa.Item("SenderID").ToString

            End If

            ' Finally repeats these closes, so an exception thrown earlier still releases the
            ' reader and the connection.
            SvrDa.Close()
            SvrCn.Close()
            Result = 1
        Catch ex As Exception
            Result = 0
        Finally
            If SvrDa IsNot Nothing Then SvrDa.Close()
            If SvrCn IsNot Nothing Then SvrCn.Close()
        End Try

        Return Result
    End Function

    Private Sub GrpDistList_Enter(sender As System.Object, e As System.EventArgs) Handles GrpDistList.Enter

    End Sub

    ''' <summary>
    ''' Same sending steps as BWSMSReportSaver_DoWork, run by the BWSMSSender2 worker. The
    ''' difference is that the company name and footer are concatenated as given, without the
    ''' empty-string substitution.
    ''' </summary>
    Private Sub BWSMSSender2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender2.DoWork

        Dim Clsnt As System.Net.WebClient
        Dim myURL As String
        Dim GetMsg As System.IO.Stream
        Dim GetMsgReader As System.IO.StreamReader
        Dim Msg As String
        Dim GetMsgO As System.IO.Stream
        Dim GetMsgReaderO As System.IO.StreamReader
        Dim MsgO As String
        Dim Sent As Integer = 0

        Dim WA As WorkArgs = e.Argument

        ' Each worker refreshes SMSCOunt and SenderID itself. The balance checked below is the one
        ' read at the start of this run, less any messages this run has sent.
        If FromServer() = 0 Then Exit Sub

        Clsnt = New System.Net.WebClient

        Try
            My.Computer.Network.Ping("www.vendorsite.example")
            If WA.PrmSendSMS Then

                If SMSCOunt >= 1 Then
                    If WA.PrmSendDue Then
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + WA.PrmCompany + ".
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2) + "
" + WA.PrmFooter) + " &priority=ndnd&stype=normal"
                    Else
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + WA.PrmCompany + ".
Date : " + WA.PrmDate + "
" + WA.PrmFooter) + " &priority=ndnd&stype=normal"
                    End If

                    GetMsg = Clsnt.OpenRead(myURL)
                    GetMsgReader = New System.IO.StreamReader(GetMsg)
                    Msg = GetMsgReader.ReadToEnd
                    GetMsg.Close()
                    GetMsgReader.Close()
                    SMSCOunt = SMSCOunt - 1
                    Sent = 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            If WA.PrmSendToOwner Then
                If SMSCOunt >= 1 Then
                    myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + OwnerNumber.Replace("+91", "") + "&text=" + Uri.EscapeDataString(WA.PrmName.Trim + " made payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + "
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2)) + " &priority=ndnd&stype=normal"
                    GetMsgO = Clsnt.OpenRead(myURL)
                    GetMsgReaderO = New System.IO.StreamReader(GetMsgO)
                    MsgO = GetMsgReaderO.ReadToEnd
                    GetMsgO.Close()
                    GetMsgReaderO.Close()
                    SMSCOunt = SMSCOunt - 1
                    Sent += 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            If Sent > 0 Then
                Dim SvrCn As MySqlConnection = New MySqlConnection
                Dim SvrCmd As MySqlCommand

                Try
                    SvrCn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=sms_storage; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    SvrCn.Open()
                    SvrCmd = SvrCn.CreateCommand

                    SvrCmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & Sent & " WHERE PDKey LIKE @PDKey"
                    SvrCmd.Parameters.AddWithValue("@PDKey", PDKey)
                    SvrCmd.ExecuteNonQuery()
                    SvrCmd.Dispose()
                    SvrCn.Close()
                Catch myerror As Exception

                End Try
            End If
        Catch ex As Exception
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        End Try

    End Sub

    ''' <summary>
    ''' Third copy of the same steps, run by the BWSMSSender3 worker, with message texts matching
    ''' BWSMSSender2_DoWork. A change to the wording or the counting has to be made in all three
    ''' methods to keep them alike.
    ''' </summary>
    Private Sub BWSMSSender3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWSMSSender3.DoWork

        Dim Clsnt As System.Net.WebClient
        Dim myURL As String
        Dim GetMsg As System.IO.Stream
        Dim GetMsgReader As System.IO.StreamReader
        Dim Msg As String
        Dim GetMsgO As System.IO.Stream
        Dim GetMsgReaderO As System.IO.StreamReader
        Dim MsgO As String
        Dim Sent As Integer = 0

        Dim WA As WorkArgs = e.Argument

        If FromServer() = 0 Then Exit Sub

        Clsnt = New System.Net.WebClient

        Try
            My.Computer.Network.Ping("www.vendorsite.example")
            If WA.PrmSendSMS Then

                If SMSCOunt >= 1 Then
                    If WA.PrmSendDue Then
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + WA.PrmCompany + ".
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2) + "
" + WA.PrmFooter) + " &priority=ndnd&stype=normal"
                    Else
                        myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + WA.PrmPH.Trim.Replace("+91", "") + "&text=" + Uri.EscapeDataString("Dear " + WA.PrmName.Trim + ",
Your payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + " is received by " + WA.PrmCompany + ".
Date : " + WA.PrmDate + "
" + WA.PrmFooter) + " &priority=ndnd&stype=normal"
                    End If

                    GetMsg = Clsnt.OpenRead(myURL)
                    GetMsgReader = New System.IO.StreamReader(GetMsg)
                    Msg = GetMsgReader.ReadToEnd
                    GetMsg.Close()
                    GetMsgReader.Close()
                    SMSCOunt = SMSCOunt - 1
                    Sent = 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the customer. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            If WA.PrmSendToOwner Then
                If SMSCOunt >= 1 Then
                    myURL = "http://bhashsms.com/api/sendmsg.php?user=YOUR_SMS_USER&pass=YOUR_SMS_PASSWORD&sender=" + SenderID + "&phone=" + OwnerNumber.Replace("+91", "") + "&text=" + Uri.EscapeDataString(WA.PrmName.Trim + " made payment of " + WA.PrmCr + " " + FormatNumber(WA.PrmGrdTotal, 2) + "
Date : " + WA.PrmDate + "
Balance due as on " + Now.ToString("dd-MMM-yyyy") + " : " + WA.PrmCr + " " + FormatNumber(WA.PrmDuePending, 2)) + " &priority=ndnd&stype=normal"
                    GetMsgO = Clsnt.OpenRead(myURL)
                    GetMsgReaderO = New System.IO.StreamReader(GetMsgO)
                    MsgO = GetMsgReaderO.ReadToEnd
                    GetMsgO.Close()
                    GetMsgReaderO.Close()
                    SMSCOunt = SMSCOunt - 1
                    Sent += 1
                Else
                    MsgBox("Your message pack is over. SMS was not sent to the owner. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                End If
            End If

            If Sent > 0 Then
                Dim SvrCn As MySqlConnection = New MySqlConnection
                Dim SvrCmd As MySqlCommand

                Try
                    SvrCn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=sms_storage; UID=YOUR_DB_USER; PWD=YOUR_DB_PASSWORD;"
                    SvrCn.Open()
                    SvrCmd = SvrCn.CreateCommand

                    SvrCmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & Sent & " WHERE PDKey LIKE @PDKey"
                    SvrCmd.Parameters.AddWithValue("@PDKey", PDKey)
                    SvrCmd.ExecuteNonQuery()
                    SvrCmd.Dispose()
                    SvrCn.Close()
                Catch myerror As Exception

                End Try
            End If
        Catch ex As Exception
            MsgBox("Message sending failed. Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Message Sending Failed")
        End Try

    End Sub

    ''' <summary>
    ''' Enter in txtNr runs cmdAdd_Click directly, as if the add button were pressed. Square
    ''' brackets are refused with a beep, and an apostrophe is turned into a backtick (Chr 96), so
    ''' no single quote reaches the text.
    ''' </summary>
    Private Sub txtNr_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNr.KeyPress

        If e.KeyChar = Chr(13) Then
            cmdAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Chr(96)
        End If

    End Sub

    ''' <summary>
    ''' Enter moves from cmbCrDr to cmbMode and is marked handled so the combo box does not receive
    ''' it.
    ''' </summary>
    Private Sub cmbCrDr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCrDr.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbMode.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows GrpDistList and hides the invoice list, so the two panels are not visible together.
    ''' </summary>
    Private Sub cmdNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdNew.Click
        GrpDistList.Visible = True
        grpInvoice.Visible = False
    End Sub

End Class
