' Maintains the form's pick lists. Each list has a text box, an add button and a grid whose rows
' start with a Delete cell. While a box is empty and unfocused it shows placeholder text, and its
' focus handlers swap that placeholder out and back. Its TextChanged handler enables the add
' button only for real entries. Pressing Enter runs the same add routine as the button, which
' trims the entry, turns apostrophes into backticks and adds a grid row only when saver returns 1.
' Clicking a Delete cell asks for confirmation, copies the value back into its box, passes it to
' delete and removes the row.
Imports System
Imports System.IO.Ports
Imports System.Net.Mail
Imports AForge
Imports AForge.Video
Imports AForge.Video.DirectShow
Partial Public Class TemplateEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the placeholder held in Obs2 so the user starts typing in an empty box; any other
    ''' text is left in place so it can be edited.
    ''' </summary>
    Private Sub txtObs_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObs.GotFocus
        If txtObs.Text.Trim = Obs2 Then txtObs.Text = ""
    End Sub

    ''' <summary>
    ''' Enter (character 13) is marked handled so it is not inserted, and it submits through
    ''' cmdObs_Click. That routine repeats the empty and placeholder check itself, so Enter does
    ''' nothing while the button is disabled. Square brackets are refused with a beep. A typed
    ''' apostrophe is swapped for a backtick before it reaches the box, matching the replacement the
    ''' add routine applies to pasted text.
    ''' </summary>
    Private Sub txtObs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdObs_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Restores the Obs2 placeholder when the box is blank or only spaces. Setting Text raises
    ''' TextChanged, which disables cmdObs again.
    ''' </summary>
    Private Sub txtObs_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObs.LostFocus
        If txtObs.Text.Trim = "" Then txtObs.Text = Obs2
    End Sub

    ''' <summary>
    ''' Because LostFocus writes the placeholder into Text, this check is what stops the placeholder
    ''' itself from being accepted as an entry. Example: "   " trims to empty and disables the
    ''' button, while " rash " trims to "rash" and enables it.
    ''' </summary>
    Private Sub txtObs_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObs.TextChanged
        If txtObs.Text.Trim <> "" And txtObs.Text.Trim <> Obs2 Then
            cmdObs.Enabled = True
        Else
            cmdObs.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same placeholder swap as txtObs, except that txtObsReg compares against Obs1.
    ''' </summary>
    Private Sub txtObsReg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObsReg.GotFocus
        If txtObsReg.Text.Trim = Obs1 Then txtObsReg.Text = ""
    End Sub

    ''' <summary>
    ''' Same key rules as txtObs_KeyPress: Enter runs cmdObsReg_Click, brackets are refused with a
    ''' beep and apostrophes become backticks.
    ''' </summary>
    Private Sub txtObsReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObsReg.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdObsReg_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Puts the Obs1 placeholder back when txtObsReg is left blank.
    ''' </summary>
    Private Sub txtObsReg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObsReg.LostFocus
        If txtObsReg.Text.Trim = "" Then txtObsReg.Text = Obs1
    End Sub

    ''' <summary>
    ''' Enables cmdObsReg only for trimmed text that is neither empty nor Obs1.
    ''' </summary>
    Private Sub txtObsReg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtObsReg.TextChanged
        If txtObsReg.Text.Trim <> "" And txtObsReg.Text.Trim <> Obs1 Then
            cmdObsReg.Enabled = True
        Else
            cmdObsReg.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' txtDia uses Dia2 as its placeholder and is otherwise handled like txtObs.
    ''' </summary>
    Private Sub txtDia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.GotFocus
        If txtDia.Text.Trim = Dia2 Then txtDia.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdDia_Click; brackets and apostrophes are treated as in txtObs_KeyPress.
    ''' </summary>
    Private Sub txtDia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDia.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdDia_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Refills the Dia2 placeholder when the box is left blank.
    ''' </summary>
    Private Sub txtDia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.LostFocus
        If txtDia.Text.Trim = "" Then txtDia.Text = Dia2
    End Sub

    ''' <summary>
    ''' Enables cmdDia only for trimmed text that is neither empty nor Dia2.
    ''' </summary>
    Private Sub txtDia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.TextChanged
        If txtDia.Text.Trim <> "" And txtDia.Text.Trim <> Dia2 Then
            cmdDia.Enabled = True
        Else
            cmdDia.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Re-checks the entry because Enter calls this directly, bypassing the button's Enabled state.
    ''' Apostrophes are replaced again because pasted text never passes through KeyPress. For
    ''' example, "  left knee's swelling " is trimmed and then passed on as "left knee`s swelling".
    ''' saver receives two fixed strings for this list plus the cleaned value, and only a return of
    ''' 1 counts as success. On success the value is appended to dgObs after a Delete cell, the box
    ''' is cleared (which disables cmdObs) and focus returns for the next entry. Any other return is
    ''' reported as a duplicate, and the typed text is kept.
    ''' </summary>
    Private Sub cmdObs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdObs.Click
        If txtObs.Text.Trim <> "" And txtObs.Text.Trim <> Obs2 Then
            Dim formatform As String = txtObs.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITOBSVALUE", "Obs", formatform) = 1 Then
                dgObs.Rows.Add("Delete", formatform)
                txtObs.Text = ""
                txtObs.Focus()
            Else
                MsgBox("Observation value already exists.", MsgBoxStyle.Exclamation, "Existing Observation Value")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as cmdObs_Click against txtDia and dgDia. A value is added to the grid only after
    ''' saver returns 1, so a refused value never appears in dgDia.
    ''' </summary>
    Private Sub cmdDia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDia.Click
        If txtDia.Text.Trim <> "" And txtDia.Text.Trim <> Dia2 Then
            Dim formatform As String = txtDia.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITDIAVALUE", "Dia", formatform) = 1 Then
                dgDia.Rows.Add("Delete", formatform)
                txtDia.Text = ""
                txtDia.Focus()
            Else
                MsgBox("Diagnosis Value already exists.", MsgBoxStyle.Exclamation, "Existing Diagnosis Value")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the grid's current cell is in column 0, the Delete cell written by the add
    ''' routine. It reads CurrentCell rather than the event arguments, so the row acted on is
    ''' whichever row is current.
    ''' </summary>
    Private Sub dgObs_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgObs.CellContentClick
        ' Any exception, for example from a null Value in cell 1, is swallowed without a message.
        ' If it occurs before RemoveAt, the row stays in the grid.
        Try
            With dgObs
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' Copying the value back into txtObs enables cmdObs through TextChanged,
                        ' so a mistaken deletion can be re-added by pressing Enter.
                        txtObs.Text = .CurrentRow.Cells(1).Value.ToString
                        txtObs.Focus()
                        ' delete gets the same two strings that cmdObs_Click passed to saver, and
                        ' it runs before RemoveAt while CurrentRow still points at the chosen row.
                        delete("EDITOBSVALUE", "Obs", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors dgObs_CellContentClick for dgDia, refilling txtDia and removing the row only after
    ''' delete has been called.
    ''' </summary>
    Private Sub dgDia_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDia.CellContentClick
        Try
            With dgDia
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtDia.Text = .CurrentRow.Cells(1).Value.ToString
                        txtDia.Focus()
                        delete("EDITDIAVALUE", "Dia", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same add steps as cmdObs_Click, using the Dia1 placeholder and dgDiaReg. It passes the same
    ''' column string, Dia, as cmdDia_Click but a different first string.
    ''' </summary>
    Private Sub cmdDiaReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiaReg.Click
        If txtDiaReg.Text.Trim <> "" And txtDiaReg.Text.Trim <> Dia1 Then
            Dim formatform As String = txtDiaReg.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITDIAREG", "Dia", formatform) = 1 Then
                dgDiaReg.Rows.Add("Delete", formatform)
                txtDiaReg.Text = ""
                txtDiaReg.Focus()
            Else
                MsgBox("Diagnosis Region already exists.", MsgBoxStyle.Exclamation, "Existing Diagnosis Region")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the Dia1 placeholder when txtDiaReg gains focus.
    ''' </summary>
    Private Sub txtDiaReg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaReg.GotFocus
        If txtDiaReg.Text.Trim = Dia1 Then txtDiaReg.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdDiaReg_Click; brackets are refused and apostrophes become backticks, as in the
    ''' other boxes.
    ''' </summary>
    Private Sub txtDiaReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiaReg.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdDiaReg_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Puts Dia1 back when txtDiaReg is left blank, which also disables cmdDiaReg.
    ''' </summary>
    Private Sub txtDiaReg_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaReg.LostFocus
        If txtDiaReg.Text.Trim = "" Then txtDiaReg.Text = Dia1
    End Sub

    ''' <summary>
    ''' Enables cmdDiaReg only for trimmed text that is neither empty nor Dia1.
    ''' </summary>
    Private Sub txtDiaReg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiaReg.TextChanged
        If txtDiaReg.Text.Trim <> "" And txtDiaReg.Text.Trim <> Dia1 Then
            cmdDiaReg.Enabled = True
        Else
            cmdDiaReg.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same add steps as cmdObs_Click with the Obs1 placeholder. A value accepted by saver is
    ''' appended to dgObsReg.
    ''' </summary>
    Private Sub cmdObsReg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdObsReg.Click
        If txtObsReg.Text.Trim <> "" And txtObsReg.Text.Trim <> Obs1 Then
            Dim formatform As String = txtObsReg.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITOBSREG", "Obs", formatform) = 1 Then
                dgObsReg.Rows.Add("Delete", formatform)
                txtObsReg.Text = ""
                txtObsReg.Focus()
            Else
                MsgBox("Observation Region already exists.", MsgBoxStyle.Exclamation, "Existing Observation Region")
            End If
        End If
    End Sub

    ''' <summary>
    ''' This list compares against the literal "Instruction" rather than a field, so this text must
    ''' stay identical to the one written in txtInstruct_LostFocus. Otherwise the placeholder could
    ''' be submitted as an entry.
    ''' </summary>
    Private Sub cmdInstruct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInstruct.Click
        If txtInstruct.Text.Trim <> "" And txtInstruct.Text.Trim <> "Instruction" Then
            Dim formatform As String = txtInstruct.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITINSTRUCT", "Instruct", formatform) = 1 Then
                dgInstruct.Rows.Add("Delete", formatform)
                txtInstruct.Text = ""
                txtInstruct.Focus()
            Else
                MsgBox("Instruction already exists.", MsgBoxStyle.Exclamation, "Existing Instruction")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the literal "Instruction" placeholder on focus.
    ''' </summary>
    Private Sub txtInstruct_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstruct.GotFocus
        If txtInstruct.Text.Trim = "Instruction" Then txtInstruct.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdInstruct_Click; bracket and apostrophe handling matches the other boxes.
    ''' </summary>
    Private Sub txtInstruct_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInstruct.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdInstruct_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Writes "Instruction" back when the box is left blank.
    ''' </summary>
    Private Sub txtInstruct_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstruct.LostFocus
        If txtInstruct.Text.Trim = "" Then txtInstruct.Text = "Instruction"
    End Sub

    ''' <summary>
    ''' Enables cmdInstruct only for trimmed text that is neither empty nor "Instruction".
    ''' </summary>
    Private Sub txtInstruct_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstruct.TextChanged
        If txtInstruct.Text.Trim <> "" And txtInstruct.Text.Trim <> "Instruction" Then
            cmdInstruct.Enabled = True
        Else
            cmdInstruct.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Like cmdInstruct_Click, this uses a literal placeholder, "Investigation", which must match
    ''' the text set in txtInvest_LostFocus.
    ''' </summary>
    Private Sub cmdInvest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInvest.Click
        If txtInvest.Text.Trim <> "" And txtInvest.Text.Trim <> "Investigation" Then
            Dim formatform As String = txtInvest.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITINVEST", "Invest", formatform) = 1 Then
                dgInvest.Rows.Add("Delete", formatform)
                txtInvest.Text = ""
                txtInvest.Focus()
            Else
                MsgBox("Investigation already exists.", MsgBoxStyle.Exclamation, "Existing Investigation")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Investigation" placeholder on focus.
    ''' </summary>
    Private Sub txtInvest_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvest.GotFocus
        If txtInvest.Text.Trim = "Investigation" Then txtInvest.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdInvest_Click; brackets are refused with a beep and apostrophes become
    ''' backticks.
    ''' </summary>
    Private Sub txtInvest_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInvest.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdInvest_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Writes "Investigation" back when the box is left blank.
    ''' </summary>
    Private Sub txtInvest_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvest.LostFocus
        If txtInvest.Text.Trim = "" Then txtInvest.Text = "Investigation"
    End Sub

    ''' <summary>
    ''' Enables cmdInvest only for trimmed text that is neither empty nor "Investigation".
    ''' </summary>
    Private Sub txtInvest_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvest.TextChanged
        If txtInvest.Text.Trim <> "" And txtInvest.Text.Trim <> "Investigation" Then
            cmdInvest.Enabled = True
        Else
            cmdInvest.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors dgObs_CellContentClick for dgObsReg and txtObsReg. Refilling the box enables
    ''' cmdObsReg so the removed value can be re-added.
    ''' </summary>
    Private Sub dgObsReg_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgObsReg.CellContentClick
        Try
            With dgObsReg
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtObsReg.Text = .CurrentRow.Cells(1).Value.ToString
                        txtObsReg.Focus()
                        delete("EDITOBSREG", "Obs", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same confirm, refill, delete and remove sequence for dgInvest; exceptions are again
    ''' swallowed silently.
    ''' </summary>
    Private Sub dgInvest_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInvest.CellContentClick
        Try
            With dgInvest
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtInvest.Text = .CurrentRow.Cells(1).Value.ToString
                        txtInvest.Focus()
                        delete("EDITINVEST", "Invest", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence for dgDiaReg, passing the first string and the Dia column string that
    ''' cmdDiaReg_Click used.
    ''' </summary>
    Private Sub dgDiaReg_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDiaReg.CellContentClick
        Try
            With dgDiaReg
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtDiaReg.Text = .CurrentRow.Cells(1).Value.ToString
                        txtDiaReg.Focus()
                        delete("EDITDIAREG", "Dia", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence for dgInstruct, refilling txtInstruct before the row is removed.
    ''' </summary>
    Private Sub dgInstruct_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgInstruct.CellContentClick
        Try
            With dgInstruct
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtInstruct.Text = .CurrentRow.Cells(1).Value.ToString
                        txtInstruct.Focus()
                        delete("EDITINSTRUCT", "Instruct", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the literal placeholder "Review" and otherwise repeats cmdObs_Click. Only a saver
    ''' result of 1 adds the row to dgReview.
    ''' </summary>
    Private Sub cmdReview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReview.Click
        If txtReview.Text.Trim <> "" And txtReview.Text.Trim <> "Review" Then
            Dim formatform As String = txtReview.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITREVIEW", "Review", formatform) = 1 Then
                dgReview.Rows.Add("Delete", formatform)
                txtReview.Text = ""
                txtReview.Focus()
            Else
                MsgBox("Systemic Review already exists.", MsgBoxStyle.Exclamation, "Existing Systemic Review")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Review" placeholder on focus.
    ''' </summary>
    Private Sub txtReview_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReview.GotFocus
        If txtReview.Text.Trim = "Review" Then txtReview.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdReview_Click; bracket and apostrophe handling matches the other boxes.
    ''' </summary>
    Private Sub txtReview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReview.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdReview_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Writes "Review" back when the box is left blank.
    ''' </summary>
    Private Sub txtReview_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReview.LostFocus
        If txtReview.Text.Trim = "" Then txtReview.Text = "Review"
    End Sub

    ''' <summary>
    ''' Enables cmdReview only for trimmed text that is neither empty nor "Review".
    ''' </summary>
    Private Sub txtReview_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReview.TextChanged
        If txtReview.Text.Trim <> "" And txtReview.Text.Trim <> "Review" Then
            cmdReview.Enabled = True
        Else
            cmdReview.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same confirm, refill, delete and remove sequence for dgReview and txtReview.
    ''' </summary>
    Private Sub dgReview_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReview.CellContentClick
        Try
            With dgReview
                Dim index As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtReview.Text = .CurrentRow.Cells(1).Value.ToString
                        txtReview.Focus()
                        delete("EDITREVIEW", "Review", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(index)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the literal placeholder "Complaint". Because the guard is checked here as well, an
    ''' Enter press on an empty or placeholder box adds nothing, whatever state cmdComplaint is in.
    ''' </summary>
    Private Sub cmdComplaint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdComplaint.Click
        If txtComplaint.Text.Trim <> "" And txtComplaint.Text.Trim <> "Complaint" Then
            Dim formatform As String = txtComplaint.Text.Trim
            formatform = formatform.Replace("'", "`")
            If saver("EDITCOMPLAINT", "Complaint", formatform) = 1 Then
                dgComplaint.Rows.Add("Delete", formatform)
                txtComplaint.Text = ""
                txtComplaint.Focus()
            Else
                MsgBox("Chief Complaint already exists.", MsgBoxStyle.Exclamation, "Existing Chief Complaint")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the "Complaint" placeholder when txtComplaint gains focus.
    ''' </summary>
    Private Sub txtComplaint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComplaint.GotFocus
        If txtComplaint.Text.Trim = "Complaint" Then txtComplaint.Text = ""
    End Sub

    ''' <summary>
    ''' Enter runs cmdComplaint_Click and is marked handled; brackets are refused with a beep, and
    ''' apostrophes become backticks as in the other boxes.
    ''' </summary>
    Private Sub txtComplaint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComplaint.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdComplaint_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

End Class
