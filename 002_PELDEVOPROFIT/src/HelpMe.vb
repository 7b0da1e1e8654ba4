Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.Net
Imports System.IO

''' <summary>
''' Shows a help form that, at load, reads the installation's CDKey from the first row of the local
''' SQL Server MASTER table. On button press, a background worker uses that key to look up the
''' customer's name and contact number in a remote MySQL database and sends them as an SMS through
''' an HTTP gateway. The CDKey field is the shared state: load fills it and the worker reads it, so
''' a send depends on load having run first. Message boxes and the button re-enable go through
''' Invoke because the worker runs off the UI thread.
''' </summary>
Public Class HelpMe
    Dim CDKey As String

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Private Sub about_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Escape has value 27, the same as the ASCII code of the Esc character, so a
        ' character code can be compared with a key code here.
        If (Asc(e.KeyChar) = Keys.Escape) Then
            Me.Close()
        End If
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub about_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Me.MinimizeBox = Minimizer
        ' For the doctor database, the product name in the label text is swapped.
        If DBName = "DOCTORSTORAGE" Then lbl2.Text = lbl2.Text.Replace("PeldeVo Profit", "PeldeVo Doctor")
        Call VersionLoader()
    End Sub
    Private Sub VersionLoader()
        Dim myconn As New SqlClient.SqlConnection
        Dim mycomm As New SqlClient.SqlCommand
        Dim myread As SqlClient.SqlDataReader
        ' Reset to empty so that a MASTER table with no rows leaves the key empty, which the
        ' worker treats as an unregistered install.
        CDKey = ""
        ' DOCTORSTORAGE is used as named, and every other DBName value maps to PROFITSTORAGE.
        myconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=" & If(DBName = "DOCTORSTORAGE", DBName, "PROFITSTORAGE") & ";User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        myconn.Open()
        mycomm = myconn.CreateCommand
        mycomm.CommandText = "SELECT * FROM MASTER"
        myread = mycomm.ExecuteReader
        mycomm.Dispose()
        ' Only the first row of MASTER is read.
        If myread.Read Then
            CDKey = CStr(myread.Item("CDKey"))
        End If
        myread.Close()
        myconn.Close()
    End Sub

    Private Sub cmdHelpMe_Click(sender As System.Object, e As System.EventArgs) Handles cmdHelpMe.Click
        ' Disabled until the worker ends, because calling RunWorkerAsync while the worker is still
        ' busy throws.
        cmdHelpMe.Enabled = False
        BackGroundSender.RunWorkerAsync()
    End Sub
    Private Sub BackGroundSender_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundSender.DoWork
        If CDKey = "" Then
            Invoke(New MethodInvoker(Sub() MsgBox("Only registered users can send HelpMe alert.", MsgBoxStyle.Exclamation, "Alert")))
        Else
            Dim conn As New MySqlConnection
            Dim CName As String
            Dim CNumber As String
            CName = ""
            CNumber = ""
            Try
                ' A failure in the MySQL open or query skips the SMS and lands in the outer Catch
                ' with the "connection needed" message.
                conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
                conn.Open()
                Dim Comm As MySqlCommand = conn.CreateCommand
                ' The table name is concatenated because identifiers cannot be parameters; the key
                ' itself goes in as a parameter.
                Comm.CommandText = "SELECT CustomerName, ContactNumber FROM " & If(DBName = "DOCTORSTORAGE", "DOCTORMASTER", "PROFITMASTER") & " WHERE CDKey LIKE @CDKey"
                Comm.Parameters.AddWithValue("@CDKey", CDKey)
                Dim oRead As MySqlDataReader = Comm.ExecuteReader
                Comm.Dispose()
                ' If no row matches, name and number stay empty and the SMS is still sent with
                ' blank fields.
                If oRead.Read Then
                    CName = CStr(oRead.Item("CustomerName"))
                    CNumber = CStr(oRead.Item("ContactNumber"))
                End If
                oRead.Close()
                conn.Close()

                'Send SMS
                Dim objClient As New Net.WebClient
                ' Any exception from the ping through reading the gateway reply lands in the inner
                ' Catch and shows the connection-failed message.
                Try
                    My.Computer.Network.Ping("www.peldevo.example")
                    ' The message body is escaped so that spaces and the CR LF line breaks survive
                    ' in the query string.
                    Dim sURL As String = "http://bhashsms.com/api/sendmsg.php?user=<SMS_USER>&pass=<SMS_PASSWORD>&sender=MyHelp" & _
                     "&phone=9000000000" & "&text=" & Uri.EscapeDataString("Name : " & CName & Chr(13) & Chr(10) & "Product : " & If(DBName = "DOCTORSTORAGE", "PeldeVo Doctor", "PeldeVo Profit") & Chr(13) & Chr(10) & "Contact No : " & CNumber) & "&priority=ndnd&stype=normal"
                    Dim objStream As IO.Stream = objClient.OpenRead(sURL)
                    Dim objStreamReader As New IO.StreamReader(objStream)
                    Dim sLine As String
                    sLine = objStreamReader.ReadToEnd
                    objStream.Close()
                    objStreamReader.Close()
                    Invoke(New MethodInvoker(Sub() MsgBox("HelpMe alert sent successfully. One of the PeldeVo Executives will contact you shortly.", MsgBoxStyle.Information, "HelpMe Alert Sent")))
                Catch ex As Exception
                    Invoke(New MethodInvoker(Sub() MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")))
                End Try
            Catch ex As Exception
                Invoke(New MethodInvoker(Sub() MsgBox("Internet connection is needed to send HelpMe alert. Please connect your computer to the internet.", MsgBoxStyle.Exclamation, "Internet Connection Needed")))
            End Try
        End If
        ' Runs on every path through the method, so the button disabled in the click handler is
        ' always re-enabled.
        Invoke(New MethodInvoker(Sub() cmdHelpMe.Enabled = True))
    End Sub
End Class
