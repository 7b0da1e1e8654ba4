Imports System.Net
''' <summary>
''' SMS Patient (Main): the day's appointments that are not over, each ticked to get the
''' appointment reminder that Main sends for a new booking. Send goes through the same gateway and
''' message pack (SenderID, SMSCount) as Main's BWSMS.
''' </summary>
Public Class SMSAppSending

    Private Sub SMSAppSending_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' One reminder is sent per ticked row. Only a request that succeeds lowers SMSCount and adds
    ''' to SuccessCount.
    ''' </summary>
    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim SuccessCount As Integer = 0
        ' A count of -1 or an empty sender ID means the pack details aren't loaded yet. If
        ' GetFromNet then returns 0, the form closes without sending anything.
        If SMSCount = -1 Or SenderID = "" Then
            If Main.GetFromNet() = 0 Then
                Me.Close()
                Exit Sub
            End If
        End If
        ' The list is swapped for the progress panel, and the form shrinks to fit that panel.
        pnlList.Visible = False
        PnlSend.Visible = True
        Me.Height = PnlSend.Height + 25
        Main.DocLoader()
        Dim myWebClient As New WebClient
        For i As Integer = 0 To dgSendList.Rows.Count - 1
            With dgSendList.Rows(i)
                ' The cells are read by position: 0 is the tick, 1 the name, 2 the phone, 3 the
                ' date and 4 the time.
                If CBool(.Cells(0).Value) Then
                    ' The pack is checked before each send, so it can run out partway through. For
                    ' example, with SMSCount 2 and three ticked rows, two reminders go out, then
                    ' this message appears.
                    If SMSCount <= 0 Then
                        MsgBox("Your message pack is over. Please purchase a new message pack.", MsgBoxStyle.Exclamation, "Message Pack")
                        Exit For
                    End If
                    lblSend.Text = "Sending SMS to " & .Cells(1).Value.ToString & " ..."
                    ' DoEvents lets the label repaint between the blocking requests.
                    Application.DoEvents()
                    Try
                        ' A "+91" prefix is stripped from the phone number. The message text is
                        ' escaped so its spaces and line breaks survive in the query string.
                        Dim add As String = "http://bhashsms.com/api/sendmsg.php?user=<SMS_USER>&pass=<SMS_PASSWORD>&sender=" & SenderID & "&phone=" + .Cells(2).Value.ToString.Replace("+91", "") + "&text=" & Uri.EscapeDataString("Dear " + .Cells(1).Value.ToString + "," & vbNewLine & "You have an appointment with " & Main.DocName & " on " + .Cells(3).Value.ToString + " at " + .Cells(4).Value.ToString + "." & vbNewLine & "Please be in time." + vbNewLine + "Call Back No : " & Main.DocPh) & "&priority=ndnd&stype=normal"
                        ' Opening the response counts as success; its body is never read.
                        Dim data As System.IO.Stream = myWebClient.OpenRead(add)
                        data.Close()
                        SMSCount = SMSCount - 1
                        SuccessCount = SuccessCount + 1
                    Catch ex As Exception
                        MsgBox("Check for a proper internet connection.", MsgBoxStyle.Exclamation, "Internet Connection Failed")
                        Exit For
                    End Try
                End If
            End With
        Next i
        ' SMSReportCreator runs only when at least one reminder went out.
        If SuccessCount > 0 Then
            Main.SMSReportCreator()
            MsgBox(SuccessCount & " SMS sent successfully.", MsgBoxStyle.Information, "Sent")
        End If
        Me.Close()
    End Sub
End Class
