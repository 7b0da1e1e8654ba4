' Loads a saved checkup, selected by its checkup number, from the SQL Server database into this
' form's grids, text box and APQ check boxes, and builds a readable case summary in dgCaseSum at
' the same time. Display clears every grid and check box first. It then runs one parameterised
' query per table over a single connection. Each editing grid gets rows that start with a "Delete"
' cell, and each table adds a heading and lines to the summary. The two CellContentClick handlers
' use that leading cell to remove a row after the user confirms.
Imports System.Data.SqlClient
Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ch is stored in the shared ChkNum field before any query runs. dgComplaint is read for the
    ''' summary but is not cleared or reloaded here, so it must already hold this checkup's
    ''' complaints when Display is called.
    ''' </summary>
    Private Sub Display(ByVal Ch As String)
        'DISPLAY CHECK-UP DETAILS ON DATAGRID

        dgObserve.Rows.Clear()
        dgDiagnosis.Rows.Clear()
        dgInvest.Rows.Clear()
        dgCaseSum.Rows.Clear()
        dgInstruct.Rows.Clear()
        txtOther.Text = ""
        dgTrtPlan.Rows.Clear()
        dgTrtDone.Rows.Clear()
        dgTrtData.Rows.Clear()
        dgPrescribe.Rows.Clear()
        dgFees.Rows.Clear()

        'CLEAR ALL APQ

        chkReviewAPQ.Checked = False
        chkObsAPQ.Checked = False
        chkInvestAPQ.Checked = False
        chkDiaAPQ.Checked = False
        chkOtherAPQ.Checked = False
        chkTrtPlanAPQ.Checked = False
        chkTrtDoneAPQ.Checked = False
        chkPcrbAPQ.Checked = False
        chkPcrbFees.Checked = False
        chkInstructAPQ.Checked = False
        chkComplaintAPQ.Checked = False
        ChkTrtDataAPQ.Checked = False
        ChkTrtDoctorAPQ.Checked = False

        ' The connection is opened before the Try block, so if Open fails the Finally block does
        ' not run and no close is attempted.
        ChkNum = Ch
        Dim ConCases As SqlConnection
        ConCases = New SqlConnection
        ConCases.ConnectionString = "Server=" & "(" & ServerName & ")" & ";" & "Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=DOCTORSTORAGE;User Id=<DB_USER>;Password='<DB_PASSWORD>'"
        ConCases.Open()
        Try

        Dim cmdCase As SqlCommand
        Dim cmdReader As SqlDataReader
        cmdCase = ConCases.CreateCommand
        ' The parameter is added once and reused by every query below, because only CommandText
        ' changes between them.
        cmdCase.Parameters.AddWithValue("@ChkNum", ChkNum)


        'CASE SUMMARY
        cmdCase.CommandText = "SELECT * FROM CHECKUP WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        cmdCase.Dispose()
        ' The time is set only when a CHECKUP row exists. Otherwise tmCTime keeps whatever value
        ' it already had.
        If cmdReader.Read = True Then
            tmCTime.Value = Date.Parse(cmdReader("CTime").ToString)
        End If
        ' Each reader is closed before the next ExecuteReader on the same command, because a
        ' connection allows only one open reader by default.
        cmdReader.Close()

        ' Column 1 of each complaint row becomes one summary line under the heading.
        dgCaseSum.Rows.Add("Chief Complaint :")
        For Each dgr As DataGridViewRow In dgComplaint.Rows
            dgCaseSum.Rows.Add(dgr.Cells(1).Value.ToString)
        Next

        ' An empty row separates each summary section from the next. The same pattern repeats
        ' before every later heading.
        dgCaseSum.Rows.Add()

        cmdCase.CommandText = "SELECT * FROM OBSERVATION WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Observation :")
        Do While cmdReader.Read = True
            dgObserve.Rows.Add("Delete", cmdReader("Region").ToString, cmdReader("Value").ToString)
            dgCaseSum.Rows.Add(cmdReader("Region").ToString & "   " & cmdReader("Value").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM INVESTIGATION WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Investigation :")
        Do While cmdReader.Read = True
            dgInvest.Rows.Add("Delete", cmdReader("Invest").ToString, cmdReader("Note").ToString, cmdReader("Report").ToString, "View", "...")
            ' The note goes on a second line inside the same summary cell, not in a new row.
            dgCaseSum.Rows.Add(cmdReader("Invest").ToString & vbNewLine & cmdReader("Note").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM DIAGNOSIS WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Diagnosis :")
        Do While cmdReader.Read = True
            dgDiagnosis.Rows.Add("Delete", cmdReader("Region").ToString, cmdReader("Value").ToString)
            dgCaseSum.Rows.Add(cmdReader("Region").ToString & "   " & cmdReader("Value").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM TREATMENTPLAN WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Treatment Plan :")
        Do While cmdReader.Read = True
            dgTrtPlan.Rows.Add("Delete", cmdReader("Treatment").ToString)
            dgCaseSum.Rows.Add(cmdReader("Treatment").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM TREATMENTDONE WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Treatment Done :")
        Do While cmdReader.Read = True
            dgTrtDone.Rows.Add("Delete", cmdReader("Treatment").ToString)
            dgCaseSum.Rows.Add(cmdReader("Treatment").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM TREATMENTDATA WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Treatment Data :")
        Do While cmdReader.Read = True
            dgTrtData.Rows.Add("Delete", cmdReader("TrtData1").ToString, cmdReader("TrtData2").ToString, cmdReader("TrtData3").ToString, cmdReader("TrtData4").ToString)
            dgCaseSum.Rows.Add(cmdReader("TrtData1").ToString & "   " & cmdReader("TrtData2").ToString & "   " & cmdReader("TrtData3").ToString & "   " & cmdReader("TrtData4").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM PRESCRIPTION WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Rx")
        ' i numbers the summary lines. For example, the second medicine shows as "2)     "
        ' followed by its name, with its period on the next line, indented.
        Dim i As Integer : i = 1
        Do While cmdReader.Read = True
            ' Qty and Rate are shown with two decimals, so a stored 3 appears as "3.00".
            dgPrescribe.Rows.Add("Delete", cmdReader("Medicine").ToString, cmdReader("Period").ToString, FormatNumber(cmdReader("Qty"), 2), FormatNumber(cmdReader("Rate"), 2))
            dgCaseSum.Rows.Add(i & ")     " & cmdReader("Medicine").ToString & vbNewLine & "            " & cmdReader("Period").ToString)
            i = i + 1
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM INSTRUCTION WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Instructions :")
        Do While cmdReader.Read = True
            dgInstruct.Rows.Add("Delete", cmdReader("Instruct").ToString)
            dgCaseSum.Rows.Add(cmdReader("Instruct").ToString)
        Loop
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        cmdCase.CommandText = "SELECT * FROM OTHERDETAILS WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        dgCaseSum.Rows.Add("Other Details :")
        ' Only the first OTHERDETAILS row is read, and it fills both the text box and the summary.
        If cmdReader.Read = True Then
            txtOther.Text = cmdReader("OtherDetail").ToString
            dgCaseSum.Rows.Add(cmdReader("OtherDetail").ToString)
        End If
        cmdReader.Close()

        dgCaseSum.Rows.Add()
        ' Fee items go only to dgFees and add no lines to the summary.
        cmdCase.CommandText = "SELECT * FROM INVOICEITEMS WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        Do While cmdReader.Read = True
            dgFees.Rows.Add("Delete", cmdReader("Particulars").ToString, FormatNumber(cmdReader("Amount"), 2))
        Loop
        cmdReader.Close()

        ' The print button is enabled when at least one fee row was loaded and is left as it was
        ' otherwise.
        If dgFees.Rows.Count > 0 Then
            cmdPrintInvoice.Enabled = True
        End If


        cmdCase.CommandText = "SELECT * FROM APQ WHERE CheckupNumber LIKE @ChkNum"
        cmdReader = cmdCase.ExecuteReader
        ' Only the first APQ row is used. If there is none, every check box stays cleared from the
        ' reset at the top.
        If cmdReader.Read = True Then

            ' Val turns each stored value into a number, and any non-zero result checks the box. A
            ' stored "1" checks it, while "0" or text that does not start with a digit gives 0 and
            ' leaves it unchecked.
            chkReviewAPQ.Checked = Not Val(cmdReader("Review")) = 0
            chkObsAPQ.Checked = Not Val(cmdReader("Observation")) = 0
            chkInvestAPQ.Checked = Not Val(cmdReader("Investigation")) = 0
            chkDiaAPQ.Checked = Not Val(cmdReader("Diagnosis")) = 0
            chkOtherAPQ.Checked = Not Val(cmdReader("OtherDetail")) = 0
            chkTrtPlanAPQ.Checked = Not Val(cmdReader("TreatmentPlan")) = 0
            chkTrtDoneAPQ.Checked = Not Val(cmdReader("TreatmentDone")) = 0
            ChkTrtDataAPQ.Checked = Not Val(cmdReader("TreatmentData")) = 0
            chkPcrbAPQ.Checked = Not Val(cmdReader("Prescription")) = 0
            chkPcrbFees.Checked = Not Val(cmdReader("PcrbFees")) = 0
            chkInstructAPQ.Checked = Not Val(cmdReader("Instruction")) = 0
            chkComplaintAPQ.Checked = Not Val(cmdReader("Complaint")) = 0
            ChkTrtDoctorAPQ.Checked = Not Val(cmdReader("TrtDoctor")) = 0
        End If
        cmdReader.Close()

        Finally
            ' Closing here runs even when a query throws. The exception still propagates, so the
            ' steps after End Try are skipped on failure.
            ConCases.Close()
        End Try
        ' These steps run only after a load with no exception: updt is set to 1, the case tab is
        ' shown, and ColourChanger is called.
        updt = 1
        tbCheckup.SelectTab(TabCase)
        ColourChanger()

    End Sub
    ''' <summary>
    ''' Only column 0 holds the "Delete" cell that Display adds, so a click anywhere else does
    ''' nothing. The row is found from CurrentCell rather than from e, and its index goes into the
    ''' shared field j.
    ''' </summary>
    Private Sub dgDiagnosis_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDiagnosis.CellContentClick
        'DELETE ROW

        Try
            With dgDiagnosis
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    ' The row leaves only the grid. Nothing in this handler touches the database.
                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)

                    End If

                End If

            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same delete flow as the diagnosis grid, applied to fee rows. Removing the last row here
    ''' does not disable cmdPrintInvoice.
    ''' </summary>
    Private Sub dgFees_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFees.CellContentClick
        'DELETE ROW

        Try
            With dgFees
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", vbYesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)

                    End If

                End If

            End With
        Catch ex As Exception

        End Try
    End Sub

End Class
