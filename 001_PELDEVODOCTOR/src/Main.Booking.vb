' Books patient appointments from the main form. The booking button checks the entry fields, then
' runs AppOverLap to test the slot against blocked periods, existing appointments and
' per-treatment daily limits. It creates a patient record, with an optional photo, when no patient
' is selected, then saves a new appointment or replaces an edited one, and resets the form. Clicks
' in grid columns 0 to 3 edit, delete, mark the next patient or open a checkup, passing the chosen
' row through the j, Idu and appDltDate fields. Key handlers limit what the name and age boxes
' accept.
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index of the grid cell last clicked; the delete and checkup branches reuse it.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Set by PatSaver for a new patient or parsed from lblPID for an existing one, before saver
    ''' runs; it also names the saved photo file.
    ''' </summary>
    Dim PatientID As Integer
    ''' <summary>
    ''' Appointment ID taken from grid column 16. Save Edit deletes this ID before saving again, and
    ''' AppOverLap leaves it out of the overlap check.
    ''' </summary>
    Dim Idu As Integer
    ''' <summary>
    ''' Copied from the form just before BWSMS starts, so they still hold this booking's details
    ''' after the fields are cleared below.
    ''' </summary>
    Dim mainAppSendingName, mainAppSendingMob, mainAppSendingDate, mainAppSendingTime As String
    ''' <summary>
    ''' The date shown when a row was picked for edit or delete; AppOverLap pairs it with Idu to
    ''' skip the booking being edited.
    ''' </summary>
    Private appDltDate As Date

    ''' <summary>
    ''' Reloads the list filtered by the search text, or the full list when the box holds the
    ''' placeholder or is blank, then moves the chart to the new date and redraws it.
    ''' </summary>
    Private Sub dtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtDate.ValueChanged
        If Not (txtSearch.Text.Trim = "Search...") And Not (txtSearch.Text.Trim = "") Then
            loader(txtSearch.Text.Trim)
        Else
            loader("AllPatList...")
        End If
        DVApp.StartDate = DtDate.Value
        AppChartLoader()
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order: required fields, then the slot checks in AppOverLap, then the
    ''' patient insert, then the appointment save, then the reset.
    ''' </summary>
    Private Sub cmdAppAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAppAdd.Click
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
            Return
        ElseIf txtage.Text.Trim = "" Then
            MsgBox("*Don't leave Age field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtage.Focus()
            Return
        ElseIf cmbsex.Text.Trim = "" Then
            MsgBox("*Don't leave Sex field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbsex.Focus()
            Return
        End If

        Dim PName As String = txtname.Text.Trim.Replace("'", "`")
        Dim PGroup As String = cmbPGroup.Text.Trim.Replace("'", "`")
        Dim PAge As String = txtage.Text.Trim.Replace("'", "`")
        Dim PPh As String = txtph.Text.Trim.Replace("'", "`")
        Dim PAdd As String = txtadd.Text.Trim.Replace("'", "`")
        Dim AppDur As String = txtDur.Text.Trim.Replace("'", "`")
        Dim AppTrt As String = cmbTrt.Text.Trim.Replace("'", "`")
        ' Blank optional fields become "-" before PatSaver reads these boxes, so a new patient row
        ' stores "-" instead of an empty value.
        If cmbPGroup.Text.Trim = "" Then
            cmbPGroup.Text = "-"
        End If
        If txtph.Text.Trim = "" Then
            txtph.Text = "-"
        End If
        If txtadd.Text.Trim = "" Then
            txtadd.Text = "-"
        End If
        '--------------------Code to check appoint time--------------------------
        ' Before PatSaver, so a refused booking saves no patient.
        If AppOverLap() = 1 Then
            Return
        End If
        ' "New Patient" means no existing patient is loaded. PatSaver runs first so that PatientID
        ' already holds the new ID when the photo file is named.
        If lblPID.Text = "New Patient" Then
            PatSaver()
            Dim bmp As Bitmap
            ' A photo is written only when PicClick is 1. It is first shrunk to 110 by 110, then
            ' saved as JPEG to DataLocation\Images\<PatientID>.jpg.
            If PicClick = 1 Then
                ImageResizer()
                Dim fl As String = DataLocation + "\Images\" & PatientID & ".jpg"
                Using ms As MemoryStream = New MemoryStream()
                    ' FileMode.Create replaces any existing file with the same name.
                    Using fs As FileStream = New FileStream(fl, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite, 8, FileOptions.None)
                        bmp = New System.Drawing.Bitmap(Me.picPat.Image)
                        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Dim bmpBytes As Byte() = ms.ToArray
                        fs.Write(bmpBytes, 0, bmpBytes.Length)
                    End Using
                End Using
            End If
        Else
            PatientID = CInt(lblPID.Text)
        End If
        ' "Appoint" adds a booking. Otherwise the button reads "Save Edit": delete(Idu) runs
        ' before saver, so the edited booking is replaced by one built from the current fields.
        If cmdAppAdd.Text = "Appoint" Then
            saver()
        Else
            delete(Idu)
            saver()
        End If
        If chkSMS.Checked = True Then
            mainAppSendingName = txtname.Text.Trim
            mainAppSendingMob = txtPrimaryContactNumber.Text.Trim
            mainAppSendingDate = DtDate.Value.ToString("dd-MMM-yyyy")
            mainAppSendingTime = tmTime.Value.ToString("hh:mm tt")
            BWSMS.RunWorkerAsync()
        End If
        ' ReArrange resets the booking fields and button text; the lines after it also clear the
        ' patient fields and photo.
        ReArrange()
        loader("AllPatList...")
        AppChartLoader()
        lblPID.Text = "New Patient"
        ' Sets the time to the current hour and minute with seconds at zero.
        tmTime.Value = Today.Add(New TimeSpan(Now.Hour, Now.Minute, 0))
        txtDur.Text = ""
        cmbTrt.Text = ""
        txtname.Text = ""
        cmbPGroup.Text = ""
        txtage.Text = ""
        cmbsex.Text = ""
        txtPrimaryContactNumber.Text = ""
        txtph.Text = ""
        txtadd.Text = ""
        cmbsex.SelectedIndex = -1
        PicClick = 0
        picPat.Image = My.Resources.DefaultPic
    End Sub
    ''' <summary>
    ''' Returns 1 to refuse the booking and 0 to allow it. Three checks share one connection and
    ''' command, and each later check runs only while the result is still 0. A blocked period
    ''' refuses outright. An overlap or a reached limit asks the user, and Yes lets the booking
    ''' through.
    ''' </summary>
    Public Function AppOverLap() As Integer
        Dim AppOverLapCheck As Integer = 0
        Dim AppConS As New SqlConnection With {.ConnectionString = "Server=(" + ServerName + ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"}
        AppConS.Open()
        Dim AppLeaveComS As SqlCommand = AppConS.CreateCommand
        ' A block matches if it contains the start time, lies inside start..end, or contains the
        ' end time. Example: start 10:00 with 30 minutes gives an end of 10:30, so a block from
        ' 10:15 to 10:45 matches the third clause (FromTime < 10:30 and TillTime >= 10:30). Val
        ' gives 0 for a blank duration, so end then equals start.
        AppLeaveComS.CommandText = "SELECT CASE WHEN Reason='' THEN 'Unknown' ELSE Reason END AS Reason, AppDate, FromTime, TillTime FROM BLOCKAPP WHERE AppDate='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
            & "' AND ((FromTime<='" & Me.DtDate.Value.ToString("dd MMMM yyyy") & " " & Me.tmTime.Value.ToString("hh:mm:ss tt") & "' AND TillTime>'" & DtDate.Value.ToString("dd MMMM yyyy") & " " & Me.tmTime.Value.ToString("hh:mm:ss tt") & "') OR (FromTime>='" _
             & Me.DtDate.Value.ToString("dd MMMM yyyy") & " " & tmTime.Value.ToString("hh:mm:ss tt") & "' AND TillTime<='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
            & " " & Me.tmTime.Value.AddMinutes(Val(Me.txtDur.Text.Trim)).ToString("hh:mm:ss tt") & "') OR (FromTime<'" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
            & " " & Me.tmTime.Value.AddMinutes(Val(Me.txtDur.Text.Trim)).ToString("hh:mm:ss tt") & "' AND TillTime>='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
            & " " & Me.tmTime.Value.AddMinutes(Val(Me.txtDur.Text.Trim)).ToString("hh:mm:ss tt") & "'))"
        Dim AppLReader As SqlDataReader = AppLeaveComS.ExecuteReader
        ' Only the first matching block is reported.
        If AppLReader.Read = True Then
            ' A block from 12:00 AM to 11:59 PM is shown as a whole-day denial, without times.
            If Date.Parse(AppLReader.Item("FromTime")).ToString("hh:mm tt") = "12:00 AM" And Date.Parse(AppLReader.Item("TillTime")).ToString("hh:mm tt") = "11:59 PM" Then
                MsgBox("Appointment is denied on " + Date.Parse(AppLReader.Item("AppDate")).ToString("dd-MMM-yyyy") + "." + vbCrLf + "Reason : " & AppLReader.Item("Reason") & ".", MsgBoxStyle.Information, "Appointment Denied")
            Else
                MsgBox("Appointment is denied between " + Date.Parse(AppLReader.Item("FromTime")).ToString("hh:mm tt") + " and " + Date.Parse(AppLReader.Item("TillTime")).ToString("hh:mm tt") + " on " + Date.Parse(AppLReader.Item("AppDate")).ToString("dd-MMM-yyyy") + "." + vbCrLf + "Reason : " & AppLReader.Item("Reason") & ".", MsgBoxStyle.Information, "Appointment Denied")
            End If
            AppOverLapCheck = 1
        End If
        AppLReader.Close()
        If AppOverLapCheck = 0 Then
            ' The overlap check is skipped when no duration is entered.
            If Me.txtDur.Text.Trim <> "" Then
                ' Uses the same three clauses, with each stored booking's end computed as AppTime
                ' plus Dur minutes. Example: a booking at 10:00 for 20 minutes ends at 10:20, and
                ' a new one at 10:10 matches the first clause because 10:00 <= 10:10 and 10:20 >
                ' 10:10. Bookings with Dur 0 never count, and the Patient join supplies the name
                ' for the message.
                AppLeaveComS.CommandText = "SELECT CASE WHEN A.Treatment='' THEN 'some treatment' ELSE A.Treatment END AS Treatment, A.AppTime AS AppTime, A.Dur AS Dur, P.Name AS Name FROM APPOINTMENT A, Patient P WHERE P.PatientID LIKE A.PatientID AND A.AppDate='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
                 & "' AND ((A.AppTime<='" & Me.DtDate.Value.ToString("dd MMMM yyyy") & " " & Me.tmTime.Value.ToString("hh:mm:ss tt") & "' AND DATEADD(Minute,A.Dur,A.AppTime)>'" & DtDate.Value.ToString("dd MMMM yyyy") & " " & Me.tmTime.Value.ToString("hh:mm:ss tt") & "') OR (A.AppTime>='" _
                 & Me.DtDate.Value.ToString("dd MMMM yyyy") & " " & tmTime.Value.ToString("hh:mm:ss tt") & "' AND DATEADD(Minute,A.Dur,A.AppTime)<='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
                 & " " & Me.tmTime.Value.AddMinutes(Me.txtDur.Text.Trim).ToString("hh:mm:ss tt") & "') OR (A.AppTime<'" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
                 & " " & Me.tmTime.Value.AddMinutes(Me.txtDur.Text.Trim).ToString("hh:mm:ss tt") & "' AND DATEADD(Minute,A.Dur,AppTime)>='" & Me.DtDate.Value.ToString("dd MMMM yyyy") _
                 & " " & Me.tmTime.Value.AddMinutes(Me.txtDur.Text.Trim).ToString("hh:mm:ss tt") & "')) AND A.Dur<>0 AND NOT (A.AppDate=@EditDate AND A.ID=@EditID)"
                ' Save Edit leaves out the booking being edited (Idu on appDltDate). Appoint leaves out
                ' none, as IDs start at 1.
                AppLeaveComS.Parameters.AddWithValue("@EditDate", appDltDate.ToString("dd MMMM yyyy"))
                AppLeaveComS.Parameters.AddWithValue("@EditID", If(cmdAppAdd.Text = "Appoint", 0, Idu))
                AppLReader = AppLeaveComS.ExecuteReader
                If AppLReader.Read = True Then
                    ' Only the first overlapping booking is shown; Yes keeps the result at 0.
                    If MsgBox("The current appointment will overlap your appointment with " & AppLReader.Item("Name") & " for " & AppLReader.Item("Treatment") & " at " & Date.Parse(AppLReader.Item("AppTime")).ToString("hh:mm tt") & " till " & Date.Parse(AppLReader.Item("AppTime")).AddMinutes(AppLReader.Item("Dur")).ToString("hh:mm tt") & "." & vbCrLf & "Are you sure want to continue?", MsgBoxStyle.YesNo, "Appointment Overlap") = MsgBoxResult.Yes Then
                        AppOverLapCheck = 0
                    Else
                        AppOverLapCheck = 1
                    End If
                End If
                AppLReader.Close()
            End If
        End If
        If AppOverLapCheck = 0 Then
            ' For each limited treatment (Limit >= 0) whose name appears inside the chosen
            ' treatment text, counts that date's bookings whose treatment contains the same name.
            ' A row comes back once the count reaches the limit. Example: with Limit 3 for "RCT"
            ' and three bookings containing RCT that day, a new "RCT" booking gives count 3 >= 3
            ' and a prompt. The grouping includes A.Treatment, so counts are kept per distinct
            ' booking treatment text. A date with no bookings returns no rows.
            AppLeaveComS.CommandText = "SELECT E.Limit AS Limit, E.Treatment AS Treatment, ISNULL(Count(A.Treatment),0) AS NumTrt FROM EDITAPPTRT E, APPOINTMENT A WHERE A.AppDate='" & Me.DtDate.Value.ToString("dd MMMM yyyy") & "' AND E.Limit>=0 AND " _
                & "@Trt LIKE '%'+E.Treatment+'%' AND A.Treatment LIKE '%'+E.Treatment+'%' GROUP BY E.Limit, E.Treatment, A.Treatment HAVING ISNULL(Count(A.Treatment),0)>=E.Limit"
            ' @Trt is added only now. The block query embeds all its values in the text, and the
            ' overlap query's parameters are not used here.
            AppLeaveComS.Parameters.AddWithValue("@Trt", Me.cmbTrt.Text.Trim)
            AppLReader = AppLeaveComS.ExecuteReader
            If AppLReader.Read = True Then
                If MsgBox("Are you sure want to continue with the appointment? You already crossed your limits for " & AppLReader.Item("Treatment") & ".", MsgBoxStyle.YesNo, "Appointment Limit") = MsgBoxResult.No Then
                    AppOverLapCheck = 1
                Else
                    AppOverLapCheck = 0
                End If
            End If
            AppLReader.Close()
        End If
        Return AppOverLapCheck
    End Function
    ''' <summary>
    ''' Inserts the new patient and leaves the new ID in PatientID.
    ''' </summary>
    Private Sub PatSaver()
        Dim conPat = New SqlConnection With {.ConnectionString = "Server=(" + ServerName + ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"}
        conPat.Open()
        Dim ComPat As SqlCommand = conPat.CreateCommand
        ' New IDs are the highest ID that starts with the current year plus one. If there is none,
        ' the ID is the year followed by 000001. Example: a highest ID of Y000041 gives Y000042.
        ComPat.CommandText = "SELECT MAX(PatientID) as PTID FROM PATIENT WHERE PatientID LIKE '" & Year(Now) & "%'"
        Dim rePat As SqlDataReader = ComPat.ExecuteReader
        ComPat.Dispose()
        PatientID = CInt(Year(Now) & "000001")
        If rePat.Read Then
            If Not IsDBNull(rePat.Item("PTID")) Then
                PatientID = rePat.Item("PTID") + 1
            End If
        End If
        rePat.Close()
        ' VALUES has no column list, so the values must follow the table's column order. The ID
        ' and date of birth are placed in the text; the other values go in as parameters.
        ComPat.CommandText = "INSERT INTO PATIENT VALUES('" & PatientID & "',@Name,@Sex,@Ph,@Add,@PGroup,@Contact,'','" & dtDOB.Value.ToString("dd MMMM yyyy") & "')"
        ComPat.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        ComPat.Parameters.AddWithValue("@Sex", cmbsex.Text.Trim)
        ComPat.Parameters.AddWithValue("@Ph", txtph.Text.Trim)
        ComPat.Parameters.AddWithValue("@Add", txtadd.Text.Trim)
        ComPat.Parameters.AddWithValue("@PGroup", cmbPGroup.Text.Trim)
        ComPat.Parameters.AddWithValue("@Contact", txtPrimaryContactNumber.Text.Trim)
        ComPat.ExecuteNonQuery()
        conPat.Close()
        ' Removes any leftover photo under the application's Data\Images folder that already
        ' carries the new ID.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "/Data/Images/" & PatientID & ".jpg") Then
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath + "/Data/Images/" & PatientID & ".jpg")
        End If
    End Sub
    ''' <summary>
    ''' Replaces picPat's image with a 110 by 110 copy drawn with high-quality interpolation. The
    ''' image is stretched to that square, so its aspect ratio is not kept.
    ''' </summary>
    Private Sub ImageResizer()
        Dim srcImg As Image = picPat.Image.Clone
        Dim srcBitmap As New Bitmap(srcImg)
        Dim newBitmap As New Bitmap(110, 110)
        Using g As Graphics = Graphics.FromImage(newBitmap)
            g.InterpolationMode = Drawing2D.InterpolationMode.High
            g.DrawImage(srcBitmap, 0, 0, 110, 110)
        End Using
        picPat.Image = newBitmap
    End Sub
    ''' <summary>
    ''' Puts the search box and booking fields back to their starting state and sets the button back
    ''' to "Appoint", which ends any pending edit.
    ''' </summary>
    Private Sub ReArrange()
        txtSearch.Text = "Search..."
        lblPID.Text = "New Patient"
        tmTime.Value = Today.Add(New TimeSpan(Now.Hour, Now.Minute, 0))
        txtDur.Text = ""
        cmbTrt.Text = ""
        cmdAppAdd.Text = "Appoint"

        ' Enables the SMS and mail controls only when AllowSMS is True and SMSPerm is 1. Otherwise
        ' they keep their current state.
        If AllowSMS = True And SMSPerm = 1 Then
            cmdMail.Enabled = True
            cmdSMS.Enabled = True
            chkSMS.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' The clicked column picks the action. Any exception inside the handler is caught and
    ''' discarded.
    ''' </summary>
    Private Sub dgdoc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            With dgdoc
                j = .CurrentCell.RowIndex
                ' Editing is possible only for Pending rows. The row's patient ID, time, duration,
                ' treatment and appointment ID (cells 5 and 13 to 16) are loaded, and the button
                ' switches to Save Edit.
                If .CurrentCell.ColumnIndex = 0 Then
                    appDltDate = DtDate.Value
                    If .CurrentRow.Cells(17).Value.ToString = "Pending" Then
                        lblPID.Text = .CurrentRow.Cells(5).Value.ToString
                        tmTime.Value = Date.Parse(.CurrentRow.Cells(13).Value)
                        ' Val keeps only the leading number of the stored duration.
                        txtDur.Text = Val(.CurrentRow.Cells(14).Value.ToString)
                        cmbTrt.Text = .CurrentRow.Cells(15).Value.ToString
                        Idu = .CurrentRow.Cells(16).Value
                        cmdAppAdd.Text = "Save Edit"
                    End If
                ElseIf .CurrentCell.ColumnIndex = 1 Then 'Delete
                    Dim myad As MsgBoxResult
                    myad = MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record")
                    If myad = MsgBoxResult.Yes Then
                        appDltDate = DtDate.Value
                        Idu = .CurrentRow.Cells(16).Value
                        delete(Idu)
                        ' The row is removed from the grid directly instead of the list being
                        ' reloaded.
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                ElseIf .CurrentCell.ColumnIndex = 2 Then 'Next
                    If .CurrentRow.Cells(17).Value.ToString = "Pending" Then
                        Dim soxa As MsgBoxResult
                        soxa = MsgBox("Are you sure want to make " + .CurrentRow.Cells(6).Value.ToString + " the next patient for checkup?", MsgBoxStyle.YesNo, "Next Patient")
                        If soxa = MsgBoxResult.Yes Then
                            Idu = .CurrentRow.Cells(16).Value
                            NextInner(.CurrentRow.Cells(5).Value.ToString)
                        End If
                    End If
                ' Fills the shared checkup values (patient, appointment ID and date, with ChkNo at
                ' 0) before opening a Checkup window. Users whose ChkPerm is 0 are stopped here.
                ElseIf .CurrentCell.ColumnIndex = 3 Then
                    If ChkPerm = 0 Then
                        MsgBox("You don't have the privilege to view/handle checkup.", MsgBoxStyle.Exclamation, "No Permission")
                    Else
                        ChkRep = ""
                        ChkFrm = ""
                        PatID = .Rows(j).Cells(5).Value.ToString
                        AppUPID = Integer.Parse(.Rows(j).Cells(16).Value.ToString)
                        AppUPDate = DtDate.Value.ToString("dd MMMM yyyy")
                        ChkNo = 0
                        Dim cvc As New Checkup
                        cvc.Show()
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Two updates run in order for the shown date. The first returns any NextIn booking to
    ''' Pending, then the second marks the chosen booking (PID plus Idu), so picking a new next
    ''' patient demotes the previous one.
    ''' </summary>
    Private Sub NextInner(ByVal PID As String)
        Dim ConNext As New SqlConnection
        Dim ComNext As New SqlCommand
        ConNext.ConnectionString = "Server=(" + ServerName + ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        ConNext.Open()
        ComNext = ConNext.CreateCommand
        ComNext.CommandText = "UPDATE APPOINTMENT SET Status='Pending' WHERE Status LIKE 'NextIn' AND AppDate='" & Me.DtDate.Value.ToString("dd MMMM yyyy") & "'"
        ComNext.ExecuteNonQuery()
        ComNext.Dispose()
        ComNext.CommandText = "UPDATE APPOINTMENT SET Status='NextIn' WHERE PatientID=@PID AND AppDate='" & Me.DtDate.Value.ToString("dd MMMM yyyy") & "' AND ID=" & Me.Idu
        ComNext.Parameters.AddWithValue("@PID", PID)
        ComNext.ExecuteNonQuery()
        ComNext.Dispose()
        ConNext.Close()
        loader("AllPatList...")
    End Sub
    ''' <summary>
    ''' Enter moves focus to cmbPGroup, square brackets are refused with a beep, and a typed
    ''' apostrophe becomes a backtick, the same substitution the booking code applies.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.cmbPGroup.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    ''' <summary>
    ''' Once age is entered, the date of birth is locked, so Enter in the age box skips it.
    ''' </summary>
    Private Sub txtage_GotFocus(sender As Object, e As EventArgs) Handles txtage.GotFocus
        dtDOB.Enabled = False
    End Sub
    ''' <summary>
    ''' Allows only digits (codes 48 to 57), '.' (46) and Backspace. Enter moves focus to dtDOB if
    ''' it is still enabled, otherwise to cmbsex.
    ''' </summary>
    Private Sub txtage_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtage.KeyPress
        If e.KeyChar = Chr(13) Then
            If dtDOB.Enabled = True Then
                dtDOB.Focus()
            Else
                cmbsex.Focus()
            End If
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
End Class
