Imports System
Imports System.IO
Imports Calendar
Imports System.Net
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ServiceProcess
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DocMail is the address the appointment list is mailed to; DocName and DocPh are filled by
    ''' DocLoader and written into every SMS text, so DocLoader must run before the SMS text is
    ''' built.
    ''' </summary>
    Friend DocMail, DocName, DocPh As String

    ''' <summary>
    ''' The same list instance is handed to the calendar view on every resolve, so appointments
    ''' added to or removed from it show up there without replacing the list.
    ''' </summary>
    Dim Apps As New List(Of Calendar.Appointment)

    ''' <summary>
    ''' Runs on the background worker thread, so every read of DtDate and dgdoc goes through Invoke.
    ''' The grid columns used are those filled by cmdNextPat_Click: 5 patient ID, 6 name, 9 age, 10
    ''' sex, 11 contacts, 13 time, 14 duration, 15 treatment, 17 status.
    ''' </summary>
    Private Sub BWMail_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWMail.DoWork



        Dim MyMessage As New System.Net.Mail.MailMessage
        Try


            MyMessage.From = New System.Net.Mail.MailAddress("alert@alerts-portal.example", "PELDEVO DOCTOR")
            MyMessage.To.Add(DocMail)

            Dim body As String = ""
            ' Invoke blocks until the UI thread has run this lambda, so body holds the full table
            ' rows before the closing tags are appended below.
            Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub()
            MyMessage.Subject = ("APPOINTMENTS ON " & UCase(DtDate.Value.ToString("dd MMMM yyyy - dddd")))
            MyMessage.IsBodyHtml = True

            body = "<TABLE border=1 style=""border-color:white;"" CellPadding=0 CellSpacing=0>"
            body += "<Caption style=""color:red;""><B>APPOINTMENTS ON " & UCase(DtDate.Value.ToString("dd MMMM yyyy - dddd")) & "</B></Caption>"
            body += "<TR BgColor=black style=""color:white;""><TH style=""height:30px;"">#</TH><TH>Time</TH><TH>Duration</TH><TH>Patient ID</TH><TH>Name</TH><TH>Contact Number</TH><TH>Age</TH><TH>Sex</TH><TH>Treatment</TH></TR>"

            For i As Integer = 0 To dgdoc.Rows.Count - 1
                ' Rows whose status is "Over" are shaded green and all others beige, matching the
                ' legend table added after the grid rows.
                If dgdoc.Rows(i).Cells(17).Value.ToString = "Over" Then
                    body += "<TR Bgcolor=PaleGreen>"
                Else
                    body += "<TR BgColor=NavajoWhite>"
                End If
                ' The row number is i + 1, so the first appointment is numbered 1.
                body += "<TD align=""right"" style=""width:30px; height:30px;"">" & i + 1 & "</TD><TD align=""center"" style=""width:100px;"">" & dgdoc.Rows(i).Cells(13).Value.ToString & "</TD><TD align=""left"" style=""width:75px;"">" & dgdoc.Rows(i).Cells(14).Value.ToString & "</TD><TD align=""left"" style=""width:100px;"">" & dgdoc.Rows(i).Cells(5).Value.ToString & "</TD><TD align=""left"" style=""width:125px;"">" & dgdoc.Rows(i).Cells(6).Value.ToString & "</TD><TD align=""left"" style=""width:125px;"">" & dgdoc.Rows(i).Cells(11).Value.ToString & "</TD><TD align=""left"" style=""width:30px;"">" & dgdoc.Rows(i).Cells(9).Value.ToString & "</TD><TD align=""left"" style=""width:75px;"">" & dgdoc.Rows(i).Cells(10).Value.ToString & vbTab & vbTab & "</TD><TD align=""left"" style=""width:125px;"">" & dgdoc.Rows(i).Cells(15).Value.ToString & "</TD>"
                body += "</TR>"
            Next i
            End Sub))

            body += "</TABLE>"
            body += "<br /> <TABLE border=0><TR BgColor=NavajoWhite><TD style=""height:30px; width:150px;"">Appointment Pending</TD></TR><TR BgColor=PaleGreen><TD style=""height:30px; width:150px;"">Appointment Over</TD></TR></TABLE>"
            MyMessage.Body = body


            ' Mail goes out through port 587 with SSL enabled, authenticating as the same address
            ' used in From.
            Dim mySmtpClient As New System.Net.Mail.SmtpClient("smtp.zoho.com")

            mySmtpClient.Port = 587
            mySmtpClient.EnableSsl = True

            mySmtpClient.Credentials = New System.Net.NetworkCredential("alert@alerts-portal.example", "<SMTP_PASSWORD>")

            mySmtpClient.Send(MyMessage)

            ' The success and failure boxes are raised from the worker thread, not the UI thread.
            MsgBox("E-mail sent successfully.", MsgBoxStyle.Information, "E-mail Sent")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "E-mail Failure")

        End Try

        ' cmdMail is re-enabled on the UI thread whether sending succeeded or failed.
        Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub() cmdMail.Enabled = True))
    End Sub

    Private Sub cmdSMS_Click(sender As Object, e As EventArgs) Handles cmdSMS.Click
        Try
            ' Closing any earlier instance resets the dialog; an exception here is ignored so the
            ' list can still be rebuilt.
            SMSAppSending.Close()
        Catch ex As Exception

        End Try
        SMSAppSending.pnlList.Visible = True
        SMSAppSending.PnlSend.Visible = False
        ' The dialog is sized to the list panel alone, plus 25 pixels, because the send panel is
        ' hidden.
        SMSAppSending.Height = SMSAppSending.pnlList.Height + 25

        SMSAppSending.dgSendList.Rows.Clear()

        '         No       Name     Mobile  Date       Time
        For i As Integer = 0 To dgdoc.Rows.Count - 1

            ' Only appointments whose status is not "Over" get a reminder; column 18 holds the
            ' primary contact alone, while column 11 joins both numbers.
            If dgdoc.Rows(i).Cells(17).Value.ToString <> "Over" Then

                SMSAppSending.dgSendList.Rows.Add(1, dgdoc.Rows(i).Cells(6).Value.ToString, dgdoc.Rows(i).Cells(18).Value.ToString, DtDate.Value.ToString("dd-MMM-yyyy"), dgdoc.Rows(i).Cells(13).Value.ToString)
            End If
        Next i


        SMSAppSending.PnlSend.Visible = False
        SMSAppSending.ShowDialog()
    End Sub

    Private Sub cmbsex_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsex.SelectedIndexChanged


    End Sub

    Private Sub txtPrimaryContactNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrimaryContactNumber.KeyPress


        ' Enter moves on to txtph. Other keys are kept only if they are digits 0 to 9, a period or
        ' backspace; anything else is swallowed with a beep.
        If e.KeyChar = Chr(13) Then
            txtph.Focus()
            e.Handled = True

        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then

            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If


    End Sub

    Private Sub cmdNextIn_Click(sender As Object, e As EventArgs) Handles cmdNextIn.Click

        MainNext.Show()
    End Sub

    ''' <summary>
    ''' The whole Apps list is returned whatever time span the view asks for.
    ''' </summary>
    Private Sub DVApp_ResolveAppointments(sender As Object, args As ResolveAppointmentsEventArgs) Handles DVApp.ResolveAppointments

        ' for the newly visible time span
        args.Appointments = Apps

    End Sub

    Private Sub cmdNextPat_Click(sender As Object, e As EventArgs) Handles cmdNextPat.Click
        txtSearch.Text = "Search..."

        Dim conn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader
        Dim j As Integer

        Dim i As Integer = 1
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<SQL_PASSWORD>'"

        conn.Open()
        comm = conn.CreateCommand
        ' Only appointments with status NextIn on the chosen date are listed, joined to their
        ' patient rows and sorted by time. AppDate is compared as text in the form day, full month
        ' name, year, so stored dates must use that same format.
        comm.CommandText = "SELECT A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.PGroup AS PGroup, P.DOB AS DOB, P.Sex AS Sex, P.PrimaryContact AS PrimaryContact, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate=@AppDate AND A.Status LIKE 'NextIn' ORDER BY AppTime ASC"
        comm.Parameters.AddWithValue("@AppDate", DtDate.Value.ToString("dd MMMM yyyy"))

        dr = comm.ExecuteReader()

        dgdoc.Rows.Clear()
        While dr.Read()
            ' Cells 0 to 3 are button captions, cell 4 the running number from 1, and cell 9 the
            ' age worked out from DOB, which must parse as a date. A time stored as 14:30 shows as
            ' "02:30 PM", and a duration of 30 shows as "30 minutes".
            dgdoc.Rows.Add("Edit", "Delete", "Next In", "Checkup", i, dr.Item("PId"), dr.Item("Name"), dr.Item("PGroup"), dr.Item("DOB"), AgeInYears(Date.Parse(dr.Item("DOB"))), dr.Item("Sex"), dr.Item("PrimaryContact") & ", " & dr.Item("ContactNumber"), dr.Item("Address"), Date.Parse(dr.Item("AppTime")).ToString("hh:mm tt"), dr.Item("Duration").ToString & " minutes", dr.Item("Treatment").ToString, dr.Item("ID"), dr.Item("Status"), dr.Item("PrimaryContact"))


            ' Only the data cells 4 to 15 are tinted, leaving the button columns and the hidden
            ' ID, status and contact columns as they are.
            For j = 4 To 15

                dgdoc.Rows(dgdoc.Rows.Count() - 1).Cells(j).Style.BackColor = Color.LightSteelBlue
            Next
            i = i + 1
        End While

        dr.Close()
        conn.Close()

    End Sub


    Private Sub cmdNewPatient_Click(sender As Object, e As EventArgs) Handles cmdNewPatient.Click

        lblPID.Text = "New Patient"

    End Sub

    Private Sub lblSignOut_Click(sender As Object, e As EventArgs) Handles lblSignOut.Click

        If MsgBox("Are you sure want to switch user?", MsgBoxStyle.YesNo, "switch User") = MsgBoxResult.Yes Then
            ' The front form is shown and SignOut is set before this form and the MDI parent
            ' close.
            front.Show()
            SignOut = 1
            Close()
            MDIMain.Close()
        End If
    End Sub

    Private Sub lblSignOut_MouseHover(sender As Object, e As EventArgs) Handles lblSignOut.MouseHover
        Me.lblSignOut.Font = New Font(New FontFamily("Calibri"), 12, FontStyle.Underline)
    End Sub

    Private Sub lblSignOut_MouseLeave(sender As Object, e As EventArgs) Handles lblSignOut.MouseLeave
        Me.lblSignOut.Font = New Font(New FontFamily("Calibri"), 12, FontStyle.Regular)
    End Sub

    Private Sub lblPID_Click(sender As Object, e As EventArgs) Handles lblPID.Click

    End Sub

    Private Sub cmdNextDay_Click(sender As Object, e As EventArgs) Handles cmdNextDay.Click
        ' AddDays carries over month and year ends, so stepping past the last day of a month lands
        ' on the 1st of the next one.
        DtDate.Value = DtDate.Value.AddDays(1)
    End Sub

    Private Sub cmdPrevDay_Click(sender As Object, e As EventArgs) Handles cmdPrevDay.Click
        DtDate.Value = DtDate.Value.AddDays(-1)

    End Sub

    Private Sub txtage_LostFocus(sender As Object, e As EventArgs) Handles txtage.LostFocus
        dtDOB.Enabled = True
    End Sub

    Private Sub txtage_TextChanged(sender As Object, e As EventArgs) Handles txtage.TextChanged
        ' The guard breaks the feedback loop with dtDOB_ValueChanged: while the date picker has
        ' focus, txtage is disabled, so the age it writes does not push the date back again.
        If txtage.Enabled = True Then

            ' The age is turned into a birth date that far back from today. "25" gives today minus
            ' 25 years, "2.6" rounds to 3 years back, and text Val cannot read gives 0, which
            ' means today.
            dtDOB.Value = Today.AddYears(CInt(Val(txtage.Text.Trim) * -1))
        End If

    End Sub

    Private Sub dtDOB_GotFocus(sender As Object, e As EventArgs) Handles dtDOB.GotFocus
        txtage.Enabled = False
    End Sub

    Private Sub dtDOB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dtDOB.KeyPress

        ' Enter moves on to the contact number field, which in turn hands Enter on to txtph.
        If e.KeyChar = Chr(13) Then
            txtPrimaryContactNumber.Focus()
            e.Handled = True

        End If
    End Sub

    Private Sub dtDOB_LostFocus(sender As Object, e As EventArgs) Handles dtDOB.LostFocus
        txtage.Enabled = True
    End Sub

    Private Sub dtDOB_ValueChanged(sender As Object, e As EventArgs) Handles dtDOB.ValueChanged

        ' The age is only recomputed while the picker is enabled, so it stays in step with a date
        ' picked by hand.
        If dtDOB.Enabled = True Then
            txtage.Text = CStr(AgeInYears(dtDOB.Value))
        End If

    End Sub

    ''' <summary>
    ''' Sends one appointment reminder using the mainAppSending values. The sender ID and remaining
    ''' message count are fetched from the vendor database only on first use, which is when SMSCount
    ''' is -1 or SenderID is empty.
    ''' </summary>
    Private Sub BWSMS_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWSMS.DoWork
        Dim SuccessCount As Integer = 0
        Dim Result As Integer = 1
        If SMSCount = -1 Or SenderID = "" Then
            Result = GetFromNet()

        End If

        ' A result of 0 means GetFromNet failed, and the form is closed through BeginInvoke
        ' because this code runs on the worker thread.
        If Result = 0 Then
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))


        Else
            Dim myWebClient As New WebClient

            If SMSCount <= 0 Then

                MsgBox("Your message pack is over. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
            Else

                Try
                    DocLoader()

                    ' The Boolean result of Ping is not checked; only an exception from it, such
                    ' as when the host cannot be resolved, reaches the Catch.
                    My.Computer.Network.Ping("www.alerts-portal.example")


                    ' Every "+91" in the mobile number is removed, and each query value is
                    ' URL-escaped, so line breaks and commas in the text reach the gateway intact.
                    Dim add As String = "http://bhashsms.com/api/sendmsg.php?user=<SMS_USER>&pass=<SMS_PASSWORD>&sender=" & Uri.EscapeDataString(SenderID) & "&phone=" + Uri.EscapeDataString(mainAppSendingMob.Replace("+91", "")) + "&text=" & Uri.EscapeDataString("Dear " + mainAppSendingName + "," & vbNewLine & "You have an appointment with " & DocName & " on " + mainAppSendingDate + " at " + mainAppSendingTime + "." & vbNewLine & "Please be in time." + vbNewLine + "Call Back No : " & DocPh) & "&priority=ndnd&stype=normal"


                    ' The gateway reply is read to the end but not inspected; any request that
                    ' does not throw counts as sent.
                    Using data As System.IO.Stream = myWebClient.OpenRead(add)
                        Using reader As System.IO.StreamReader = New System.IO.StreamReader(data)
                            Dim s As String = reader.ReadToEnd()
                        End Using
                    End Using

                    ' The local count is lowered first and then written back by SMSReportCreator,
                    ' which runs only when the send succeeded.
                    SMSCount = SMSCount - 1

                    SuccessCount = SuccessCount + 1

                Catch ex As Exception
                    MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")
                Finally
                    myWebClient.Dispose()
                End Try

                If SuccessCount > 0 Then
                    SMSReportCreator()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 after a successful query even when no row matches PDKey, leaving SenderID and
    ''' SMSCount unchanged. It returns 0 on any exception, after queuing this form to close.
    ''' </summary>
    Public Function GetFromNet() As Integer
        Dim conn As New MySqlConnection
        Dim comm As MySqlCommand
        Dim dr As MySqlDataReader
        Try
            My.Computer.Network.Ping("www.alerts-portal.example")
            conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; " &
        "DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            conn.Open()
            comm = conn.CreateCommand
            comm.CommandText = "SELECT SenderID, Count FROM SMSMASTER WHERE PDKey LIKE @PDKey"
            comm.Parameters.AddWithValue("@PDKey", PDKey)
            dr = comm.ExecuteReader()
            comm.Dispose()
            If dr.Read Then
                SenderID = dr.Item("SenderID").ToString
                SMSCount = CLng(dr.Item("Count"))
            End If
            dr.Close()
            conn.Close()
            Return 1
        Catch ex As Exception
            MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf Me.Close))
            Return 0
        End Try
    End Function

    Friend Sub SMSReportCreator()
        Dim conn As New MySqlConnection
        Dim comm As MySqlCommand
        Try
            conn.ConnectionString = "SERVER=" & My.Settings.VendorServer & "; PORT=3306; " &
        "DATABASE=ckeyin_CKEYSTORAGE; UID=<DB_USER>; PWD=<DB_PASSWORD>;"
            conn.Open()
            comm = conn.CreateCommand
            ' Overwrites the stored count with the local SMSCount instead of subtracting from it;
            ' any failure closes the form.
            comm.CommandText = "UPDATE SMSMASTER SET Count=@Count WHERE PDKey LIKE @PDKey"
            comm.Parameters.AddWithValue("@Count", SMSCount)
            comm.Parameters.AddWithValue("@PDKey", PDKey)
            comm.ExecuteNonQuery()
            comm.Dispose()
            conn.Close()
        Catch ex As Exception
            Me.Close()
        End Try
    End Sub


    Friend Sub DocLoader()
        Dim conn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<SQL_PASSWORD>'"

        conn.Open()
        comm = conn.CreateCommand
        comm.CommandText = "SELECT DocName,DocPh FROM FORMATSMS"

        dr = comm.ExecuteReader()
        comm.Dispose()
        ' Only the first FORMATSMS row is used; with no rows, DocName and DocPh keep their earlier
        ' values.
        If dr.Read Then

            DocName = CStr(dr.Item("DocName"))
            DocPh = CStr(dr.Item("DocPh"))

        End If
        dr.Close()
        conn.Close()

    End Sub

    Private Sub cmbShortName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShortName.SelectedIndexChanged
        Dim conn As New SqlConnection
        Dim comm As SqlCommand
        Dim dr As SqlDataReader

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<SQL_PASSWORD>'"
        conn.Open()
        comm = conn.CreateCommand
        comm.CommandText = "SELECT Address FROM EDITADDRESS WHERE ShortName LIKE @ShortName"
        comm.Parameters.AddWithValue("@ShortName", cmbShortName.Text)
        dr = comm.ExecuteReader()
        comm.Dispose()
        ' The address box is cleared first, so a short name with no match leaves it empty.
        txtadd.Text = ""
        If dr.Read Then
            txtadd.Text = CStr(dr.Item("Address"))
        End If
        dr.Close()
        conn.Close()

    End Sub

End Class
