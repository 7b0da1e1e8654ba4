' Handles the data-entry boxes of the checkup form: treatments, observations, investigations,
' diagnoses and fees are typed into combo and text boxes, and an Add button or the Enter key
' appends them as rows to their grids. The Save and Delete buttons act on the whole checkup. Most
' boxes share a placeholder pattern: GotFocus clears the prompt, LostFocus restores it when the
' box is left blank, and TextChanged enables the matching Add button only for real input. Key
' handlers refuse square brackets with a beep and turn apostrophes into backticks, and some boxes
' pass focus onward on Enter so a row can be built from the keyboard. Fee rates come from the FEES
' table of the DOCTORSTORAGE SQL Server database on the host in ServerName, and the shared flag
' EnAlt, when 1, makes three boxes swallow one key press.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports AForge.Video.DirectShow
Imports AForge.Video
Imports MySql.Data.Types
Imports System.Data.SqlClient

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

#Region "Wider Variables"
#End Region

    ''' <summary>
    ''' Adds the typed treatment to dgTrtDone with "Delete" in the first column, so a click there
    ''' removes it, then offers a matching fee. TrtFees runs before the box is reset because it
    ''' reads cmbTrtDone.Text; resetting first would make it search for the "Treatment Done" prompt.
    ''' </summary>
    Private Sub cmdTrtDoneAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrtDoneAdd.Click
        If cmbTrtDone.Text.Trim <> "Treatment Done" And cmbTrtDone.Text.Trim <> "" Then
            ' Apostrophes are stored as backticks, the same substitution the key handler makes for
            ' typed text.
            cmbTrtDone.Text = cmbTrtDone.Text.Trim.Replace("'", "`")
            dgTrtDone.Rows.Add("Delete", cmbTrtDone.Text.Trim)
            TrtFees()
            cmbTrtDone.Text = "Treatment Done"
            cmbTrtDone.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Looks for a fee whose name appears anywhere inside the treatment text, because the LIKE
    ''' wraps each fee Name in wildcards: a treatment "Scaling and polishing" matches a fee named
    ''' "Scaling". Only the first matching row is read. If the user answers Yes, it is added to
    ''' dgFees. With no match nothing is shown.
    ''' </summary>
    Private Sub TrtFees()
        Dim cnFee As New SqlClient.SqlConnection
        Dim cmdFee As SqlClient.SqlCommand
        Dim drFee As SqlClient.SqlDataReader
        ' Built from ServerName and aimed at its SQLEXPRESS instance; the same string is repeated
        ' in each database method of this file.
        cnFee.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        cnFee.Open()
        cmdFee = cnFee.CreateCommand
        cmdFee.CommandText = "SELECT F.Name, F.Rate AS Rate FROM FEES F WHERE @Treatment LIKE '%'+F.Name+'%'"
        cmdFee.Parameters.AddWithValue("@Treatment", cmbTrtDone.Text.Trim)
        drFee = cmdFee.ExecuteReader
        ' Disposing the command does not close the reader, which stays readable until drFee.Close
        ' below.
        cmdFee.Dispose()
        If drFee.Read Then
            If MsgBox("Do you want to add the fees of " & drFee.Item("Name") & " to the invoice?", MsgBoxStyle.YesNo, "Fees") = MsgBoxResult.Yes Then
                ' Row layout matches cmdFeesAdd_Click: Delete marker, name, amount with two
                ' decimals and regional grouping, so a Rate of 1500 shows as 1,500.00.
                dgFees.Rows.Add("Delete", drFee.Item("Name"), FormatNumber(drFee.Item("Rate"), 2))
            End If
        End If
        drFee.Close()
        cnFee.Close()
    End Sub
    ''' <summary>
    ''' Removes a treatment row after confirmation, but only when the click lands in column 0, the
    ''' "Delete" cell written by cmdTrtDoneAdd_Click. The row index is captured before the prompt so
    ''' the clicked row is the one removed.
    ''' </summary>
    Private Sub dgTrtDone_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtDone.CellContentClick
        Try
            With dgTrtDone
                j = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, Title:="Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Entering the box clears the "Treatment Done" prompt; cmbTrtDone_LostFocus puts it back when
    ''' nothing was typed.
    ''' </summary>
    Private Sub cmbTrtDone_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrtDone.GotFocus
        If cmbTrtDone.Text.Trim = "Treatment Done" Then cmbTrtDone.Text = ""
    End Sub
    ''' <summary>
    ''' The button is enabled only for real text. The Enter path in cmbTrtDone_KeyPress calls the
    ''' handler directly, which is why cmdTrtDoneAdd_Click repeats the test.
    ''' </summary>
    Private Sub cmbTrtDone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrtDone.TextChanged
        If cmbTrtDone.Text.Trim = "Treatment Done" Or cmbTrtDone.Text.Trim = "" Then
            cmdTrtDoneAdd.Enabled = False
        Else
            cmdTrtDoneAdd.Enabled = True
        End If
    End Sub
    Private Sub cmbTrtDone_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrtDone.LostFocus
        If cmbTrtDone.Text.Trim = "" Then cmbTrtDone.Text = "Treatment Done"
    End Sub
    ''' <summary>
    ''' Obs2 serves as this box's prompt, cleared here and restored by cmbObsValue_LostFocus.
    ''' </summary>
    Private Sub cmbObsValue_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObsValue.GotFocus
        If cmbObsValue.Text.Trim = Obs2 Then cmbObsValue.Text = ""
    End Sub
    ''' <summary>
    ''' Enter submits through cmdObsAdd_Click, passing the key event as its EventArgs. Brackets are
    ''' refused with a beep, and an apostrophe becomes a backtick before it reaches the text.
    ''' </summary>
    Private Sub cmbObsValue_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbObsValue.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdObsAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub cmbObsValue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObsValue.LostFocus
        If cmbObsValue.Text.Trim = "" Then cmbObsValue.Text = Obs2
    End Sub
    Private Sub cmbInvest_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvest.GotFocus
        If cmbInvest.Text.Trim = "Investigation" Then cmbInvest.Text = ""
    End Sub
    Private Sub cmbInvest_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbInvest.KeyPress
        ' When EnAlt is 1, the next key press is swallowed and EnAlt goes back to 0, so exactly
        ' one key is ignored. Otherwise Enter moves to the note box instead of adding, so
        ' investigation and note are typed in sequence.
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                txtInvestNote.Focus()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    Private Sub cmbInvest_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvest.LostFocus
        If cmbInvest.Text.Trim = "" Then cmbInvest.Text = "Investigation"
    End Sub
    ''' <summary>
    ''' cmdInvestAdd_Click does not test the text itself, so this enabling rule is what keeps the
    ''' "Investigation" prompt out of dgInvest.
    ''' </summary>
    Private Sub cmbInvest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvest.TextChanged
        If cmbInvest.Text.Trim = "Investigation" Or cmbInvest.Text.Trim = "" Then
            cmdInvestAdd.Enabled = False
        Else
            cmdInvestAdd.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Dia1 serves as the region box prompt, cleared on entry and restored by cmbDiaReg_LostFocus.
    ''' </summary>
    Private Sub cmbDiaReg_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaReg.GotFocus
        If cmbDiaReg.Text.Trim = Dia1 Then cmbDiaReg.Text = ""
    End Sub
    ''' <summary>
    ''' Enter moves on to the value box; EnAlt swallows one key press exactly as in
    ''' cmbInvest_KeyPress.
    ''' </summary>
    Private Sub cmbDiaReg_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbDiaReg.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                cmbDiaValue.Focus()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    Private Sub cmbDiaReg_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaReg.LostFocus
        If cmbDiaReg.Text.Trim = "" Then cmbDiaReg.Text = Dia1
    End Sub
    Private Sub cmbDiaValue_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaValue.GotFocus
        If cmbDiaValue.Text.Trim = Dia2 Then cmbDiaValue.Text = ""
    End Sub
    ''' <summary>
    ''' Enter in the value box completes the diagnosis row through cmdDiaAdd_Click, so region then
    ''' value can be entered without the mouse.
    ''' </summary>
    Private Sub cmbDiaValue_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbDiaValue.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdDiaAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub cmbDiaValue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaValue.LostFocus
        If cmbDiaValue.Text.Trim = "" Then cmbDiaValue.Text = Dia2
    End Sub
    Private Sub cmbDiaValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDiaValue.SelectedIndexChanged
    End Sub
    Private Sub cmdDiaAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiaAdd.Click
        ' And binds tighter than Or, so a row is added when either the region or the value holds
        ' real text. For example, a typed region with the value box still showing Dia2 passes.
        If cmbDiaReg.Text.Trim <> Dia1 And cmbDiaReg.Text.Trim <> "" Or cmbDiaValue.Text.Trim <> Dia2 And cmbDiaValue.Text.Trim <> "" Then
            cmbDiaReg.Text.Trim.Replace("'", "`")
            cmbDiaValue.Text.Trim.Replace("'", "`")
            ' A box still showing its prompt is stored as an empty string, so that example becomes
            ' a row with the region and an empty value.
            If cmbDiaReg.Text.Trim = Dia1 Then cmbDiaReg.Text = ""
            If cmbDiaValue.Text.Trim = Dia2 Then cmbDiaValue.Text = ""
            dgDiagnosis.Rows.Add("Delete", cmbDiaReg.Text.Trim, cmbDiaValue.Text.Trim)
            ' Both prompts are put back. When focus then lands on the region box,
            ' cmbDiaReg_GotFocus clears Dia1 again, ready for the next entry.
            cmbDiaReg.Text = Dia1
            cmbDiaValue.Text = Dia2
            cmbDiaReg.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter adds the treatment through cmdTrtDoneAdd_Click; the bracket and apostrophe filtering
    ''' matches the other boxes.
    ''' </summary>
    Private Sub cmbTrtDone_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbTrtDone.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdTrtDoneAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub cmbMedPrd_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMedPrd.GotFocus
        If cmbMedPrd.Text.Trim = "Period" Then cmbMedPrd.Text = ""
    End Sub
    Private Sub cmbMedPrd_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMedPrd.LostFocus
        If cmbMedPrd.Text.Trim = "" Then cmbMedPrd.Text = "Period"
    End Sub
    Private Sub cmbFeesParticulars_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFeesParticulars.GotFocus
        If cmbFeesParticulars.Text.Trim = "Particulars" Then cmbFeesParticulars.Text = ""
    End Sub
    ''' <summary>
    ''' Enter moves to the amount box, which txtFeesAmount_KeyPress then submits on its own Enter;
    ''' EnAlt swallows one key press as elsewhere.
    ''' </summary>
    Private Sub cmbFeesParticulars_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles cmbFeesParticulars.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                txtFeesAmount.Focus()
                e.Handled = True
                Exit Sub
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = "`"
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    Private Sub cmbFeesParticulars_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFeesParticulars.LostFocus
        If cmbFeesParticulars.Text.Trim = "" Then cmbFeesParticulars.Text = "Particulars"
    End Sub
    Private Sub cmbFeesParticulars_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFeesParticulars.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Every edit resets the amount to its "Amount" prompt. For real text, one query is run per
    ''' change for a Rate whose Name matches through LIKE. No wildcards are added, so only a name
    ''' equal to the text matches, unless the text itself contains % or _. A found Rate of 250 is
    ''' shown as 250.00; with no match the prompt stays.
    ''' </summary>
    Private Sub cmbFeesParticulars_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFeesParticulars.TextChanged
        Dim cnFees As SqlConnection
        Dim cmdFees As SqlCommand
        Dim drFees As SqlDataReader
        txtFeesAmount.Text = "Amount"
        If cmbFeesParticulars.Text.Trim = "Particulars" Or cmbFeesParticulars.Text.Trim = "" Then
            cmdFeesAdd.Enabled = False
        Else
            cmdFeesAdd.Enabled = True
            cnFees = New SqlClient.SqlConnection
            cnFees.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
            cnFees.Open()
            cmdFees = cnFees.CreateCommand
            cmdFees.CommandText = "SELECT Rate FROM FEES WHERE Name LIKE @Name"
            cmdFees.Parameters.AddWithValue("@Name", cmbFeesParticulars.Text.Trim)
            drFees = cmdFees.ExecuteReader
            cmdFees.Dispose()
            If drFees.Read Then
                txtFeesAmount.Text = FormatNumber(Val(drFees.Item("Rate")), 2)
            End If
            drFees.Close()
            cnFees.Close()
        End If
    End Sub
    ''' <summary>
    ''' Val reads the amount with commas removed, so "1,250.00" gives 1250. The "Amount" prompt or
    ''' an empty box gives 0, which is refused with a message and returns focus to the amount box.
    ''' </summary>
    Private Sub cmdFeesAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFeesAdd.Click
        If cmbFeesParticulars.Text.Trim <> "Particulars" And cmbFeesParticulars.Text.Trim <> "" Then
            If Val(txtFeesAmount.Text.Trim.Replace(",", "")) = 0 Then
                MsgBox("Don't leave Amount field blank.", MsgBoxStyle.Exclamation, Title:="Validation")
                txtFeesAmount.Focus()
            Else
                cmbFeesParticulars.Text.Trim.Replace("'", "`")
                ' The amount is parsed and formatted again to two decimals, keeping the same
                ' column layout as the rows added by TrtFees.
                dgFees.Rows.Add("Delete", cmbFeesParticulars.Text.Trim, FormatNumber(Val(txtFeesAmount.Text.Trim.Replace(",", "")), 2))
                txtFeesAmount.Text = ""
                cmbFeesParticulars.Text = "Particulars"
                cmbFeesParticulars.Focus()
            End If
        End If
    End Sub
    Private Sub txtFeesAmount_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeesAmount.GotFocus
        If txtFeesAmount.Text.Trim = "Amount" Then txtFeesAmount.Text = ""
    End Sub
    ''' <summary>
    ''' Accepts only digits, Backspace and a single decimal point; Enter submits through
    ''' cmdFeesAdd_Click. The loop scans the current text for a point, so with "12.5" in the box a
    ''' second "." beeps and is dropped. Commas and every other character are refused with a beep.
    ''' </summary>
    Private Sub txtFeesAmount_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles txtFeesAmount.KeyPress
        Dim x, y As Int32
        If e.KeyChar = Chr(13) Then
            cmdFeesAdd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            If Asc(e.KeyChar) <> Asc(".") And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            ElseIf Asc(e.KeyChar) = Asc(".") Then
                y = Len(txtFeesAmount.Text)
                For x = 1 To y
                    If Mid(txtFeesAmount.Text, x, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub txtFeesAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeesAmount.LostFocus
        If txtFeesAmount.Text.Trim = "" Then txtFeesAmount.Text = "Amount"
    End Sub
    Private Sub cmbObsReg_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObsReg.LostFocus
        If cmbObsReg.Text.Trim = "" Then cmbObsReg.Text = Obs1
    End Sub
    Private Sub txtInvestNote_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestNote.GotFocus
        If txtInvestNote.Text.Trim = "Note" Then txtInvestNote.Text = ""
    End Sub
    ''' <summary>
    ''' The note box gets the same bracket and apostrophe filtering, but Enter has no special action
    ''' here.
    ''' </summary>
    Private Sub txtInvestNote_KeyPress(ByVal sender As System.Object, ByVal e As KeyPressEventArgs) Handles txtInvestNote.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtInvestNote_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInvestNote.LostFocus
        If txtInvestNote.Text.Trim = "" Then txtInvestNote.Text = "Note"
    End Sub
    ''' <summary>
    ''' The row holds the Delete marker, the investigation, the note (a blank or untouched note
    ''' becomes "-"), RepLink, and the "View" and "..." cells. RepLink is reset to "Blank"
    ''' afterwards so the next row does not carry the previous value.
    ''' </summary>
    Private Sub cmdInvestAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvestAdd.Click
        cmbInvest.Text = cmbInvest.Text.Trim.Replace("'", "`")
        txtInvestNote.Text = txtInvestNote.Text.Trim.Replace("'", "`")
        If txtInvestNote.Text.Trim = "Note" Or txtInvestNote.Text.Trim = "" Then txtInvestNote.Text = "-"
        dgInvest.Rows.Add("Delete", cmbInvest.Text.Trim, txtInvestNote.Text.Trim, RepLink, "View", "...")
        cmbInvest.Text = "Investigation"
        txtInvestNote.Text = "Note"
        RepLink = "Blank"
        cmbInvest.Focus()
    End Sub
    ''' <summary>
    ''' The Enabled test makes a direct call do nothing while the button is disabled. After
    ''' confirmation, the CHECKUP row for ChkNum is deleted, with a Nothing ChkNum sent as an empty
    ''' string. Then cmdNew_Click clears the form, the current dgDateTime row is dropped, and
    ''' CaseLoader reloads the case list.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim cnDel As SqlConnection
        Dim cmdDel As SqlCommand
        If cmdDelete.Enabled = True Then
            If MsgBox("Are you sure want to delete this Checkup detail?" & vbNewLine &
                      "This will result in loss of all associated data.", MsgBoxStyle.YesNo, Title:="Alert") = MsgBoxResult.Yes Then
                cnDel = New SqlClient.SqlConnection
                cnDel.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
                cnDel.Open()
                cmdDel = cnDel.CreateCommand
                ' LIKE is given ChkNum without wildcards, so it matches only an equal
                ' CheckupNumber unless the value contains % or _.
                cmdDel.CommandText = "DELETE FROM CHECKUP WHERE CheckupNumber LIKE @ChkNum"
                cmdDel.Parameters.AddWithValue("@ChkNum", If(ChkNum, ""))
                cmdDel.ExecuteNonQuery()
                cmdDel.Dispose()
                cnDel.Close()
                MsgBox("Checkup deleted successfully.", MsgBoxStyle.Information, Title:="Delete")
                cmdNew_Click(sender, e)
                ' Removes whichever dgDateTime row is current after cmdNew_Click has run.
                dgDateTime.Rows.RemoveAt(dgDateTime.CurrentCell.RowIndex)
                CaseLoader()
            End If
        End If
    End Sub
    ''' <summary>
    ''' updt of 0 takes the save path: Saver writes the checkup and updt becomes 1, so later clicks
    ''' take the update path through AdderDeleter. A new save also lists the checkup in dgDateTime,
    ''' dgOldPresc and dgOldFees with the same time text and ChkNum, sorts the first two descending
    ''' and calls ColourChanger. Answering No in either branch leaves through Exit Sub, so none of
    ''' the follow-up steps run.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If cmdSave.Enabled = True Then
            If updt = 0 Then
                If MsgBox("Are you sure want to save this checkup?", MsgBoxStyle.YesNo, Title:="Save") = MsgBoxResult.Yes Then
                    Saver()
                    updt = 1
                    certiDate = tmCTime.Value
                    ' The pattern gives a two-digit day, full month name, four-digit year, 12-hour
                    ' clock with seconds and an AM/PM designator.
                    dgDateTime.Rows.Add(tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum, "View")
                    dgOldPresc.Rows.Add("Load", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum)
                    dgOldFees.Rows.Add("Load", tmCTime.Value.ToString("dd MMMM yyyy hh:mm:ss tt"), ChkNum)
                    dgDateTime.Sort(ColumnDateTime, System.ComponentModel.ListSortDirection.Descending)
                    dgOldPresc.Sort(ColumnOldPresc, System.ComponentModel.ListSortDirection.Descending)
                    ColourChanger()
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("Are you sure want to update this checkup?", MsgBoxStyle.YesNo, Title:="Update") = MsgBoxResult.Yes Then
                    AdderDeleter()
                Else
                    Exit Sub
                End If
            End If
            ' These steps run after either branch, once the confirmation was answered
            ' Yes.
            PatUpdater()
            stockCalculator()
            ReviewSaver()
            AllergySaver()
            ComplaintSaver()
            ' CaseLoader refreshes the case list before CheckupDisplayer is given CaseNumber and 1
            ' to show the checkup again.
            CaseLoader()
            CheckupDisplayer(CaseNumber, 1)
        End If
    End Sub
End Class
