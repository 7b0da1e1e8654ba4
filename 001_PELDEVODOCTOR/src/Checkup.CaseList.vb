' Handles part of a checkup form: field-by-field keyboard entry for patient details, pregnancy
' date sums, the case list, the allergy list and opening the medical certificate form. Choosing a
' case row either deletes the case through CaseDeleter or loads it through CheckupDisplayer. Both
' write the shared CaseNumber field, and CaseDeleter reloads the display after it deletes. Each
' database routine opens its own SQL Server connection to the DOCTORSTORAGE database and closes it
' before returning. Form-level flags such as updt and CamUse decide which buttons are enabled and
' where a picked image goes.
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports MySql.Data.MySqlClient
Imports AForge.Video
Imports AForge.Video.DirectShow

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables the add button when at least one of the four treatment boxes holds non-blank trimmed
    ''' text that differs from its stored TrtData value. For example, " abc " in box 2 against a
    ''' stored "xyz" enables it. Only typing in box 4 triggers this check.
    ''' </summary>
    Private Sub TxttrtData4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxttrtData4.TextChanged
        If (TxttrtData1.Text.Trim <> TrtData1 And TxttrtData1.Text.Trim <> "") Or (TxttrtData2.Text.Trim <> TrtData2 And TxttrtData2.Text.Trim <> "") Or (TxttrtData3.Text.Trim <> TrtData3 And TxttrtData3.Text.Trim <> "") Or (TxttrtData4.Text.Trim <> TrtData4 And TxttrtData4.Text.Trim <> "") Then
            cmdTrtDataAdd.Enabled = True
        Else
            cmdTrtDataAdd.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Setting CamUse to 1 stops cmdBrowse_Click from loading a chosen file into picPat.
    ''' </summary>
    Private Sub cmdCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCam.Click
        CamUse = 1
        lblCam.Text = "CAMERA USE"
        imgChkPic.Visible = True
        imgPatPic.Visible = False
        grpCam.Visible = True
    End Sub

    ''' <summary>
    ''' Column 0 is the delete column. Only the grid row is removed; nothing is written to the
    ''' database here, and any exception is discarded.
    ''' </summary>
    Private Sub dgTrtData_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtData.CellContentClick
        Try
            With dgTrtData
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = vbYes Then
                        .Rows.RemoveAt(j)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbTrtDone_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrtDone.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The patient ID is copied to Main before this form closes. Sending F4 to the focused date
    ''' picker drops down its calendar.
    ''' </summary>
    Private Sub CmdAppoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAppoint.Click
        Main.lblPID.Text = lblpid.Text.Trim
        Me.Close()
        Main.txtSearch.Text = "Search..."
        Main.DtDate.Focus()
        SendKeys.Send("{F4}")
    End Sub

    ''' <summary>
    ''' updt = 0 means a new checkup, so the delete, invoice and certificate buttons stay disabled.
    ''' Any other value means a saved checkup is shown. CheckupDisplayer with Reload 0 sets updt to
    ''' 0 and calls this.
    ''' </summary>
    Private Sub ColourChanger()
        If updt = 0 Then
            lblStatus.Text = "You are making a new checkup"
            lblStatus.BackColor = Color.NavajoWhite
            cmdDelete.Enabled = False
            cmdPrintInvoice.Enabled = False
            cmdMedCerti.Enabled = False
        Else
            lblStatus.Text = "You are viewing an old checkup"
            lblStatus.BackColor = Color.LightGreen
            cmdDelete.Enabled = True
            cmdPrintInvoice.Enabled = True
            cmdMedCerti.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter moves along the entry chain txtname → cmbPGroup → txtage → dtDOB →
    ''' txtPrimaryContactNumber → txtph → txtadd. Square brackets are refused with a beep, and an
    ''' apostrophe is stored as a backtick. The handlers below follow the same pattern.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPGroup.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtage.GotFocus
        dtDOB.Enabled = False
    End Sub

    Private Sub txtage_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtage.KeyPress
        If e.KeyChar = Chr(13) Then
            dtDOB.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtph.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' As the last field in the chain, the address box has no Enter handling.
    ''' </summary>
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' The sex box joins the chain at txtPrimaryContactNumber.
    ''' </summary>
    Private Sub cmbsex_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsex.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPrimaryContactNumber.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmbPGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPGroup.KeyPress
        If e.KeyChar = Chr(13) Then
            txtage.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Only digits (codes 48–57), '.' (46) and backspace pass through. For example, 'a' (97) is
    ''' outside 48–57, is neither 46 nor backspace, and so is refused with a beep.
    ''' </summary>
    Private Sub txtPrimaryContactNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrimaryContactNumber.KeyPress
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

    ''' <summary>
    ''' The certificate form is closed first, ignoring any error, so that it reopens with fresh
    ''' values.
    ''' </summary>
    Private Sub cmdMedCerti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMedCerti.Click
        Try
            MedCerti.Close()
        Catch ex As Exception
        End Try

        With MedCerti
            .txtDocName.Text = UserName
            .txtRegNum.Text = UserRegNo
            .txtPatName.Text = txtname.Text.Trim
            .cmbsex.Text = cmbsex.Text.Trim
            .cmbTrt.Items.Clear()
            ' Dentists get treatment names from column 1 of dgTrtDone. Everyone else gets column 1
            ' and column 2 of dgDiagnosis joined by three spaces.
            If DocType = "Dentist" Then
                For ia As Integer = 0 To dgTrtDone.Rows.Count - 1
                    .cmbTrt.Items.Add(dgTrtDone.Rows(ia).Cells(1).Value.ToString)
                Next
                .lblTrtDisease.Text = "Treatment : "
            Else
                For ia As Integer = 0 To dgDiagnosis.Rows.Count - 1
                    .cmbTrt.Items.Add(dgDiagnosis.Rows(ia).Cells(1).Value.ToString & "   " & dgDiagnosis.Rows(ia).Cells(2).Value.ToString)
                Next
                .lblTrtDisease.Text = "Disease : "
            End If
            ' The default rest period starts on certiDate and ends two days later, matching the "2
            ' days" text. MedChk carries the current checkup number to the certificate form.
            .DtTrtDate.Value = certiDate
            .DtFromDate.Value = certiDate
            .DtToDate.Value = certiDate.AddDays(2)
            .txtRestDays.Text = "2 days"
            .dtToday.Value = Today
            MedChk = ChkNum
        End With
        MedCerti.Show()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Calls the three loaders in this order.
        currncy()
        PatLoad()
        LoadItems()
    End Sub

    Private Sub dtLMP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtLMP.KeyPress
        ' Enter moves from the LMP picker to the EDD picker.
        If e.KeyChar = Chr(13) Then
            dtEDD.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtLMP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtLMP.ValueChanged
        ' EDD is LMP plus nine months plus seven days. AddMonths clamps to the end of the month,
        ' so an LMP on 31 May lands on the last day of February before the seven days are added.
        dtEDD.Value = dtLMP.Value.AddMonths(9).AddDays(7)
    End Sub

    Private Sub cmdEDDCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEDDCalculate.Click
        ' Each call appends two new rows and never checks for rows already there. Enter in dtEDD
        ' also calls this handler.
        dgComplaint.Rows.Add("Delete", "LMP : " & dtLMP.Value.ToString("dd MMMM yyyy"))
        dgComplaint.Rows.Add("Delete", "EDD : " & dtEDD.Value.ToString("dd MMMM yyyy"))
    End Sub

    Private Sub txtPrimaryContactNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrimaryContactNumber.TextChanged


    End Sub

    Private Sub dtEDD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtEDD.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdEDDCalculate_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub txtInvestNote_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestNote.TextChanged

    End Sub

    Private Sub cmbRef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRef.SelectedIndexChanged

    End Sub

    Private Sub cmdEGA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEGA.Click
        Dim remDays As Integer
        ' CInt rounds the day count to the nearest whole number, so 45.6 days gives 46. That makes
        ' 46 Mod 7 = 4 and 46 \ 7 = 6, written as "6 weeks, 4 days". If the checkup time is before
        ' the LMP, both parts come out negative.
        Dim GA As Integer = CInt(tmCTime.Value.Subtract(dtLMP.Value).TotalDays)
        remDays = GA Mod 7
        GA = GA \ 7
        dgObserve.Rows.Add("Delete", "E.G.A", GA & " weeks, " & remDays & " days.")
    End Sub

    Private Sub dgCaseList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCaseList.CellContentClick
        Try
            ' Column 0 deletes and column 4 opens the case. Column 1 holds the case number and
            ' column 3 holds the visit count.
            If dgCaseList.CurrentCell.ColumnIndex = 0 Then
                ' The first row can never be deleted from here.
                If dgCaseList.CurrentCell.RowIndex <> 0 Then
                    If MsgBox("The case you are about to delete has " & dgCaseList.CurrentRow.Cells(3).Value & " visits. If you continue all the checkups in this case will be deleted. Are you sure want to continue anyway?", vbYesNo, "Delete") = vbYes Then
                        CaseNumber = dgCaseList.CurrentRow.Cells(1).Value.ToString
                        CaseDeleter(CaseNumber)
                    End If

                End If
            ElseIf dgCaseList.CurrentCell.ColumnIndex = 4 Then
                CaseNumber = dgCaseList.CurrentRow.Cells(1).Value.ToString
                ' The new-checkup handler runs before the case is displayed. Reload 0 then resets
                ' the form to new-checkup mode.
                cmdNew_Click(sender, e)
                CheckupDisplayer(CaseNumber, 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CaseDeleter(ByVal CsNum As String)
        Dim SQLscon As New SqlConnection
        ' Open is outside the Try, so a failed open leaves nothing to close. Any exception reaches
        ' the caller before the message and reload run.
        SQLscon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        SQLscon.Open()
        Try
            Dim SQLscom As SqlCommand = SQLscon.CreateCommand
            ' The case number is used as a LIKE pattern. With no % or _ in it, the match is the
            ' same as equality. Only BASECASE is touched here.
            SQLscom.CommandText = "DELETE FROM BASECASE WHERE CaseNumber LIKE @CsNum"
            SQLscom.Parameters.AddWithValue("@CsNum", CsNum)
            SQLscom.ExecuteNonQuery()
            SQLscom.Dispose()
        Finally
            SQLscon.Close()
        End Try
        MsgBox("Case " & CsNum & " deleted successfully.", vbOKOnly + vbInformation, "Deleted")
        ' CaseNumber is cleared, then the list reloads and the display runs again for the cleared
        ' number.
        CaseNumber = ""
        CaseLoader()
        CheckupDisplayer(CaseNumber, 0)
    End Sub

    Private Sub CheckupDisplayer(ByVal CsNum As String, ByVal Reload As Integer)
        ' Reload 0 resets updt, button states and the tab. Any other value keeps the current mode
        ' and tab.
        If Reload = 0 Then
            updt = 0
            ColourChanger()
            tbCheckup.SelectTab(TabComplaint.Name)
        End If
        ' Defaults are set before the query, so a case with no BASECASE row shows blank fields and
        ' the current user as doctor.
        cmbCaseTopic.Text = ""
        cmbRef.Text = ""
        TxtTrtDoctor.Text = UserName
        ChkTrtDoctorAPQ.Checked = False
        Dim SQLscon As New SqlConnection
        SQLscon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        SQLscon.Open()
        ' One command and its @CsNum parameter serve all three queries. Each reader is closed
        ' before the next ExecuteReader, because the connection allows only one open reader at a
        ' time.
        Dim SQLscom As SqlCommand = SQLscon.CreateCommand
        SQLscom.CommandText = "SELECT CaseTopic, RefBy, TrtDoctor FROM BASECASE WHERE CaseNumber LIKE @CsNum"
        SQLscom.Parameters.AddWithValue("@CsNum", CsNum)
        Dim SQLsdr As SqlDataReader
        SQLsdr = SQLscom.ExecuteReader
        SQLscom.Dispose()
        If SQLsdr.Read Then
            cmbCaseTopic.Text = SQLsdr.Item("CaseTopic")
            cmbRef.Text = SQLsdr.Item("RefBy")
            TxtTrtDoctor.Text = SQLsdr.Item("TrtDoctor")
        End If
        SQLsdr.Close()
        ' Rows come newest first. Each time is parsed and reformatted, then the same checkup is
        ' added to three grids with different column orders.
        SQLscom.CommandText = "SELECT CTime, CheckupNumber FROM CHECKUP WHERE CaseNumber LIKE @CsNum ORDER BY CTime DESC"
        SQLsdr = SQLscom.ExecuteReader
        SQLscom.Dispose()
        dgDateTime.Rows.Clear()
        dgOldPresc.Rows.Clear()
        dgOldFees.Rows.Clear()
        tabCaseCheckup.SelectTab(tabCheckup.Name)
        While SQLsdr.Read
            dgDateTime.Rows.Add(Date.Parse(SQLsdr.Item("CTime").ToString).ToString("dd MMMM yyyy hh:mm:ss tt"), SQLsdr.Item("CheckupNumber").ToString, "View")
            dgOldPresc.Rows.Add("Load", Date.Parse(SQLsdr.Item("CTime").ToString).ToString("dd MMMM yyyy hh:mm:ss tt"), SQLsdr.Item("CheckupNumber").ToString)
            dgOldFees.Rows.Add("Load", Date.Parse(SQLsdr.Item("CTime").ToString).ToString("dd MMMM yyyy hh:mm:ss tt"), SQLsdr.Item("CheckupNumber").ToString)
            ' The row for the checkup currently in ChkNum is shown selected.
            If SQLsdr.Item("CheckupNumber").ToString = ChkNum Then
                dgDateTime.Rows(dgDateTime.Rows.Count - 1).Selected = True
            End If
        End While
        SQLsdr.Close()
        SQLscom.CommandText = "SELECT * FROM CHIEFCOMPLAINT WHERE CaseNumber LIKE @CsNum"
        SQLsdr = SQLscom.ExecuteReader
        SQLscom.Dispose()
        ' Stored complaints replace whatever dgComplaint held, including rows added by
        ' cmdEDDCalculate_Click.
        dgComplaint.Rows.Clear()
        While SQLsdr.Read
            dgComplaint.Rows.Add("Delete", SQLsdr.Item("Complaint").ToString)
        End While
        SQLsdr.Close()
        SQLscon.Close()
    End Sub

    Private Sub dgCaseList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgCaseList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The row is recorded when Enter goes down. The KeyPress handler below works on this
            ' stored row rather than on the current cell's row.
            j = dgCaseList.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column rules as the click handler, but reports errors in a message box instead
    ''' of discarding them.
    ''' </summary>
    Private Sub dgCaseList_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgCaseList.KeyPress
        Try
            If e.KeyChar = Chr(13) Then
                With dgCaseList
                    If dgCaseList.CurrentCell.ColumnIndex = 0 Then
                        If j <> 0 Then
                            If MsgBox("The case you are about to delete has " & dgCaseList.Rows(j).Cells(3).Value & " visits. If you continue all the checkups in this case will be deleted. Are you sure want to continue anyway?", vbYesNo, "Delete") = vbYes Then
                                CaseNumber = dgCaseList.Rows(j).Cells(1).Value.ToString
                                CaseDeleter(CaseNumber)
                            End If

                        End If
                    ElseIf dgCaseList.CurrentCell.ColumnIndex = 4 Then
                        CaseNumber = dgCaseList.Rows(j).Cells(1).Value.ToString
                        cmdNew_Click(sender, e)
                        CheckupDisplayer(CaseNumber, 0)
                        ' The current cell is put back on the stored row, in the same column.
                        .CurrentCell = .Rows(j).Cells(.CurrentCell.ColumnIndex)
                    End If
                End With

                ' Marking the key handled stops the grid from processing the Enter character
                ' itself.
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + vbCritical, "Error")
        End Try
    End Sub

    Private Sub TxtTrtDoctor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTrtDoctor.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        With OpenImg
            ' The dialog starts in the Reports folder under DataLocation.
            .InitialDirectory = DataLocation & "\Reports"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                If CamUse = 0 Then
                    ' Image.FromFile keeps the file locked until the image is disposed.
                    picPat.Image = System.Drawing.Image.FromFile(.FileName)
                    PicClick = 1
                End If
            End If
        End With
        ' Whether or not a file was chosen, the camera source is asked to stop (a request that
        ' returns without waiting) and the camera controls are hidden.
        FinalFrame.SignalToStop()
        grpCam.Visible = False
        cmdCamCapture.Enabled = False
    End Sub

    Private Sub txtage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtage.LostFocus
        dtDOB.Enabled = True
    End Sub

    ''' <summary>
    ''' txtage is disabled while dtDOB has focus, so changes driven by the date picker do not feed
    ''' back here.
    ''' </summary>
    Private Sub txtage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtage.TextChanged
        If txtage.Enabled = True Then
            ' Val reads leading digits, so "35" gives today minus 35 years and "abc" gives today.
            ' A fraction such as "35.6" is rounded when it is converted for AddYears, giving 36
            ' years back.
            dtDOB.Value = Date.Today.AddYears(Val(txtage.Text.Trim) * -1)
        End If
    End Sub

    Private Sub dtDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDOB.GotFocus
        ' Each of the age box and the DOB picker disables the other while it has focus. This stops
        ' their change handlers from updating each other in a loop.
        txtage.Enabled = False
    End Sub

    Private Sub dtDOB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtDOB.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPrimaryContactNumber.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtDOB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDOB.LostFocus
        txtage.Enabled = True
    End Sub

    Private Sub dtDOB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtDOB.ValueChanged
        If dtDOB.Enabled = True Then
            ' The age counts birthdays that have passed. A DOB of 31 December 2000 gives 0 on
            ' 1 January 2001. This only runs while dtDOB is enabled,
            ' which is not while txtage has focus.
            txtage.Text = AgeInYears(dtDOB.Value)
        End If
    End Sub

    Private Sub cmdAllergySave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllergySave.Click
        Try
            ' The success message appears only when AllergySaver returns without an exception.
            AllergySaver()
            MsgBox("Hisory of Allergy updated successfully.", vbOKOnly + MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub AllergySaver()
        Dim SQLscon As New SqlConnection
        SQLscon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        SQLscon.Open()
        ' The delete and every insert share one transaction, so the saved list becomes exactly the
        ' grid's rows. An empty grid commits with no allergies left for the patient.
        Dim SQLtran As SqlTransaction = SQLscon.BeginTransaction()
        Dim SQLscom As SqlCommand = SQLscon.CreateCommand
        SQLscom.Transaction = SQLtran
        SQLscom.CommandText = "DELETE FROM PATIENTALLERGY WHERE PatientID LIKE @PatientID"
        SQLscom.Parameters.AddWithValue("@PatientID", lblpid.Text)
        SQLscom.ExecuteNonQuery()
        SQLscom.Dispose()
        ' An SqlException stops the loop at that row and undoes the whole update, delete included.
        Try
            For ia As Integer = 0 To dgAllergy.Rows.Count - 1
                ' VALUES has no column list, so the two values fill the table's columns in the
                ' order they are declared.
                SQLscom.CommandText = "INSERT INTO PATIENTALLERGY VALUES(@PatientID, @Allergy)"
                ' The parameters are cleared first. Otherwise @PatientID from the earlier command
                ' would be added a second time.
                SQLscom.Parameters.Clear()
                SQLscom.Parameters.AddWithValue("@PatientID", lblpid.Text)
                SQLscom.Parameters.AddWithValue("@Allergy", dgAllergy.Rows(ia).Cells(1).Value.ToString)
                SQLscom.ExecuteNonQuery()
                SQLscom.Dispose()
            Next
            SQLtran.Commit()
        Catch ex As SqlException
            SQLtran.Rollback()
            Throw
        Finally
            SQLscon.Close()
        End Try
    End Sub

    Private Sub cmbAllergy_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAllergy.GotFocus
        ' "History of Allergy" is placeholder text. It is cleared on focus and restored on leave
        ' when the box is blank.
        If cmbAllergy.Text.Trim = "History of Allergy" Then
            cmbAllergy.Text = ""
        End If
    End Sub

    Private Sub cmbAllergy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAllergy.TextChanged
        ' The add button stays disabled while the box shows the placeholder or only spaces.
        If cmbAllergy.Text.Trim = "History of Allergy" Or cmbAllergy.Text.Trim = "" Then
            cmdAllergyAdd.Enabled = False
        Else
            cmdAllergyAdd.Enabled = True
        End If
    End Sub

    Private Sub cmbAllergy_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAllergy.LostFocus
        If cmbAllergy.Text.Trim = "" Then
            cmbAllergy.Text = "History of Allergy"
        End If
    End Sub

    Private Sub cmbAllergy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbAllergy.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter calls the add handler directly, whether or not cmdAllergyAdd is enabled.
            cmdAllergyAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

End Class
