' Saves a checkup by wiping every stored row for the checkup number in ChkNum and rewriting them
' from the form's grids, text boxes and check boxes. The same form resets its controls for a new
' checkup, and it handles clicks in the investigation grid that delete a row, open a linked report
' file or attach one. Investigation column 3 holds a file path set by the grid handler, and the
' save routine writes that same column. The grid handler also writes the class member j.
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites all twelve checkup tables for ChkNum: first every DELETE, then the INSERTs. Saving
    ''' the same checkup twice therefore replaces its rows rather than duplicating them, and grid
    ''' rows removed since the last save disappear from the database. The INSERTs give no column
    ''' list, so the order of values in each one must match that table's column order.
    ''' </summary>
    Private Sub AdderDeleter()

        Dim conn As New SqlClient.SqlConnection
        ' Targets the DOCTORSTORAGE database on the SQLEXPRESS instance of the machine named in
        ' ServerName; each call opens its own connection.
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password=" & "'" & "YOUR_PASSWORD" & "'"
        ' Open sits outside the Try, so a failed connection throws straight to the caller with
        ' nothing to close.
        conn.Open()
        ' If any statement below throws, the sub ends after Finally closes the connection, and
        ' whatever deletes and inserts already ran stay in place.
        Try

        Dim cmd As SqlClient.SqlCommand = conn.CreateCommand()
        Dim i, j, k, l, m, n, q, r, p As Integer

        ' A Nothing ChkNum becomes an empty string. LIKE treats any % or _ in the value as
        ' wildcards; without them it matches the exact number.
        cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))

        cmd.CommandText = ("DELETE FROM OBSERVATION WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM INVESTIGATION WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM DIAGNOSIS WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM TREATMENTPLAN WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM TREATMENTDONE WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM TREATMENTDATA WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM PRESCRIPTION WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM OTHERDETAILS WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM INSTRUCTION WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM INVOICE WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM INVOICEITEMS WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        cmd.CommandText = ("DELETE FROM APQ WHERE CheckupNumber LIKE @ChkNum")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        ' Each grid is saved from column 1 onward, so column 0 is never stored. A cell whose Value
        ' is Nothing makes ToString throw and aborts the save.
        For i = 0 To dgObserve.Rows.Count - 1
            ' The parameter list is cleared and ChkNum re-added for every row, so the next row can
            ' add @Value1 and the rest again without duplicate names.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgObserve.Rows(i).Cells(1).Value.ToString())
            cmd.Parameters.AddWithValue("@Value2", dgObserve.Rows(i).Cells(2).Value.ToString())
            cmd.CommandText = ("INSERT INTO OBSERVATION VALUES(@ChkNum,@Value1,@Value2)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For j = 0 To dgInvest.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgInvest.Rows(j).Cells(1).Value.ToString())
            cmd.Parameters.AddWithValue("@Value2", dgInvest.Rows(j).Cells(2).Value.ToString())
            cmd.Parameters.AddWithValue("@Value3", dgInvest.Rows(j).Cells(3).Value.ToString())
            cmd.CommandText = ("INSERT INTO INVESTIGATION VALUES(@ChkNum,@Value1,@Value2,@Value3)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For k = 0 To dgDiagnosis.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgDiagnosis.Rows(k).Cells(1).Value.ToString())
            cmd.Parameters.AddWithValue("@Value2", dgDiagnosis.Rows(k).Cells(2).Value.ToString())
            cmd.CommandText = ("INSERT INTO DIAGNOSIS VALUES(@ChkNum,@Value1,@Value2)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For l = 0 To dgTrtPlan.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgTrtPlan.Rows(l).Cells(1).Value.ToString())
            cmd.CommandText = ("INSERT INTO TREATMENTPLAN VALUES(@ChkNum,@Value1)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For m = 0 To dgTrtDone.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgTrtDone.Rows(m).Cells(1).Value.ToString())
            cmd.CommandText = ("INSERT INTO TREATMENTDONE VALUES(@ChkNum,@Value1)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For n = 0 To dgTrtData.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgTrtData.Rows(n).Cells(1).Value.ToString())
            cmd.Parameters.AddWithValue("@Value2", dgTrtData.Rows(n).Cells(2).Value.ToString())
            cmd.Parameters.AddWithValue("@Value3", dgTrtData.Rows(n).Cells(3).Value.ToString())
            cmd.Parameters.AddWithValue("@Value4", dgTrtData.Rows(n).Cells(4).Value.ToString())
            cmd.CommandText = ("INSERT INTO TREATMENTDATA VALUES(@ChkNum,@Value1,@Value2,@Value3,@Value4)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        For q = 0 To dgPrescribe.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgPrescribe.Rows(q).Cells(1).Value.ToString())
            cmd.Parameters.AddWithValue("@Value2", dgPrescribe.Rows(q).Cells(2).Value.ToString())
            ' Quantity-style columns 3 and 4 go into the SQL text as numbers, not parameters.
            ' Commas are stripped and Val takes the leading numeric part, for example "1,250.50"
            ' becomes 1250.5, and text that isn't numeric becomes 0. The invariant culture keeps
            ' "." as the decimal point in the SQL.
            cmd.CommandText = ("INSERT INTO PRESCRIPTION VALUES(@ChkNum,@Value1,@Value2," & Val(dgPrescribe.Rows(q).Cells(3).Value.ToString().Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Val(dgPrescribe.Rows(q).Cells(4).Value.ToString().Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        cmd.Parameters.Clear()
        ' Exactly one OTHERDETAILS row is written per save, even when txtOther is empty.
        cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
        cmd.Parameters.AddWithValue("@Value1", txtOther.Text.Trim())
        cmd.CommandText = ("INSERT INTO OTHERDETAILS VALUES(@ChkNum,@Value1)")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For r = 0 To dgInstruct.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgInstruct.Rows(r).Cells(1).Value.ToString())
            cmd.CommandText = ("INSERT INTO INSTRUCTION VALUES(@ChkNum,@Value1)")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
        ' The checkup time is stored as text on a 12-hour clock with an AM/PM designator, and the
        ' month name follows the current culture.
        cmd.Parameters.AddWithValue("@Value1", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        cmd.Parameters.AddWithValue("@Value2", txtname.Text.Trim())
        cmd.Parameters.AddWithValue("@Value3", cmbRef.Text.Trim())
        ' The invoice total is taken from lblFeesTotal's text with the same comma stripping and
        ' Val parsing as the prescription amounts.
        cmd.CommandText = ("INSERT INTO INVOICE VALUES(@ChkNum,@Value1,@Value2,@Value3," & Val(lblFeesTotal.Text.Trim.Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        For p = 0 To dgFees.Rows.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
            cmd.Parameters.AddWithValue("@Value1", dgFees.Rows(p).Cells(1).Value.ToString())
            ' Fee amounts in column 2 are parsed the same way, so "2,000" is stored as 2000.
            cmd.CommandText = ("INSERT INTO INVOICEITEMS VALUES(@ChkNum,@Value1," & Val(dgFees.Rows(p).Cells(2).Value.ToString().Replace(",", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")")
            cmd.ExecuteNonQuery()
            cmd.Dispose()
        Next

        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
        ' Writes the thirteen check-box flags as CheckState numbers (0 unchecked, 1 checked, 2
        ' indeterminate), in the fixed order APQ's columns expect.
        cmd.CommandText = ("INSERT INTO APQ VALUES(@ChkNum," & Val(chkReviewAPQ.CheckState) & "," & Val(chkObsAPQ.CheckState) & "," _
                           & Val(chkInvestAPQ.CheckState) & "," & Val(chkDiaAPQ.CheckState) & "," & Val(chkOtherAPQ.CheckState) & "," _
                           & Val(chkTrtPlanAPQ.CheckState) & "," & Val(chkTrtDoneAPQ.CheckState) & "," & Val(chkPcrbAPQ.CheckState) & "," _
                           & Val(chkInstructAPQ.CheckState) & "," & Val(chkComplaintAPQ.CheckState) & "," & Val(ChkTrtDataAPQ.CheckState) & "," & Val(ChkTrtDoctorAPQ.CheckState) & "," _
                           & Val(chkPcrbFees.CheckState) & ")")
        cmd.ExecuteNonQuery()
        cmd.Dispose()

        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The body runs only while cmdNew is enabled. It clears every grid and returns the entry
    ''' controls to their prompt text, but it saves nothing and does not change ChkNum.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        If cmdNew.Enabled = True Then

            updt = 0
            ' A new checkup starts stamped with the current time, and that time later goes into
            ' INVOICE.
            tmCTime.Value = Now()
            ColourChanger()

            dgCaseSum.Rows.Clear()

            dgObserve.Rows.Clear()
            ' The observation and diagnosis inputs return to the defaults held in Obs1/Obs2 and
            ' Dia1/Dia2 rather than fixed literals.
            cmbObsReg.Text = Obs1
            cmbObsValue.Text = Obs2

            dgInvest.Rows.Clear()
            cmbInvest.Text = "Investigation"
            txtInvestNote.Text = "Note"
            ' Clears the pending report link so it isn't carried over into the new checkup.
            RepLink = ""

            dgDiagnosis.Rows.Clear()
            cmbDiaReg.Text = Dia1
            cmbDiaValue.Text = Dia2
            txtOther.Text = ""

            dgTrtPlan.Rows.Clear()
            cmbTrtPlan.Text = "Treatment Plan"

            dgTrtDone.Rows.Clear()
            cmbTrtDone.Text = "Treatment Done"

            dgTrtData.Rows.Clear()
            TxttrtData1.Text = TrtData1
            TxttrtData2.Text = TrtData2
            TxttrtData3.Text = TrtData3
            TxttrtData4.Text = TrtData4

            dgPrescribe.Rows.Clear()
            lblMedRate.Text = "0.00"
            cmbMed.Text = "Medicine"
            cmbMedPrd.Text = "Period"

            dgFees.Rows.Clear()
            cmbFeesParticulars.Text = "Particulars"
            txtFeesAmount.Text = "Amount"

            dgInstruct.Rows.Clear()
            cmbInstruct.Text = "Instruction"

            ' These flags become the APQ row on the next save. All of them default to checked
            ' except ChkTrtDoctorAPQ, which defaults to unchecked.
            chkReviewAPQ.Checked = True
            chkObsAPQ.Checked = True
            chkInvestAPQ.Checked = True
            chkDiaAPQ.Checked = True
            chkOtherAPQ.Checked = True
            chkTrtPlanAPQ.Checked = True
            chkTrtDoneAPQ.Checked = True
            ChkTrtDataAPQ.Checked = True
            chkPcrbAPQ.Checked = True
            chkInstructAPQ.Checked = True
            chkComplaintAPQ.Checked = True
            chkPcrbFees.Checked = True

            ChkTrtDoctorAPQ.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' Acts on the clicked column: 0 deletes the row after confirmation, 4 opens the file whose
    ''' path is in column 3, and 5 picks a new file for column 3. Clicks in other columns do
    ''' nothing.
    ''' </summary>
    Private Sub dgInvest_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInvest.CellContentClick
        ' Any exception here, such as a click with no current cell or a Nothing in column 3, is
        ' swallowed without a message.
        Try
            With dgInvest
                ' j is not declared in this method, so this writes a member of the class, not
                ' AdderDeleter's local j.
                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)
                    End If
                ElseIf .CurrentCell.ColumnIndex = 4 Then
                    ' The text "Blank" in column 3 means no file is attached, and it is checked
                    ' before the file system is touched.
                    If .CurrentRow.Cells(3).Value.ToString = "Blank" Then
                        MsgBox("No File is Linked.", MsgBoxStyle.Exclamation, "No File")
                    ElseIf My.Computer.FileSystem.FileExists(.CurrentRow.Cells(3).Value.ToString) Then
                        ' Opens the file with the program Windows associates with its type.
                        System.Diagnostics.Process.Start(.CurrentRow.Cells(3).Value.ToString)
                    Else
                        MsgBox("Couldn't load the file. The file is deleted or being moved from the location.", MsgBoxStyle.Exclamation, "File Not Found")
                    End If
                ElseIf .CurrentCell.ColumnIndex = 5 Then
                    With OpenFile
                        ' The file dialog starts in the Reports folder under DataLocation.
                        .InitialDirectory = DataLocation & "\Reports"
                        If .ShowDialog = Windows.Forms.DialogResult.OK Then
                            ' The chosen full path becomes column 3, which AdderDeleter saves as
                            ' the investigation's third value.
                            dgInvest.CurrentRow.Cells(3).Value = .FileName
                        End If
                    End With
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class
