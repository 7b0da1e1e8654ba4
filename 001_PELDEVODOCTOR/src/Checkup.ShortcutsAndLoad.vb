' Handles the checkup form's keyboard shortcuts, its construction and its startup loading. On
' Load, currncy reads the first row of the FORMAT, FORMATPRINT and FORMATCHECKUP tables to set the
' currency, the prescription mode, the doctor type, print preview and column captions. After that,
' PatLoad, CaseLoader and LoadItems fill the form. When ChkRep holds a checkup number, Load
' reopens that checkup and uses ChkFrm to pick the starting tab; otherwise it prepares a new
' checkup. Shared values such as ChkNum, CaseNumber, ChkRep and ChkNo carry state in from the
' caller, and ChkRep and ChkNo are reset here after use.
Imports System.Data.SqlClient

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shortcuts call the same handlers as the buttons and pass this event's sender and args along.
    ''' Ctrl-only and Ctrl+Shift combinations are told apart by an exact Modifiers match, so Ctrl+S
    ''' saves while Ctrl+Shift+S only opens the Case tab.
    ''' </summary>
    Private Sub Checkup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While the camera group is showing, Escape only hides it, so closing the form then
            ' takes a second press.
            If grpCam.Visible = True Then
                grpCam.Visible = False
            Else
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
            cmdNew_Click(sender, e)
        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            cmdSave_Click(sender, e)
        ElseIf e.KeyCode = Keys.T And e.Modifiers = Keys.Control Then
            cmdApp_Click(sender, e)
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            cmdSavePrint_Click(sender, e)
        ElseIf e.KeyCode = Keys.D And e.Modifiers = Keys.Control Then
            cmdDelete_Click(sender, e)
        ElseIf e.KeyCode = Keys.Q And e.Modifiers = Keys.Control Then

            ' Ctrl+Q flips the APQ box of the active section. Focus in the case topic, reference
            ' or treating-doctor fields wins first. Next the outer TabTab is tested, and only then
            ' the inner tbCheckup. For example, with Review selected in TabTab, chkReviewAPQ flips
            ' whichever tbCheckup tab is showing.
            If cmbCaseTopic.Focused Or cmbRef.Focused Or TxtTrtDoctor.Focused Or ChkTrtDoctorAPQ.Focused Then
                ChkTrtDoctorAPQ.Checked = Not ChkTrtDoctorAPQ.Checked
            ElseIf TabTab.SelectedTab.Name = TabReview.Name Then
                chkReviewAPQ.Checked = Not chkReviewAPQ.Checked
            ElseIf TabTab.SelectedTab.Name = TabAllergy.Name Then
                chkAllergyAPQ.Checked = Not chkAllergyAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabComplaint.Name Then
                chkComplaintAPQ.Checked = Not chkComplaintAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabObs.Name Then
                chkObsAPQ.Checked = Not chkObsAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabInvest.Name Then
                chkInvestAPQ.Checked = Not chkInvestAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabDia.Name Then
                chkDiaAPQ.Checked = Not chkDiaAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then

                ' Inside Treatment, the inner sub-tab decides which of its three APQ boxes flips.
                If TabTrtIn.SelectedTab.Name = TabTrtPlan.Name Then
                    chkTrtPlanAPQ.Checked = Not chkTrtPlanAPQ.Checked
                ElseIf TabTrtIn.SelectedTab.Name = TabTrtDone.Name Then
                    chkTrtDoneAPQ.Checked = Not chkTrtDoneAPQ.Checked
                ElseIf TabTrtIn.SelectedTab.Name = TabTrtData.Name Then
                    ChkTrtDataAPQ.Checked = Not ChkTrtDataAPQ.Checked
                End If

            ElseIf tbCheckup.SelectedTab.Name = TabPresc.Name Then
                chkPcrbAPQ.Checked = Not chkPcrbAPQ.Checked
            ElseIf tbCheckup.SelectedTab.Name = TabOther.Name Then
                ' The Other tab holds two APQ boxes; focus on txtOther selects its box, and any
                ' other focus there flips the instruction box.
                If txtOther.Focused Then
                    chkOtherAPQ.Checked = Not chkOtherAPQ.Checked
                Else
                    chkInstructAPQ.Checked = Not chkInstructAPQ.Checked
                End If
            End If

        ElseIf e.KeyCode = Keys.L And e.Modifiers = Keys.Control Then

            ' Ctrl+L toggles the prescription fees box whatever tab is selected.
            chkPcrbFees.Checked = Not chkPcrbFees.Checked

        ElseIf e.KeyCode = Keys.B And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabObs)
            cmbObsReg.Focus()

        ElseIf e.KeyCode = Keys.I And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabInvest)
            cmbInvest.Focus()

        ElseIf e.KeyCode = Keys.D And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabDia)
            cmbDiaReg.Focus()

        ElseIf e.KeyCode = Keys.T And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabTrt)
            TabTrtIn.SelectTab(TabTrtPlan)
            cmbTrtPlan.Focus()

        ElseIf e.KeyCode = Keys.P And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabPresc)
            ' When the category combo is disabled, focus falls back to the medicine combo; the
            ' same rule repeats for Ctrl+Shift+1.
            If cmbCat.Enabled Then
                cmbCat.Focus()
            Else
                cmbMed.Focus()
            End If

        ElseIf e.KeyCode = Keys.O And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabOther)
            cmbInstruct.Focus()

        ElseIf e.KeyCode = Keys.F And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabFees)
            cmbFeesParticulars.Focus()

        ElseIf e.KeyCode = Keys.S And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabCase)

        ElseIf e.KeyCode = Keys.E And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            TabTab.SelectTab(TabPatient)
            txtname.Focus()

        ElseIf e.KeyCode = Keys.R And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            TabTab.SelectTab(TabReview)
            cmbReview.Focus()

        ElseIf e.KeyCode = Keys.H And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            TabTab.SelectTab(TabAllergy)
            cmbAllergy.Focus()

        ElseIf e.KeyCode = Keys.C And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            tbCheckup.SelectTab(TabComplaint)
            cmbComplaint.Focus()

        ElseIf e.KeyCode = Keys.N And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            TabTab.SelectTab(TabTeeth)

        ElseIf e.KeyCode = Keys.D1 And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            ' Ctrl+Shift+1, 2 and 3 choose sub-tabs only on the Prescription and Treatment tabs.
            ' On any other tab they do nothing, and 3 works only on Treatment.
            If tbCheckup.SelectedTab.Name = TabPresc.Name Then
                TabPrescIn.SelectTab(TabNewPresc)
                If cmbCat.Enabled = True Then
                    cmbCat.Focus()
                Else
                    cmbMed.Focus()
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                TabTrtIn.SelectTab(TabTrtPlan)
                cmbTrtPlan.Focus()
            End If

        ElseIf e.KeyCode = Keys.D2 And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            If tbCheckup.SelectedTab.Name = TabPresc.Name Then
                TabPrescIn.SelectTab(TabOldPresc)
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                TabTrtIn.SelectTab(TabTrtDone)
                cmbTrtDone.Focus()
            End If

        ElseIf e.KeyCode = Keys.D3 And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            If tbCheckup.SelectedTab.Name = TabTrt.Name Then
                TabTrtIn.SelectTab(TabTrtData)
                TxttrtData1.Focus()
            End If

        ElseIf e.KeyCode = Keys.V And e.Modifiers = (Keys.Shift Or Keys.Control) Then

            dgDateTime.Focus()

        ElseIf e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then

            ' EnAlt is set to 1 before dispatch and is not reset here. It stays 1 even when the
            ' selected tab has no add action, such as Case, Complaint or Treatment's Plan and Done
            ' sub-tabs.
            EnAlt = 1
            If tbCheckup.SelectedTab.Name = TabObs.Name Then
                cmdObsAdd_Click(sender, e)
            ElseIf tbCheckup.SelectedTab.Name = TabInvest.Name Then
                cmdInvestAdd_Click(sender, e)
            ElseIf tbCheckup.SelectedTab.Name = TabDia.Name Then
                cmdDiaAdd_Click(sender, e)
            ElseIf tbCheckup.SelectedTab.Name = TabTrt.Name Then
                If TabTrtIn.SelectedTab.Name = TabTrtData.Name Then
                    cmdTrtDataAdd_Click(sender, e)
                End If
            ElseIf tbCheckup.SelectedTab.Name = TabPresc.Name Then
                cmdMedAdd_Click(sender, e)
            ElseIf tbCheckup.SelectedTab.Name = TabFees.Name Then
                cmdFeesAdd_Click(sender, e)
            End If
        End If
    End Sub
    Private Sub Checkup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including one from Escape, first puts the window back to Normal state.
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub Checkup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load sets the MDI parent whether or not MDIMain was visible in the constructor.
        Me.MdiParent = MDIMain
        tmCTime.Value = Now
        ' The LMP date defaults to the checkup time minus two months and then fifteen days. For
        ' example, 20 May gives 20 March, then 5 March.
        dtLMP.Value = tmCTime.Value.AddMonths(-2).AddDays(-15)
        RepLink = "Blank"
        AppUPLocalDate = AppUPDate
        AppUPLocalID = AppUPID
        ' CaseLoader later reads the patient ID back from this label, so the label must be set
        ' before CaseLoader runs.
        lblpid.Text = PatID

        dgInvest.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgCaseSum.DefaultCellStyle.WrapMode = DataGridViewTriState.True

        currncy()
        PatLoad()

        ' For a new checkup the case list loads using the current ChkNum. When reopening,
        ' CaseLoader waits until ChkNum has been replaced by ChkRep, so the right case row is
        ' selected.
        If ChkRep = "" Then CaseLoader()
        LoadItems()

        ' ChkNo = 1 opens the form with New and every Save button disabled. The flag is cleared so
        ' the next opening is unaffected.
        If ChkNo = 1 Then
            cmdNew.Enabled = False
            cmdSave.Enabled = False
            cmdSaveApp.Enabled = False
            cmdSavePrint.Enabled = False
            ChkNo = 0
        End If

        ' ChkRep carries the checkup number to reopen, and ChkFrm names where the request came
        ' from. For example, "Income" opens Fees, and "trtDn" opens Treatment on its Done sub-tab;
        ' an unmatched value keeps the default tab.
        If ChkRep <> "" Then
            ChkNum = ChkRep
            CaseLoader()
            CheckupDisplayer(CaseNumber, 0)
            Display(ChkNum)
            If ChkFrm = "Income" Then
                tbCheckup.SelectTab(TabFees)
            ElseIf ChkFrm = "Sales" Or ChkFrm = "prec" Then
                tbCheckup.SelectTab(TabPresc)
            ElseIf ChkFrm = "dia" Then
                tbCheckup.SelectTab(TabDia)
            ElseIf ChkFrm = "obs" Then
                tbCheckup.SelectTab(TabObs)
            ElseIf ChkFrm = "inv" Then
                tbCheckup.SelectTab(TabInvest)
            ElseIf ChkFrm = "trtP" Then
                tbCheckup.SelectTab(TabTrt)
                TabTrtIn.SelectTab(TabTrtPlan)
            ElseIf ChkFrm = "trtDn" Then
                tbCheckup.SelectTab(TabTrt)
                TabTrtIn.SelectTab(TabTrtDone)
            ElseIf ChkFrm = "trtDt" Then
                tbCheckup.SelectTab(TabTrt)
                TabTrtIn.SelectTab(TabTrtData)
            ElseIf ChkFrm = "inst" Or ChkFrm = "ODet" Then
                tbCheckup.SelectTab(TabOther)
            End If
        Else
            ' A new checkup defaults the treating doctor to the signed-in user.
            TxtTrtDoctor.Text = UserName
        End If
        ' Clearing ChkRep makes the next opening of the form start a new checkup unless a caller
        ' sets it again.
        ChkRep = ""
    End Sub
    ''' <summary>
    ''' Two queries share one connection and command. The first maps ChkNum to its case number; the
    ''' second lists every case of the patient with a visit count. If no checkup matches, CaseNumber
    ''' keeps whatever value it already held.
    ''' </summary>
    Private Sub CaseLoader()

        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim com = con.CreateCommand
        com.CommandText = "SELECT CaseNumber FROM CHECKUP Where CheckupNumber LIKE @ChkNum"
        ' Concatenating with an empty string turns ChkNum into text, and Nothing becomes an empty
        ' string.
        com.Parameters.AddWithValue("@ChkNum", "" & ChkNum)
        Dim dr As SqlDataReader = com.ExecuteReader
        com.Dispose()

        If dr.Read Then
            CaseNumber = dr.Item("CaseNumber")
        End If
        dr.Close()

        ' COUNT over the LEFT JOIN skips nulls, so a case with no checkups still appears with a
        ' Visit count of 0.
        com.CommandText = "SELECT B.CaseNumber AS CaseNumber, B.CaseTopic AS CaseTopic, ISNULL(COUNT(C.CheckupNumber),0) AS Visit FROM BASECASE B " & _
                          "LEFT JOIN CHECKUP C ON B.CaseNumber=C.CaseNumber WHERE B.PatientID LIKE @PatientID GROUP BY B.CaseNumber, B.CaseTopic"
        ' The earlier @ChkNum parameter stays on the command alongside this one; the second query
        ' simply ignores it.
        com.Parameters.AddWithValue("@PatientID", lblpid.Text.Trim)
        dr = com.ExecuteReader
        dgCaseList.Rows.Clear()
        ' Row 0 is always the New placeholder. Each case row after it gets a Delete cell and is
        ' selected when its number equals CaseNumber.
        dgCaseList.Rows.Add("New", "", "", "New", "Select")
        Do While dr.Read
            dgCaseList.Rows.Add("Delete", dr.Item("CaseNumber"), dr.Item("CaseTopic"), dr.Item("Visit"), "Select")
            If dr.Item("CaseNumber") = CaseNumber Then
                dgCaseList.Rows(dgCaseList.Rows.Count - 1).Selected = True
            End If
        Loop
        dr.Close()
        con.Close()
    End Sub
    ''' <summary>
    ''' Each of the three format tables is read for its first row only. If a table is empty, Read
    ''' returns False and the following Item access throws.
    ''' </summary>
    Private Sub currncy()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim com = con.CreateCommand
        com.CommandText = "SELECT * FROM FORMAT"
        Dim dr As SqlDataReader = com.ExecuteReader
        com.Dispose()

        dr.Read()
        cr = dr.Item("Currency").ToString
        ' Only the value "Listed" unchecks category mode; any other value leaves the checkbox as
        ' the designer set it.
        If dr.Item("PrescType").ToString = "Listed" Then chkCatMedicine.Checked = False
        DocType = dr.Item("DoctorType").ToString

        ' A doctor type of Other removes the teeth tab entirely. Gynaecologist hides the grid and
        ' relabels the tab EDD. Every other type fills the grid.
        If DocType = "Other" Then
            TabTab.TabPages.Remove(TabTeeth)
        ElseIf DocType = "Gynaecologist" Then
            dgTeeth.Visible = False
            TabTeeth.Text = "EDD"
        Else
            dgTeeth.Rows.Clear()
            ' The grid gets four rows of sixteen cells. The first and last rows leave their first
            ' three cells blank, and the last two cells of row one are blank too. The last row
            ' ends in an arrow cell instead of blanks.
            dgTeeth.Rows.Add("", "", "", "55", "54", "53", "52", "51", "61", "62", "63", "64", "65", "", "", "")
            dgTeeth.Rows.Add("18", "17", "16", "15", "14", "13", "12", "11", "21", "22", "23", "24", "25", "26", "27", "28")
            dgTeeth.Rows.Add("48", "47", "46", "45", "44", "43", "42", "41", "31", "32", "33", "34", "35", "36", "37", "38")
            dgTeeth.Rows.Add("", "", "", "85", "84", "83", "82", "81", "71", "72", "73", "74", "75", "", "", "←")
        End If

        ' The currency text is built into the captions; for example, a cr of "Rs" gives "Rate(Rs)"
        ' and "Total(Rs) : ".
        dgPrescribe.Columns(4).HeaderText = "Rate(" & cr & ")"
        dgFees.Columns(2).HeaderText = "Amount(" & cr & ")"
        lblFeesTotBar.Text = "Total(" & cr & ") : "
        dr.Close()
        com.CommandText = "SELECT * FROM FORMATPRINT"
        dr = com.ExecuteReader
        com.Dispose()
        dr.Read()
        ' Preview is on only when the stored value's text is exactly "True".
        If dr.Item("PrintPreview").ToString = "True" Then
            chkPPreview.Checked = True
        Else
            chkPPreview.Checked = False
        End If
        dr.Close()
        com.CommandText = "SELECT * FROM FORMATCHECKUP"
        dr = com.ExecuteReader
        dr.Read()
        com.Dispose()
        ' These configurable labels serve both as grid column headers and as the starting text of
        ' the matching entry boxes below.
        Obs1 = dr.Item("Obs1").ToString
        Obs2 = dr.Item("Obs2").ToString
        Dia1 = dr.Item("Dia1").ToString
        Dia2 = dr.Item("Dia2").ToString
        TrtData1 = dr.Item("TrtData1").ToString
        TrtData2 = dr.Item("TrtData2").ToString
        TrtData3 = dr.Item("TrtData3").ToString
        TrtData4 = dr.Item("TrtData4").ToString
        dr.Close()
        dgObserve.Columns(1).HeaderText = Obs1
        dgObserve.Columns(2).HeaderText = Obs2
        cmbObsReg.Text = Obs1
        cmbObsValue.Text = Obs2
        dgDiagnosis.Columns(1).HeaderText = Dia1
        dgDiagnosis.Columns(2).HeaderText = Dia2
        cmbDiaReg.Text = Dia1
        cmbDiaValue.Text = Dia2
        dgTrtData.Columns(1).HeaderText = TrtData1
        dgTrtData.Columns(2).HeaderText = TrtData2
        dgTrtData.Columns(3).HeaderText = TrtData3
        dgTrtData.Columns(4).HeaderText = TrtData4
        TxttrtData1.Text = TrtData1
        TxttrtData2.Text = TrtData2
        TxttrtData3.Text = TrtData3
        TxttrtData4.Text = TrtData4
        con.Close()
    End Sub

End Class
