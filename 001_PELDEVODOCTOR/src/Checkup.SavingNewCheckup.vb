' Saves a completed checkup from the form's grids and fields into the DOCTORSTORAGE database and
' adjusts medicine stock. stockCalculator applies the quantity changes held in dgAdd and dgDeduct
' to the MEDICINE table, then empties both grids. Saver first creates a newly numbered BASECASE
' row, or updates the case that CaseNumber already names. It then numbers a new checkup and
' inserts that checkup's detail rows, its invoice with items, a row of APQ flags, and finally
' marks the linked appointment as over. Both methods share the form-level CaseNumber and ChkNum
' fields, and each opens its own connection on ServerName.
Imports System.Data.SqlClient

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each dgAdd row subtracts its quantity (column 1) from the stock of the medicine named in
    ''' column 0, and each dgDeduct row adds its quantity back. The grids therefore hold pending
    ''' changes, not totals.
    ''' </summary>
    Private Sub stockCalculator()
        Using con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        Dim i As Integer
        For i = 0 To dgAdd.Rows.Count - 1
            command.Parameters.Clear()
            ' The medicine name is matched exactly, so only that medicine's stock
            ' changes.
            command.CommandText = "UPDATE MEDICINE SET Stock=Stock-@Qty WHERE Name = @Name"
            command.Parameters.AddWithValue("@Qty", dgAdd.Rows.Item(i).Cells(1).Value)
            command.Parameters.AddWithValue("@Name", dgAdd.Rows.Item(i).Cells(0).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next i
        Dim j As Integer
        For j = 0 To dgDeduct.Rows.Count - 1
            command.Parameters.Clear()
            ' This mirrors the loop above with the opposite sign, so a dgDeduct row returns its
            ' quantity to stock.
            command.CommandText = "UPDATE MEDICINE SET Stock=Stock+@Qty WHERE Name = @Name"
            command.Parameters.AddWithValue("@Qty", dgDeduct.Rows.Item(j).Cells(1).Value)
            command.Parameters.AddWithValue("@Name", dgDeduct.Rows.Item(j).Cells(0).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next j

        ' Emptying both grids after the updates means that a second call cannot apply the same
        ' stock changes again.
        dgAdd.Rows.Clear()
        dgDeduct.Rows.Clear()
        End Using
    End Sub
    Private Sub Saver()
        Using con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()
        Dim command As SqlCommand = con.CreateCommand
        Dim reader As SqlDataReader
        ' An empty CaseNumber means this checkup opens a new case. Any other value means the
        ' existing case's topic, referrer and treating doctor are overwritten.
        If CaseNumber = "" Then
            'Case Info
            command.CommandText = "SELECT MAX(CaseNumber) AS CaseNumber FROM BASECASE WHERE CaseNumber LIKE '" & Year(Now()).ToString() & "%' ORDER BY CaseNumber DESC"
            reader = command.ExecuteReader
            command.Dispose()
            ' This is the default when no case exists yet for the current year, giving YYYY000001
            ' once the year is prepended below.
            CaseNumber = "000001"
            If reader.Read Then
                If Not IsDBNull(reader("CaseNumber")) Then
                    ' Only the last six characters are taken as the counter. For example, a
                    ' maximum of YYYY000041 gives 41, which is incremented to 42 and becomes the
                    ' string "42".
                    CaseNumber = (Long.Parse(Strings.Right((reader("CaseNumber").ToString()), 6)) + 1).ToString
                    Dim ci As Integer
                    ' This pads the counter to six digits. For "42", ci runs from 2 to 5,
                    ' prepending four zeros to give "000042". A counter that is already six digits
                    ' skips the loop, and one that reaches seven digits is left unpadded.
                    For ci = Len(CaseNumber) To 5
                        CaseNumber = "0" + CaseNumber
                    Next
                End If
            End If
            ' The reader is closed before the command is reused, because a connection allows only
            ' one open data reader unless multiple active result sets are enabled.
            reader.Close()
            CaseNumber = Year(Now()).ToString() & CaseNumber
            command.Parameters.Clear()
            ' VALUES without a column list relies on the parameter order matching BASECASE's
            ' column order. The same holds for every INSERT that follows.
            command.CommandText = "INSERT INTO BASECASE VALUES(@CaseNumber,@Pid,@CaseTopic,@RefBy,@TrtDoctor)"
            command.Parameters.AddWithValue("@CaseNumber", CaseNumber)
            command.Parameters.AddWithValue("@Pid", lblpid.Text.Trim())
            command.Parameters.AddWithValue("@CaseTopic", cmbCaseTopic.Text.Trim)
            command.Parameters.AddWithValue("@RefBy", cmbRef.Text.Trim)
            command.Parameters.AddWithValue("@TrtDoctor", TxtTrtDoctor.Text.Trim)
            command.ExecuteNonQuery()
            command.Dispose()
        Else
            command.Parameters.Clear()
            ' CaseNumber holds only digits, so LIKE here matches exactly one case, just as an
            ' equality test would.
            command.CommandText = "UPDATE BASECASE SET CaseTopic=@CaseTopic, RefBy=@RefBy, TrtDoctor=@TrtDoctor WHERE CaseNumber LIKE @CaseNumber"
            command.Parameters.AddWithValue("@CaseTopic", cmbCaseTopic.Text.Trim)
            command.Parameters.AddWithValue("@RefBy", cmbRef.Text.Trim)
            command.Parameters.AddWithValue("@TrtDoctor", TxtTrtDoctor.Text.Trim)
            command.Parameters.AddWithValue("@CaseNumber", CaseNumber)
            command.ExecuteNonQuery()
            command.Dispose()
        End If
        'Invoice No
        command.Parameters.Clear()
        ' Checkup numbers use the same year-plus-six-digit scheme as case numbers but have their
        ' own counter. ChkNum must be set before the detail inserts below, because every detail
        ' row is keyed by it.
        command.CommandText = "SELECT MAX(CheckupNumber) AS CheckupNumber FROM CHECKUP WHERE CheckupNumber LIKE '" & Year(Now()).ToString() & "%' ORDER BY CheckupNumber DESC"
        reader = command.ExecuteReader
        command.Dispose()
        ChkNum = "000001"
        If reader.Read Then
            If Not IsDBNull(reader("CheckupNumber")) Then
                ChkNum = (Long.Parse(Strings.Right((reader("CheckupNumber").ToString()), 6)) + 1).ToString
                Dim ki As Integer = 0
                For ki = Len(ChkNum) To 5
                    ChkNum = "0" + ChkNum
                Next
            End If
        End If
        reader.Close()
        ChkNum = Year(Now()).ToString() & ChkNum
        command.Parameters.Clear()
        command.CommandText = "INSERT INTO CHECKUP VALUES(@ChkNum,@Pid,@CTime,@CaseNumber)"
        command.Parameters.AddWithValue("@ChkNum", ChkNum)
        command.Parameters.AddWithValue("@Pid", lblpid.Text.Trim())
        ' The time is sent as formatted text with a 12-hour clock and an AM/PM marker, not as a
        ' date value.
        command.Parameters.AddWithValue("@CTime", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        command.Parameters.AddWithValue("@CaseNumber", CaseNumber)
        command.ExecuteNonQuery()
        command.Dispose()
        Dim t As Integer
        ' Every detail grid below saves its columns from index 1 onward, and column 0 is never
        ' written. A grid with no rows inserts nothing into its table.
        For t = 0 To dgObserve.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO OBSERVATION VALUES(@ChkNum,@Value1,@Value2)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgObserve.Rows(t).Cells(1).Value.ToString)
            command.Parameters.AddWithValue("@Value2", dgObserve.Rows(t).Cells(2).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next t
        Dim i As Integer
        For i = 0 To dgInvest.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO INVESTIGATION VALUES(@ChkNum,@Value1,@Value2,@Value3)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgInvest.Rows(i).Cells(1).Value.ToString)
            command.Parameters.AddWithValue("@Value2", dgInvest.Rows(i).Cells(2).Value.ToString)
            command.Parameters.AddWithValue("@Value3", dgInvest.Rows(i).Cells(3).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next i

        Dim d As Integer
        For d = 0 To dgDiagnosis.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO DIAGNOSIS VALUES(@ChkNum,@Value1,@Value2)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgDiagnosis.Rows(d).Cells(1).Value.ToString)
            command.Parameters.AddWithValue("@Value2", dgDiagnosis.Rows(d).Cells(2).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next d

        Dim p As Integer
        For p = 0 To dgTrtPlan.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO TREATMENTPLAN VALUES(@ChkNum,@Value1)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgTrtPlan.Rows(p).Cells(1).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next p

        Dim td As Integer
        For td = 0 To dgTrtDone.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO TREATMENTDONE VALUES(@ChkNum,@Value1)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgTrtDone.Rows(td).Cells(1).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next td

        Dim trd As Integer
        For trd = 0 To dgTrtData.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO TREATMENTDATA VALUES(@ChkNum,@Value1,@Value2,@Value3,@Value4)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgTrtData.Rows(trd).Cells(1).Value.ToString)
            command.Parameters.AddWithValue("@Value2", dgTrtData.Rows(trd).Cells(2).Value.ToString)
            command.Parameters.AddWithValue("@Value3", dgTrtData.Rows(trd).Cells(3).Value.ToString)
            command.Parameters.AddWithValue("@Value4", dgTrtData.Rows(trd).Cells(4).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next trd

        Dim u As Integer
        For u = 0 To dgPrescribe.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO PRESCRIPTION VALUES(@ChkNum,@Value1,@Value2,@Value3,@Value4)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgPrescribe.Rows(u).Cells(1).Value.ToString)
            command.Parameters.AddWithValue("@Value2", dgPrescribe.Rows(u).Cells(2).Value.ToString)
            ' Removing commas before Val matters because Val stops at the first character it
            ' cannot read. For "1,250.50", Val would return 1, but after removing the comma it
            ' returns 1250.5.
            command.Parameters.AddWithValue("@Value3", Val(dgPrescribe.Rows(u).Cells(3).Value.ToString.Replace(",", "")))
            command.Parameters.AddWithValue("@Value4", Val(dgPrescribe.Rows(u).Cells(4).Value.ToString.Replace(",", "")))
            command.ExecuteNonQuery()
            command.Dispose()
        Next u
        'Other Details
        command.Parameters.Clear()
        command.CommandText = "INSERT INTO OTHERDETAILS VALUES(@ChkNum,@Other)"
        command.Parameters.AddWithValue("@ChkNum", ChkNum)
        ' This row is written even when txtOther is blank, so each saved checkup gets exactly one
        ' OTHERDETAILS row.
        command.Parameters.AddWithValue("@Other", txtOther.Text.Trim())
        command.ExecuteNonQuery()
        command.Dispose()

        Dim ct As Integer

        For ct = 0 To dgInstruct.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO INSTRUCTION VALUES(@ChkNum,@Value1)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Value1", dgInstruct.Rows(ct).Cells(1).Value.ToString)
            command.ExecuteNonQuery()
            command.Dispose()
        Next ct


        'Invoice
        command.Parameters.Clear()
        ' The invoice reuses the checkup number and timestamp. Its total comes from the
        ' lblFeesTotal label, not from summing dgFees.
        command.CommandText = "INSERT INTO INVOICE VALUES(@ChkNum,@CTime,@Name,@RefBy,@Total)"
        command.Parameters.AddWithValue("@ChkNum", ChkNum)
        command.Parameters.AddWithValue("@CTime", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"))
        command.Parameters.AddWithValue("@Name", txtname.Text.Trim())
        command.Parameters.AddWithValue("@RefBy", cmbRef.Text.Trim)
        command.Parameters.AddWithValue("@Total", Val(lblFeesTotal.Text.Trim().Replace(",", "")))
        command.ExecuteNonQuery()
        command.Dispose()

        Dim X As Integer
        For X = 0 To dgFees.Rows.Count - 1
            command.Parameters.Clear()
            command.CommandText = "INSERT INTO INVOICEITEMS VALUES(@ChkNum,@Item,@Amount)"
            command.Parameters.AddWithValue("@ChkNum", ChkNum)
            command.Parameters.AddWithValue("@Item", dgFees.Rows(X).Cells(1).Value.ToString)
            ' Commas are stripped here for the same reason as in the prescription amounts, so a
            ' grouped figure is parsed whole.
            command.Parameters.AddWithValue("@Amount", Val(dgFees.Rows(X).Cells(2).Value.ToString.Replace(",", "")))
            command.ExecuteNonQuery()
            command.Dispose()
        Next X

        'APQ
        command.Parameters.Clear()
        ' Each checkbox is stored as its numeric CheckState value: 0 for unchecked, 1 for checked
        ' and 2 for indeterminate. The values follow the checkup number in a fixed order that must
        ' match the APQ table's columns.
        command.CommandText = "INSERT INTO APQ VALUES('" & ChkNum & "'," & Val(chkReviewAPQ.CheckState) & "," & Val(chkObsAPQ.CheckState) & "," & Val(chkInvestAPQ.CheckState) & "," & Val(chkDiaAPQ.CheckState) & "," & Val(chkOtherAPQ.CheckState) & "," & Val(chkTrtPlanAPQ.CheckState) & "," & Val(chkTrtDoneAPQ.CheckState) & "," & Val(chkPcrbAPQ.CheckState) & "," & Val(chkInstructAPQ.CheckState) & "," & Val(chkComplaintAPQ.CheckState) & "," & Val(ChkTrtDataAPQ.CheckState) & "," & Val(ChkTrtDoctorAPQ.CheckState) & "," & Val(chkPcrbFees.CheckState) & ")"
        command.ExecuteNonQuery()
        command.Dispose()

        'Appointment Status Changer
        command.CommandText = "UPDATE APPOINTMENT SET Status='Over' WHERE AppDate=@AppDate AND ID=@AppID"
        command.Parameters.AddWithValue("@AppDate", AppUPLocalDate)
        command.Parameters.AddWithValue("@AppID", AppUPLocalID)
        command.ExecuteNonQuery()
        command.Dispose()
        con.Close()
        End Using
    End Sub

End Class
