Imports System.IO
Imports System.IO.Directory
Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports System.Net.Mail
Public Class SMSSending
    ''' <summary>
    ''' totSms is the row count used as the progress base, SMSCount is the remaining message balance
    ''' read from the server, and CountSMS counts numbers actually sent; only a completed request
    ''' adds to CountSMS.
    ''' </summary>
    Dim totSms, SMSCount, CountSMS As Long
    ''' <summary>
    ''' StrName and StrPH are filled by index from the send list; in combined mode only StrPH(0) is
    ''' used, holding every number. SendTogether is "0" for per-recipient sending, otherwise the
    ''' recipient count.
    ''' </summary>
    Dim StrName(10000), StrPH(10000), StrText, SendTogether, SenderID As String

    ''' <summary>
    ''' Closing the form only requests cancellation; the worker checks CancellationPending between
    ''' sends and before showing boxes, so a request already in flight still finishes.
    ''' </summary>
    Private Sub SMSSending_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BackGroundDownloader.IsBusy Then
            BackGroundDownloader.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' Reads the send list and text from SMSBulk, chooses per-recipient or combined sending, then
    ''' starts the progress timer and the background worker.
    ''' </summary>
    Private Sub Downloading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        totSms = SMSBulk.dgSendList.Rows.Count
        CountSMS = 0
        StrText = SMSBulk.txtText.Text.Trim

        ' Per-recipient sending is needed when the text has the @name placeholder, since each
        ' message differs, or when isTrans is set; column 1 holds the name and column 2 the
        ' number.
        If StrText.Contains("@name") Or isTrans Then
            For i = 0 To SMSBulk.dgSendList.Rows.Count - 1
                StrName(i) = SMSBulk.dgSendList.Rows(i).Cells(1).Value.ToString
                StrPH(i) = SMSBulk.dgSendList.Rows(i).Cells(2).Value.ToString
            Next
            SendTogether = 0
        Else
            ' With identical text for everyone, the numbers are joined into one comma-separated
            ' list, e.g. rows 111, 222, 333 give "111,222,333", so one request sends them all.
            StrPH(0) = SMSBulk.dgSendList.Rows(0).Cells(2).Value.ToString
            For i = 1 To SMSBulk.dgSendList.Rows.Count - 1
                StrPH(0) = StrPH(0) + "," + SMSBulk.dgSendList.Rows(i).Cells(2).Value.ToString
            Next
            ' Storing the row count here marks combined mode, because any nonzero value fails the
            ' SendTogether = 0 test in DoWork.
            SendTogether = SMSBulk.dgSendList.Rows.Count
        End If
        Timer.Start()
        BackGroundDownloader.RunWorkerAsync()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        ' Percentage of numbers sent, e.g. 3 of 12 sent gives 25.00%; the bar takes the value
        ' rounded to a whole number.
        Dim progress As Double = ((CountSMS * 100) / (totSms))
        lblPercent.Text = FormatNumber(progress, 2) & "%"
        ProgressBar.Value = progress

    End Sub

    Private Sub BackGroundDownloader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundDownloader.DoWork
        Dim SmsLink As String
        Dim clients As System.Net.WebClient
        ' FromServer shows its own error box before returning 0, so nothing more is done here.
        If FromServer() = 0 Then
            ' No connection: the form is closed on its own thread when the worker ends (RunWorkerCompleted).
        Else
            Invoke(New MethodInvoker(Sub()
                                         Me.Text = "SENDING MESSAGES"
                                         lblStatus.Text = "Sending Messages... Please wait..."
                                     End Sub))
            clients = New System.Net.WebClient()
            If SendTogether = 0 Or isTrans Then
                For i As Integer = 0 To totSms - 1
                    If BackGroundDownloader.CancellationPending Then Exit For
                    ' The balance is checked before each number, so sending stops as soon as it
                    ' reaches zero; a missing account row leaves it at 0 and stops at the first
                    ' number.
                    If SMSCount <= 0 Then
                        Invoke(New MethodInvoker(Sub() MsgBox("Your message pack is over. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")))
                        Exit For
                    End If
                    Try
                        My.Computer.Network.Ping("www.smsportal.example")
                        If isTrans Then
                            ' The "+91" prefix is dropped, so "+919876543210" is sent as
                            ' "9876543210", and @name is filled with this recipient's name before
                            ' the text is URL-escaped. The priority field differs between the two
                            ' account branches: ndnd versus sdnd.
                            SmsLink = "http://bhashsms.com/api/sendmsg.php?user=<SMS_TRANS_USER>&pass=<SMS_TRANS_PASSWORD>&sender=" & SenderID & "&phone=" & StrPH(i).Replace("+91", "") & "&text=" & Uri.EscapeDataString(StrText.Trim.Replace("@name", StrName(i))) & "&priority=ndnd&stype=normal"
                        Else
                            SmsLink = "http://bhashsms.com/api/sendmsg.php?user=<SMS_PROMO_USER>&pass=<SMS_PROMO_PASSWORD>&sender=" & SenderID & "&phone=" & StrPH(i).Replace("+91", "") & "&text=" & Uri.EscapeDataString(StrText.Trim.Replace("@name", StrName(i))) & "&priority=sdnd&stype=normal"
                        End If
                        ' The reply body is read and then discarded; any reply that does not throw
                        ' is counted as a successful send.
                        Dim strm As System.IO.Stream = clients.OpenRead(SmsLink)
                        Dim strr As New System.IO.StreamReader(strm)
                        Dim ret As String = strr.ReadToEnd()
                        strm.Close()
                        strr.Close()

                        SMSCount = SMSCount - 1
                        CountSMS = CountSMS + 1

                    Catch ex As Exception
                        ' The worker's boxes are shown on the screen's thread; a screen closed meanwhile has none to show them.
                        If Not BackGroundDownloader.CancellationPending Then Invoke(New MethodInvoker(Sub() MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SMS Sending Failed")))
                        Exit For
                    End Try
                Next
                ' Cancelling marks the result cancelled, which suppresses the final box, but
                ' numbers already sent are still deducted below.
                If BackGroundDownloader.CancellationPending Then e.Cancel = True Else Invoke(New MethodInvoker(Sub() lblStatus.Text = "Just few seconds left... Please wait..."))
                If CountSMS > 0 Then
                    SMSReportCreator()
                End If
                If Not e.Cancel Then Invoke(New MethodInvoker(Sub() MsgBox("Messages are sent to " & CountSMS & " numbers.", MsgBoxStyle.Information, "Messages Sent")))
            Else
                ' Combined mode is all-or-nothing: with a balance of 5 and 8 numbers, nothing is
                ' sent.
                If SMSCount < SendTogether Then
                    Invoke(New MethodInvoker(Sub() MsgBox("Messages are not enough to send SMS to " & SendTogether & "Numbers.", MsgBoxStyle.Exclamation, "Message Pack")))
                Else
                    Try
                        My.Computer.Network.Ping("www.smsportal.example")
                        SmsLink = "http://bhashsms.com/api/sendmsg.php?user=<SMS_PROMO_USER>&pass=<SMS_PROMO_PASSWORD>&sender=" & SenderID & "&phone=" & StrPH(0).Replace("+91", "") & "&text=" & Uri.EscapeDataString(StrText.Trim) & "&priority=sdnd&stype=normal"
                        Dim strm As System.IO.Stream = clients.OpenRead(SmsLink)
                        Dim strr As New System.IO.StreamReader(strm)
                        Dim ret As String = strr.ReadToEnd()
                        strm.Close()
                        strr.Close()

                        ' One request covers every number, so the whole count is deducted and
                        ' added at once.
                        SMSCount = SMSCount - SendTogether
                        CountSMS = CountSMS + SendTogether

                    Catch ex As Exception
                        If Not BackGroundDownloader.CancellationPending Then Invoke(New MethodInvoker(Sub() MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SMS Sending Failed")))
                        ' A failed combined request skips the deduction and the success box;
                        ' RunWorkerCompleted still closes the form.
                        Exit Sub
                    End Try
                    If Not BackGroundDownloader.CancellationPending Then Invoke(New MethodInvoker(Sub() lblStatus.Text = "Just few seconds left... Please wait..."))
                    If CountSMS > 0 Then
                        SMSReportCreator()
                    End If
                    If Not BackGroundDownloader.CancellationPending Then Invoke(New MethodInvoker(Sub() MsgBox("Messages are sent to " & CountSMS & " numbers.", MsgBoxStyle.Information, "Messages Sent")))
                End If
            End If
        End If
    End Sub

    Private Sub BackGroundDownloader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackGroundDownloader.RunWorkerCompleted
        ' The form may already be disposed if the user closed it while the worker ran.
        If Not IsDisposed Then Close()
    End Sub

    ''' <summary>
    ''' Returns 1 once the query runs, even when no row matches, and loads SenderID and the balance
    ''' for this PDKey; it returns 0 on any connection or query error.
    ''' </summary>
    Function FromServer() As Int32
        Dim cnn As MySqlConnection = New MySqlConnection
        Dim cmd As MySqlCommand
        Dim dr As MySqlDataReader
        Try
            My.Computer.Network.Ping("www.smsportal.example")
            cnn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=app_storage; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            cnn.Open()
            cmd = cnn.CreateCommand
            cmd.CommandText = "SELECT SenderID, Count FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            cmd.Parameters.AddWithValue("@PDKey", PDKey)
            dr = cmd.ExecuteReader()
            cmd.Dispose()

            If dr.Read Then
                SenderID = dr("SenderID").ToString
                SMSCount = CLng(dr("Count"))
            End If
            dr.Close()
            cnn.Close()

            FromServer = 1
        Catch ex As Exception
            cnn.Close()
            If Not BackGroundDownloader.CancellationPending Then Invoke(New MethodInvoker(Sub() MsgBox(ex.Message, MsgBoxStyle.Exclamation, "SMS Sending Failed")))
            FromServer = 0
        End Try
    End Function

    ''' <summary>
    ''' Writes the local count of sent numbers back to the server in one UPDATE; it is called once
    ''' per run, after sending stops. Errors are ignored, so the local count is not checked against
    ''' the server.
    ''' </summary>
    Private Sub SMSReportCreator()
        Dim cnn As MySqlConnection = New MySqlConnection
        Dim cmd As MySqlCommand

        Try

            cnn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=app_storage; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            cnn.Open()
            cmd = cnn.CreateCommand
            ' The subtraction happens on the server against its current Count, not the balance
            ' read earlier.
            cmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & CountSMS & " WHERE PDKey LIKE @PDKey"
            cmd.Parameters.AddWithValue("@PDKey", PDKey)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cnn.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
