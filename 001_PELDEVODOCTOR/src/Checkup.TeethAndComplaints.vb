' Lets a tooth-chart grid write into the entry box of whichever checkup tab is selected, and keeps
' a list of chief complaints that is saved with the case header in one SQL Server transaction. It
' also reloads an earlier prescription into the prescription grid and drives a webcam through
' AForge for patient or checkup pictures. The selected tab of tbCheckup, and of TabTrtIn on the
' treatment tab, decides which box a grid click or the Enter key targets. CaseNumber is shared
' state: when it is empty, ComplaintSaver creates a new case and keeps the new number for later
' saves. CamUse must be set before grpCam is shown, because it decides whether frames go to the
' patient picture or the checkup picture.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports AForge
Imports AForge.Video.DirectShow
Imports AForge.Video


Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A clicked cell value other than "" or "←" is appended to the active tab's box after ", ". If
    ''' the box is empty or still shows its placeholder, the value replaces it. "←" works as a
    ''' backspace on that same box.
    ''' </summary>
    Private Sub dgTeeth_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTeeth.CellContentClick
        Dim TempTrt As String = dgTeeth.CurrentCell.Value.ToString()
        If TempTrt <> "" And TempTrt <> "←" Then
            If tbCheckup.SelectedTab.Name = TabComplaint.Name Then
                If cmbComplaint.Text.Trim <> "Chief Complaint" And cmbComplaint.Text.Trim <> "" Then
                    ' The append happens only while the trimmed text is at most 46 characters, so
                    ' each box stays short. For example, "Pain" plus a click on "21" gives "Pain,
                    ' 21", while a box of 47 characters ignores the click.
                    If Len(cmbComplaint.Text.Trim) <= 46 Then cmbComplaint.Text = cmbComplaint.Text.Trim & ", " & TempTrt
                Else
                    cmbComplaint.Text = TempTrt
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabObs.Name Then
                If cmbObsReg.Text.Trim <> Obs1 And cmbObsReg.Text.Trim <> "" Then
                    If Len(cmbObsReg.Text.Trim) <= 46 Then cmbObsReg.Text = cmbObsReg.Text.Trim & ", " & TempTrt
                Else
                    cmbObsReg.Text = TempTrt
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabDia.Name Then
                If cmbDiaReg.Text.Trim <> Dia1 And cmbDiaReg.Text.Trim <> "" Then
                    If Len(cmbDiaReg.Text.Trim) <= 46 Then cmbDiaReg.Text = cmbDiaReg.Text.Trim & ", " & TempTrt
                Else
                    cmbDiaReg.Text = TempTrt
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabInvest.Name Then
                If cmbInvest.Text.Trim <> "Investigation" And cmbInvest.Text.Trim <> "" Then
                    If Len(cmbInvest.Text.Trim) <= 46 Then cmbInvest.Text = cmbInvest.Text.Trim & ", " & TempTrt
                Else
                    cmbInvest.Text = TempTrt
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                ' The treatment tab has inner tabs, and only the plan and done tabs take values.
                ' Any other inner tab leaves the click unused.
                If TabTrtIn.SelectedTab.Name = TabTrtPlan.Name Then
                    If cmbTrtPlan.Text.Trim <> "Treatment Plan" And cmbTrtPlan.Text.Trim <> "" Then
                        If Len(cmbTrtPlan.Text.Trim) <= 46 Then cmbTrtPlan.Text = cmbTrtPlan.Text.Trim & ", " & TempTrt
                    Else
                        cmbTrtPlan.Text = TempTrt
                    End If
                ElseIf TabTrtIn.SelectedTab.Name = TabTrtDone.Name Then
                    If cmbTrtDone.Text.Trim <> "Treatment Done" And cmbTrtDone.Text.Trim <> "" Then
                        If Len(cmbTrtDone.Text.Trim) <= 46 Then cmbTrtDone.Text = cmbTrtDone.Text.Trim & ", " & TempTrt
                    Else
                        cmbTrtDone.Text = TempTrt
                    End If
                End If

            End If
        ElseIf TempTrt = "←" Then
            If tbCheckup.SelectedTab.Name = TabComplaint.Name Then
                If cmbComplaint.Text.Trim <> "Chief Complaint" Then
                    ' Removing 4 characters drops ", " plus a two-character value, so "Pain, 21"
                    ' becomes "Pain". Text of 2 or 3 characters loses 2, so "21" becomes "", and
                    ' shorter text is left alone. The placeholder check keeps the hint text from
                    ' being cut.
                    If Len(cmbComplaint.Text.Trim) >= 4 Then cmbComplaint.Text = Microsoft.VisualBasic.Left(cmbComplaint.Text.Trim, Len(cmbComplaint.Text.Trim) - 4) Else If Len(cmbComplaint.Text.Trim) >= 2 Then cmbComplaint.Text = Microsoft.VisualBasic.Left(cmbComplaint.Text.Trim, Len(cmbComplaint.Text.Trim) - 2)
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabObs.Name Then
                If cmbObsReg.Text.Trim <> Obs1 Then
                    If Len(cmbObsReg.Text.Trim) >= 4 Then cmbObsReg.Text = Microsoft.VisualBasic.Left(cmbObsReg.Text.Trim, Len(cmbObsReg.Text.Trim) - 4) Else If Len(cmbObsReg.Text.Trim) >= 2 Then cmbObsReg.Text = Microsoft.VisualBasic.Left(cmbObsReg.Text.Trim, Len(cmbObsReg.Text.Trim) - 2)
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabDia.Name Then
                If cmbDiaReg.Text.Trim <> Dia1 Then
                    If Len(cmbDiaReg.Text.Trim) >= 4 Then cmbDiaReg.Text = Microsoft.VisualBasic.Left(cmbDiaReg.Text.Trim, Len(cmbDiaReg.Text.Trim) - 4) Else If Len(cmbDiaReg.Text.Trim) >= 2 Then cmbDiaReg.Text = Microsoft.VisualBasic.Left(cmbDiaReg.Text.Trim, Len(cmbDiaReg.Text.Trim) - 2)
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabInvest.Name Then
                If cmbInvest.Text.Trim <> "Investigation" Then
                    If Len(cmbInvest.Text.Trim) >= 4 Then cmbInvest.Text = Microsoft.VisualBasic.Left(cmbInvest.Text.Trim, Len(cmbInvest.Text.Trim) - 4) Else If Len(cmbInvest.Text.Trim) >= 2 Then cmbInvest.Text = Microsoft.VisualBasic.Left(cmbInvest.Text.Trim, Len(cmbInvest.Text.Trim) - 2)
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                If TabTrtIn.SelectedTab.Name = TabTrtPlan.Name Then
                    If cmbTrtPlan.Text.Trim <> "Treatment Plan" Then
                        If Len(cmbTrtPlan.Text.Trim) >= 4 Then cmbTrtPlan.Text = Microsoft.VisualBasic.Left(cmbTrtPlan.Text.Trim, Len(cmbTrtPlan.Text.Trim) - 4) Else If Len(cmbTrtPlan.Text.Trim) >= 2 Then cmbTrtPlan.Text = Microsoft.VisualBasic.Left(cmbTrtPlan.Text.Trim, Len(cmbTrtPlan.Text.Trim) - 2)
                    End If
                ElseIf TabTrtIn.SelectedTab.Name = TabTrtDone.Name Then
                    If cmbTrtDone.Text.Trim <> "Treatment Done" Then
                        If Len(cmbTrtDone.Text.Trim) >= 4 Then cmbTrtDone.Text = Microsoft.VisualBasic.Left(cmbTrtDone.Text.Trim, Len(cmbTrtDone.Text.Trim) - 4) Else If Len(cmbTrtDone.Text.Trim) >= 2 Then cmbTrtDone.Text = Microsoft.VisualBasic.Left(cmbTrtDone.Text.Trim, Len(cmbTrtDone.Text.Trim) - 2)
                    End If
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus from the grid to the active tab's own input. For observation and diagnosis
    ''' this is the value box, not the Reg box the grid writes to, and for investigation it is the
    ''' note box. Marking the key handled keeps it from being processed further, and other keys pass
    ''' through untouched.
    ''' </summary>
    Private Sub dgTeeth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgTeeth.KeyPress
        If e.KeyChar = vbCr Then
            If tbCheckup.SelectedTab.Name = TabComplaint.Name Then
                cmbComplaint.Focus()
            ElseIf tbCheckup.SelectedTab.Name = TabObs.Name Then
                cmbObsValue.Focus()
            ElseIf tbCheckup.SelectedTab.Name = TabInvest.Name Then
                txtInvestNote.Focus()
            ElseIf tbCheckup.SelectedTab.Name = TabDia.Name Then
                cmbDiaValue.Focus()
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                If TabTrtIn.SelectedTab.Name = TabTrtPlan.Name Then
                    cmbTrtPlan.Focus()
                ElseIf TabTrtIn.SelectedTab.Name = TabTrtDone.Name Then
                    cmbTrtDone.Focus()
                End If

            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Saves first, then hands the patient id to Main before closing this form. It then resets
    ''' Main's search text, focuses Main.DtDate and sends F4 to the focused control. The Enabled
    ''' check means nothing runs when the button is disabled, for example if this handler is called
    ''' directly.
    ''' </summary>
    Private Sub cmdApp_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveApp.Click
        If cmdSaveApp.Enabled = True Then
            Call cmdSave_Click(sender, e)

            Main.lblPID.Text = lblpid.Text.Trim
            Me.Close()
            Main.txtSearch.Text = "Search..."
            Main.DtDate.Focus()
            SendKeys.Send("{F4}")
        End If

    End Sub

    ''' <summary>
    ''' Column 0 holds the "Delete" label added by cmdComplaintAdd_Click. After a Yes confirmation
    ''' that row is removed from the grid only. The database changes at the next save, because
    ''' ComplaintSaver rewrites all complaints for the case. Any exception raised here is ignored.
    ''' </summary>
    Private Sub dgComplaint_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgComplaint.CellContentClick
        Try
            With dgComplaint
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then .Rows.RemoveAt(j)


                End If
            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each entry becomes a row with "Delete" in column 0 and the complaint in column 1, and
    ''' duplicates are allowed. The box is then reset to its placeholder and refocused, where
    ''' GotFocus clears it for the next entry.
    ''' </summary>
    Private Sub cmdComplaintAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComplaintAdd.Click
        If cmbComplaint.Text.Trim <> "Chief Complaint" And cmbComplaint.Text.Trim <> "" Then
            Dim tempcncat As String = cmbComplaint.Text.Trim.Replace("'", "`")
            dgComplaint.Rows.Add("Delete", cmbComplaint.Text.Trim)

            cmbComplaint.Text = "Chief Complaint"
            cmbComplaint.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This handler works with TextChanged and LostFocus as a placeholder scheme: focus clears the
    ''' hint, leaving an empty box restores it, and Add stays disabled while the box shows the hint
    ''' or is empty.
    ''' </summary>
    Private Sub cmbComplaint_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComplaint.GotFocus
        If cmbComplaint.Text.Trim = "Chief Complaint" Then
            cmbComplaint.Text = ""
        End If
    End Sub

    Private Sub cmbComplaint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComplaint.TextChanged
        If cmbComplaint.Text.Trim = "Chief Complaint" Or cmbComplaint.Text.Trim = "" Then
            cmdComplaintAdd.Enabled = False
        Else
            cmdComplaintAdd.Enabled = True
        End If
    End Sub
    Private Sub cmbComplaint_LostFocus(sender As System.Object, e As System.EventArgs) Handles cmbComplaint.LostFocus
        If cmbComplaint.Text.Trim = "" Then cmbComplaint.Text = "Chief Complaint"
    End Sub
    ''' <summary>
    ''' Enter adds the complaint. Typed square brackets are refused with a beep, and a typed
    ''' apostrophe is turned into a backtick. Only keystrokes pass through here, so pasted text is
    ''' not filtered.
    ''' </summary>
    Private Sub cmbComplaint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbComplaint.KeyPress
        If e.KeyChar = vbCr Then
            cmdComplaintAdd_Click(sender, e)
            e.Handled = True
        Else
            If CStr(e.KeyChar) = "[" Or CStr(e.KeyChar) = "]" Then
                e.Handled = True
                Beep()
            ElseIf CStr(e.KeyChar) = "'" Then
                e.KeyChar = Convert.ToChar("`")
            End If
        End If
    End Sub

    Private Sub cmbReview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReview.SelectedIndexChanged

    End Sub

    Private Sub cmbComplaint_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbComplaint.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' If ComplaintSaver throws, the rethrown SqlException skips the reload and the success
    ''' message.
    ''' </summary>
    Private Sub cmdComplaintSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComplaintSave.Click
        ComplaintSaver()
        CaseLoader()
        MsgBox("Chief Complaints updated successfully.", MsgBoxStyle.Information, "Updated")
    End Sub

    ''' <summary>
    ''' Runs one transaction that deletes the case's complaints, creates or updates the BASECASE
    ''' row, and inserts one complaint row per grid row. Either all of these apply or none do. The
    ''' connection is opened here and closed on both the commit and the rollback path.
    ''' </summary>
    Private Sub ComplaintSaver()

        Dim DBLog As New SqlConnection
        DBLog.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        DBLog.Open()

        Dim comLog As SqlCommand
        ' Every command below reuses comLog with this transaction, so the delete, the case row and
        ' the inserts commit or roll back together.
        Dim tx As SqlTransaction = DBLog.BeginTransaction()
        comLog = DBLog.CreateCommand()
        comLog.Transaction = tx
        comLog.CommandText = "DELETE FROM CHIEFCOMPLAINT WHERE CaseNumber LIKE @CaseNumber"
        ' If(...) turns a Nothing CaseNumber into "", so a case that has no number yet matches no
        ' complaint rows.
        comLog.Parameters.AddWithValue("@CaseNumber", If(CaseNumber, ""))
        comLog.ExecuteNonQuery()
        comLog.Dispose()

        Dim rsLog As SqlDataReader
        Dim rsLen As Integer
        ' A case number made below goes back with the rollback, as its BASECASE row does.
        Dim OldCaseNumber As String = CaseNumber
        Try
            ' An empty CaseNumber means no case exists yet, so a new number is made from the
            ' current year plus a six-digit counter.
            If CaseNumber = "" Then
                comLog.Parameters.Clear()
                ' MAX always returns one row, with NULL when no case for this year exists. In that
                ' case the counter stays "000001".
                comLog.CommandText = "SELECT MAX(CaseNumber) AS CaseNumber FROM BASECASE WHERE CaseNumber LIKE '" & Year(Now).ToString & "%' ORDER BY CaseNumber DESC"
                rsLog = comLog.ExecuteReader
                comLog.Dispose()
                CaseNumber = "000001"
                If rsLog.Read Then
                    If Not IsDBNull(rsLog("CaseNumber")) Then
                        ' The last six digits of the highest number are raised by one and
                        ' left-padded with zeros until they are six long. For example, a highest
                        ' counter of "000123" gives "124", which is padded to "000124".
                        CaseNumber = (Long.Parse(Microsoft.VisualBasic.Right(rsLog("CaseNumber").ToString, 6)) + 1).ToString
                        rsLen = Microsoft.VisualBasic.Len(CaseNumber)
                        Do Until rsLen > 5
                            CaseNumber = "0" & CaseNumber
                            rsLen = rsLen + 1
                        Loop
                    End If
                End If
                ' The reader must be closed before the next command can run on this connection.
                rsLog.Close()
                ' The four-digit year is put in front, making the ten-character number that the
                ' LIKE query above searches by year.
                CaseNumber = Year(Now).ToString & CaseNumber
                comLog.Parameters.Clear()
                ' VALUES without a column list fills BASECASE in table column order, so the
                ' parameter order must match the table.
                comLog.CommandText = "INSERT INTO BASECASE VALUES(@CaseNumber, @PID, @CaseTopic, @RefBy, @TrtDoctor)"
                comLog.Parameters.AddWithValue("@CaseNumber", CaseNumber)
                comLog.Parameters.AddWithValue("@PID", lblpid.Text.Trim)
                comLog.Parameters.AddWithValue("@CaseTopic", cmbCaseTopic.Text.Trim)
                comLog.Parameters.AddWithValue("@RefBy", cmbRef.Text.Trim)
                comLog.Parameters.AddWithValue("@TrtDoctor", TxtTrtDoctor.Text.Trim)
                comLog.ExecuteNonQuery()
                comLog.Dispose()
            Else
                comLog.Parameters.Clear()
                ' An existing case only has its topic, referrer and doctor refreshed from the
                ' form. Its number and patient id stay as they are.
                comLog.CommandText = "UPDATE BASECASE SET CaseTopic=@CaseTopic, RefBy=@RefBy, TrtDoctor=@TrtDoctor" _
                    & " WHERE CaseNumber LIKE @CaseNumber"
                comLog.Parameters.AddWithValue("@CaseTopic", cmbCaseTopic.Text.Trim)
                comLog.Parameters.AddWithValue("@RefBy", cmbRef.Text.Trim)
                comLog.Parameters.AddWithValue("@TrtDoctor", TxtTrtDoctor.Text.Trim)
                comLog.Parameters.AddWithValue("@CaseNumber", CaseNumber)
                comLog.ExecuteNonQuery()
                comLog.Dispose()
            End If

            ' The complaint text is read from column 1 of each grid row. An empty grid leaves the
            ' case with no complaints, since the delete above already ran.
            For i = 0 To dgComplaint.Rows.Count - 1
                comLog.Parameters.Clear()
                comLog.CommandText = "INSERT INTO CHIEFCOMPLAINT VALUES(@Complaint, @CaseNumber)"
                comLog.Parameters.AddWithValue("@Complaint", dgComplaint.Rows(i).Cells(1).Value.ToString)
                comLog.Parameters.AddWithValue("@CaseNumber", CaseNumber)
                comLog.ExecuteNonQuery()
                comLog.Dispose()
            Next
            tx.Commit()

        Catch ex As SqlException
            ' Only SqlException is handled here. The work is rolled back, the connection is
            ' closed, and any case number made in this call is dropped before the exception is
            ' passed on to the caller.
            tx.Rollback()
            DBLog.Close()
            CaseNumber = OldCaseNumber
            Throw
        End Try
        DBLog.Close()

    End Sub

    Private Sub cmbInvest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvest.SelectedIndexChanged

    End Sub

    Private Sub cmbDiaReg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaReg.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' CamUse is set to 0 (patient photo mode) before grpCam is shown, because
    ''' grpCam_VisibleChanged reads it to set up the picture boxes and buttons.
    ''' </summary>
    Private Sub picPat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPat.Click
        CamUse = 0
        lblCam.Text = "WEB CAM USE"
        imgChkPic.Visible = False
        imgPatPic.Visible = True
        grpCam.Visible = True
    End Sub
    ''' <summary>
    ''' A click in column 0 loads the prescription whose checkup number is in column 2 into
    ''' dgPrescribe, then switches to the new-prescription tab. Any exception raised here is
    ''' ignored.
    ''' </summary>
    Private Sub dgOldPresc_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgOldPresc.CellContentClick
        Try
            If dgOldPresc.CurrentCell.ColumnIndex = 0 Then
                Call DisplayPresc(dgOldPresc.CurrentRow.Cells(2).Value.ToString())
                TabPrescIn.SelectTab(TabNewPresc)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces dgPrescribe's rows with the saved medicines for the given checkup number, showing
    ''' quantity and rate to two decimals. The grid is made editable only when rows were found;
    ''' otherwise its ReadOnly setting is left as it was.
    ''' </summary>
    Private Sub DisplayPresc(ByVal att As String)
        Dim DBLog As New SqlConnection
        Dim comLog As SqlCommand
        Dim rsLog As SqlDataReader
        Dim Total As Double = 0
        DBLog.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        DBLog.Open()
        comLog = DBLog.CreateCommand()
        comLog.CommandText = "SELECT * FROM PRESCRIPTION WHERE CheckupNumber LIKE @CheckupNumber"
        comLog.Parameters.AddWithValue("@CheckupNumber", att)
        rsLog = comLog.ExecuteReader
        comLog.Dispose()
        dgPrescribe.Rows.Clear()
        If rsLog.HasRows Then
            dgPrescribe.ReadOnly = False
        End If
        Do While rsLog.Read()
            dgPrescribe.Rows.Add("Delete", rsLog("Medicine").ToString(), rsLog("Period").ToString, FormatNumber(rsLog("Qty"), 2), FormatNumber(rsLog("Rate"), 2))
            Total = Total + rsLog("Rate")
        Loop
        rsLog.Close()
        DBLog.Close()
    End Sub
    Private Sub grpCam_Enter(sender As System.Object, e As System.EventArgs) Handles grpCam.Enter

    End Sub

    ''' <summary>
    ''' Each time the group is shown, a new VideoCaptureDevice is created and the device list is
    ''' rebuilt. In patient mode the default picture is shown with browse and capture available. In
    ''' checkup mode the picture is cleared and both are unavailable. With no camera found, start
    ''' and capture are disabled; hiding the group does nothing here.
    ''' </summary>
    Private Sub grpCam_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles grpCam.VisibleChanged
        If grpCam.Visible = True Then
            cmdStart.Text = "Start"
            FinalFrame = New VideoCaptureDevice
            If CamUse = 0 Then
                imgPatPic.Image = My.Resources.DefaultPic
                cmdBrowse.Visible = True
                cmdCamCapture.Enabled = True
            Else
                imgChkPic.Image = Nothing
                cmdBrowse.Visible = False
                cmdCamCapture.Enabled = False
            End If

            ' FilterInfoCollection lists the DirectShow video input devices, and the first one is
            ' preselected when any exist.
            CaptureDevice = New FilterInfoCollection(FilterCategory.VideoInputDevice)
            cmbCams.Items.Clear()
            For Each Device As FilterInfo In CaptureDevice
                cmbCams.Items.Add(Device.Name)
            Next

            If cmbCams.Items.Count > 0 Then cmbCams.SelectedIndex = 0

            If cmbCams.Items.Count = 0 Then
                cmdStart.Enabled = False
                cmdCamCapture.Enabled = False
            End If

        End If
    End Sub

    Private Sub FinalFrame_NewFrame(ByVal sender As System.Object, ByVal EventArgs As AForge.Video.NewFrameEventArgs) Handles FinalFrame.NewFrame
        ' The camera's thread waits while the screen's thread swaps the picture, so no frame is
        ' disposed while it is being painted, and the event's frame stays valid meanwhile.
        If InvokeRequired Then
            Invoke(Sub() FinalFrame_NewFrame(sender, EventArgs))
            Exit Sub
        End If
        ' Each frame is cloned so the picture box owns its own bitmap. The previous image is
        ' disposed only after it has been replaced, so the box never shows a disposed bitmap.
        Dim OldImage As Image
        If CamUse = 0 Then
            OldImage = imgPatPic.Image
            imgPatPic.Image = DirectCast(EventArgs.Frame.Clone(), Bitmap)
        Else
            OldImage = imgChkPic.Image
            imgChkPic.Image = DirectCast(EventArgs.Frame.Clone(), Bitmap)
        End If
        If OldImage IsNot Nothing Then OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' In patient mode the live picture is copied into picPat and PicClick is set to 1. In checkup
    ''' mode it is saved as a JPEG under DataLocation\Reports, named from the time to the second,
    ''' and its path is kept in RepLink. A second capture within the same second replaces that file.
    ''' Both modes then ask the camera to stop and hide the group.
    ''' </summary>
    Private Sub cmdCams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCamCapture.Click
        If CamUse = 0 Then
            picPat.Image = imgPatPic.Image.Clone()
            PicClick = 1
        Else
            RepLink = DataLocation & "\Reports\" & Now.ToString("ddMMyyyyHHmmss") & ".jpg"

            Using ms As New MemoryStream()
                Using f As New FileStream(RepLink, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite, 8, FileOptions.None)
                    ' The image is copied into a new Bitmap and encoded into memory first, so the
                    ' file receives the complete JPEG bytes in one write.
                    Dim bm As New Bitmap(imgChkPic.Image)
                    bm.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Dim bytes As Byte() = ms.ToArray()
                    f.Write(bytes, 0, bytes.Length)
                End Using
            End Using
        End If
        FinalFrame.SignalToStop()
        grpCam.Visible = False
        cmdCamCapture.Enabled = False
    End Sub

End Class
