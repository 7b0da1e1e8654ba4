Imports System.Net
Imports System.IO
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
''' <summary>
''' Sends a due-balance text message to each debtor ticked in DebtorPerson's due grid, then deducts
''' the sent count from a message pack held in a remote MySQL table. On load it copies the ticked
''' names, phones and amounts into parallel arrays, reads the company name, signature and currency
''' from the local SQL Server database, and starts the background worker. The worker fetches the
''' sender ID and remaining pack balance, makes one HTTP request per debtor and counts each success
''' in CountSMS, which the timer turns into a percentage. After the loop the sent count is deducted
''' on the server in one update, and the form closes when the worker completes; closing it earlier
''' requests cancellation instead.
''' </summary>
Public Class SMSSendingDue
    ''' <summary>
    ''' totSms is the number of ticked rows; CountSMS counts requests that completed without an
    ''' exception and drives both the progress display and the final deduction.
    ''' </summary>
    Dim totSms As Long
    Dim CountSMS As Long
    ''' <summary>
    ''' Filled in step by Load with a shared index, so entry i of all three arrays belongs to the
    ''' same debtor; each holds up to 10001 entries.
    ''' </summary>
    Dim StrName(10000) As String
    Dim StrPH(10000) As String
    Dim StrDue(10000) As String
    Dim CompName As String, Footer As String, cr As String
    Dim SenderID As String
    Private asOnDate As Date
    ''' <summary>
    ''' Remaining pack balance read by FromServer; it drops by one per send, and the loop stops once
    ''' it reaches zero.
    ''' </summary>
    Private SMSCount As Long

    Private Sub SMSSending_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BackGroundDownloader.IsBusy = True Then
            BackGroundDownloader.CancelAsync()
        End If
    End Sub

    Private Sub Downloading_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        currncy()
        CountSMS = 0
        Dim id As Integer = 0
        asOnDate = DebtorPerson.dtTo.Value
        For p As Integer = 0 To DebtorPerson.dgDue.Rows.Count - 1
            ' A tick by mouse stores True (Mono's check-box cell), which is not = 1: read as Bulk SMS reads its ticks.
            If CBool(DebtorPerson.dgDue.Rows(p).Cells(0).Value) Then
                StrName(id) = DebtorPerson.dgDue.Rows(p).Cells(2).Value.ToString
                StrPH(id) = DebtorPerson.dgDue.Rows(p).Cells(3).Value.ToString
                StrDue(id) = DebtorPerson.dgDue.Rows(p).Cells(4).Value.ToString
                totSms += 1
                id += 1
            End If
        Next
        Control.CheckForIllegalCrossThreadCalls = False
        Timer.Start()
        ' currncy has already run, so CompName, Footer and cr are set before the worker builds any
        ' message text.
        BackGroundDownloader.RunWorkerAsync()
    End Sub

    Private Sub currncy()
        Dim Conn As New SqlConnection
        Conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & DBName & ";User Id=SQL_USER;Password='SQL_PASSWORD'"
        Conn.Open()
        Dim CmdFormat = Conn.CreateCommand
        CmdFormat.CommandText = "SELECT * FROM FORMATSMS"
        Dim RdFormat As SqlDataReader
        RdFormat = CmdFormat.ExecuteReader
        CmdFormat.Dispose()
        ' Only the first row is used; if the table is empty the fields stay Nothing and show as
        ' empty text when concatenated.
        If RdFormat.Read Then
            CompName = RdFormat.Item("CompName")
            Footer = RdFormat.Item("Signature")
        End If
        ' The first reader is closed before the second query because a SqlConnection allows only
        ' one open reader at a time by default.
        RdFormat.Close()
        CmdFormat.CommandText = "SELECT * FROM FORMAT"
        RdFormat = CmdFormat.ExecuteReader
        CmdFormat.Dispose()
        If RdFormat.Read Then
            cr = RdFormat.Item("Currency")
        End If
        RdFormat.Close()
        Conn.Close()
    End Sub

    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick
        ' For example, 3 sent of 8 gives 37.5, shown as "37.50%", and the bar takes 38 after
        ' conversion to Integer.
        Dim Per = (CountSMS * 100) / totSms
        lblPercent.Text = FormatNumber(Per, 2) & "%"
        ProgressBar.Value = Per
    End Sub

    Private Sub BackGroundDownloader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundDownloader.DoWork
        ' Run from Server
        If FromServer() = 0 Then ' No Internet connection
            Exit Sub
        End If
        Invoke(New MethodInvoker(Sub()
                                     Text = "SENDING MESSAGES"
                                     lblStatus.Text = "Sending Messages... Please wait..."
                                 End Sub))
        Dim wb As New WebClient
        Dim urlString As String
        For i As Integer = 0 To totSms - 1
            If BackGroundDownloader.CancellationPending Then Exit For
            If SMSCount <= 0 Then
                MsgBox("Your message pack is over. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                Exit For
            Else
                Try
                    ' Ping throws when the host is unreachable, which lands in the Catch below and
                    ' ends the whole run.
                    My.Computer.Network.Ping("www.vendor.example")
                    ' A leading "+91" is removed from the phone, and each value is URL-escaped;
                    ' the date appears as dd-MMM-yyyy.
                    urlString = "http://bhashsms.com/api/sendmsg.php?user=SMS_API_USER&pass=SMS_API_PASSWORD&sender=" & Uri.EscapeDataString(If(SenderID, "")) & "&phone=" & Uri.EscapeDataString(StrPH(i).Replace("+91", "")) & "&text=" & Uri.EscapeDataString("Dear " & StrName(i) & "," & vbCrLf & "Your due balance with " & CompName & " as on " & Date.Parse(asOnDate).ToString("dd-MMM-yyyy") & " is " & cr & " " & StrDue(i) & "." & vbCrLf & "Please make the payment immediately." & vbCrLf & Footer) & "&priority=ndnd&stype=normal"
                    Dim stream As Stream = wb.OpenRead(urlString)
                    Dim sR As StreamReader = New StreamReader(stream)
                    Dim Res As String
                    ' A request that returns without an exception counts as sent, whatever the
                    ' response body contains.
                    Res = sR.ReadToEnd
                    stream.Close()
                    sR.Close()
                    SMSCount -= 1
                    CountSMS += 1
                Catch ex As Exception
                    MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")
                    Exit For
                End Try
            End If
        Next
        ' A close during the last message is caught here too, so the messages sent are still counted below.
        If BackGroundDownloader.CancellationPending Then e.Cancel = True Else Invoke(New MethodInvoker(Sub() lblStatus.Text = "Just few seconds left... Please wait..."))
        If CountSMS > 0 Then
            SMSReportCreator()
        End If
        ' After a cancel the summary box is skipped, but the deduction above has already run.
        If e.Cancel Then Exit Sub
        MsgBox("Messages are sent to " & CountSMS & " numbers.", MsgBoxStyle.Information, "Messages Sent")
    End Sub

    Private Sub BackGroundDownloader_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles BackGroundDownloader.RunWorkerCompleted
        ' The form may already be closing, since a close during the run is what cancelled the
        ' worker.
        If Not IsDisposed Then Close()
    End Sub

    Public Function FromServer() As Integer
        Dim conn As New MySqlConnection
        Try
            My.Computer.Network.Ping("www.vendor.example")
            conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=DB_USER; PWD=DB_PASSWORD;"
            conn.Open()
            Dim cmd = conn.CreateCommand
            ' The first row matching PDKey supplies both values; if none matches, SenderID stays
            ' Nothing and SMSCount stays 0, so the loop stops at once with the pack-over message.
            cmd.CommandText = "SELECT SenderID, Count FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            cmd.Parameters.AddWithValue("@PDKey", PDKey)
            Dim rd As MySqlDataReader
            rd = cmd.ExecuteReader
            cmd.Dispose()
            If rd.Read Then
                SenderID = rd.Item("SenderID").ToString
                SMSCount = rd.Item("Count")
            End If
            rd.Close()
            conn.Close()
            Return 1
        Catch ex As Exception
            conn.Close()
            MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")
            Return 0
        End Try
    End Function

    Private Sub SMSReportCreator()
        Dim conn As New MySqlConnection
        Try
            conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=DB_USER; PWD=DB_PASSWORD;"
            conn.Open()
            Dim cmd = conn.CreateCommand
            ' The whole run's count is subtracted in a single update; any failure here is ignored,
            ' so the server balance is left unchanged.
            cmd.CommandText = "UPDATE SMSMASTER SET Count=Count-" & CountSMS & " WHERE PDKey LIKE @PDKey"
            cmd.Parameters.AddWithValue("@PDKey", PDKey)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            conn.Close()
        Catch ex As Exception
            ' The form closes when the worker ends (RunWorkerCompleted).
        End Try
    End Sub

End Class
