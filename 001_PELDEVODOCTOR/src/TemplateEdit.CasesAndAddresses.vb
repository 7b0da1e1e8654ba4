' Maintains four editable lookup lists on the template form: complaints, case topics, frequencies
' and short-name/address pairs, each shown in a grid whose column 0 holds a "Delete" button. Each
' text box shows its own name as a placeholder, restores it on LostFocus and clears it on
' GotFocus, and its TextChanged handler treats that placeholder like empty text when enabling an
' add button. Add handlers replace apostrophes with backticks, call saver or SaverAddress and
' append a grid row only when the call returns 1. Delete clicks confirm, copy the value back into
' the text box, call delete with the same list key and column used when saving, then drop the grid
' row.
Partial Public Class TemplateEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Putting the placeholder back makes txtComplaint_TextChanged see "Complaint" and disable
    ''' cmdComplaint.
    ''' </summary>
    Private Sub txtComplaint_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComplaint.LostFocus
        If Me.txtComplaint.Text.Trim = "" Then
            Me.txtComplaint.Text = "Complaint"
        End If
    End Sub

    Private Sub txtComplaint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComplaint.TextChanged
        ' Both the empty check and the placeholder check run on trimmed text, so "  Complaint "
        ' also counts as empty.
        If Me.txtComplaint.Text.Trim <> "" And Me.txtComplaint.Text.Trim <> "Complaint" Then
            Me.cmdComplaint.Enabled = True
        Else
            Me.cmdComplaint.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' CellContentClick fires for content in any column, so only column 0 leads to a delete. Any
    ''' exception, such as a Nothing CurrentCell or cell value, is swallowed, and the row stays if
    ''' it happens before RemoveAt.
    ''' </summary>
    Private Sub dgComplaint_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgComplaint.CellContentClick
        Try
            With Me.dgComplaint
                ' The index is read before the dialog and focus change, and RemoveAt uses this
                ' stored index.
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The removed value goes back into the text box, so it can be edited and
                        ' added again.
                        Me.txtComplaint.Text = .CurrentRow.Cells(1).Value.ToString
                        Me.txtComplaint.Focus()
                        ' "EDITCOMPLAINT" and "Complaint" name which list and column to delete
                        ' from; delete runs before the grid row is removed.
                        delete("EDITCOMPLAINT", "Complaint", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(rowIndex)
                    End If
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtTrtAppLimit_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtAppLimit.GotFocus
        If Me.txtTrtAppLimit.Text.Trim = "Limit" Then
            Me.txtTrtAppLimit.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs cmdTrtApp_Click. Digits, "." and Backspace (ChrW(8)) pass; any other key is
    ''' swallowed with a beep, so "7" and "." are accepted but "a" is not.
    ''' </summary>
    Private Sub txtTrtAppLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtAppLimit.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdTrtApp_Click(sender, e)
            ' Handled stops the Enter key from reaching the TextBox itself after the add has run.
            e.Handled = True
        ElseIf (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) Then
            If Not (Asc(e.KeyChar) = Asc(".")) And Not e.KeyChar = ChrW(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtTrtAppLimit_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtAppLimit.LostFocus
        If Me.txtTrtAppLimit.Text.Trim = "" Then
            Me.txtTrtAppLimit.Text = "Limit"
        End If
    End Sub

    Private Sub txtCase_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCase.GotFocus
        If Me.txtCase.Text.Trim = "Case" Then
            Me.txtCase.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs cmdCase_Click, square brackets are refused, and a typed apostrophe becomes a
    ''' backtick, matching what cmdCase_Click stores.
    ''' </summary>
    Private Sub txtCase_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCase.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdCase_Click(sender, e)
            e.Handled = True
        ElseIf (e.KeyChar = "[" Or e.KeyChar = "]") Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtCase_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCase.LostFocus
        If Me.txtCase.Text.Trim = "" Then
            Me.txtCase.Text = "Case"
        End If
    End Sub

    Private Sub txtCase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCase.TextChanged
        ' This text box enables cmdTrtPlan; cmdCase is not toggled here, and cmdCase_Click checks
        ' the text itself.
        If Me.txtCase.Text.Trim <> "" And Me.txtCase.Text.Trim <> "Case" Then
            Me.cmdTrtPlan.Enabled = True
        Else
            Me.cmdTrtPlan.Enabled = False
        End If
    End Sub

    Private Sub cmdCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCase.Click
        ' The check is repeated because txtCase_KeyPress calls this handler directly on Enter,
        ' bypassing any button state.
        If Me.txtCase.Text.Trim <> "" And Me.txtCase.Text.Trim <> "Case" Then
            ' Pasted text never passes through KeyPress, so apostrophes are replaced again here;
            ' for example "Dr's" becomes "Dr`s" before saving.
            Me.txtCase.Text = Me.txtCase.Text.Trim.Replace("'", "`")
            ' saver returning 1 means the value was stored; any other result is reported as an
            ' existing case and adds no row.
            If saver("EDITCASETOPIC", "CaseTopic", (Me.txtCase.Text).Trim) = 1 Then
                Me.dgCase.Rows.Add(New Object() {"Delete", Me.txtCase.Text.Trim})
                ' Clearing while the box still has focus leaves it empty rather than showing the
                ' placeholder, and TextChanged then disables the button.
                Me.txtCase.Text = ""
                Me.txtCase.Focus()
            Else
                MsgBox("Case already exists.", MsgBoxStyle.Exclamation, "Existing Case")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as cmdCase_Click, keyed on "EDITFREQUENCY" and the "Frequency" column; Enter in
    ''' txtFrequency also calls it directly.
    ''' </summary>
    Private Sub cmdFrequency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFrequency.Click
        If Me.txtFrequency.Text.Trim <> "" And Me.txtFrequency.Text.Trim <> "Frequency" Then
            Me.txtFrequency.Text = Me.txtFrequency.Text.Trim.Replace("'", "`")
            If saver("EDITFREQUENCY", "Frequency", (Me.txtFrequency.Text).Trim) = 1 Then
                Me.dgFrequency.Rows.Add(New Object() {"Delete", Me.txtFrequency.Text.Trim})
                Me.txtFrequency.Text = ""
                Me.txtFrequency.Focus()
            Else
                MsgBox("Frequency already exists.", MsgBoxStyle.Exclamation, "Existing Frequency")
            End If
        End If
    End Sub

    Private Sub txtFrequency_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrequency.GotFocus
        If Me.txtFrequency.Text.Trim = "Frequency" Then
            Me.txtFrequency.Text = ""
        End If
    End Sub

    Private Sub txtFrequency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrequency.KeyPress
        If e.KeyChar = ChrW(13) Then
            cmdFrequency_Click(sender, e)
            e.Handled = True
        ElseIf (e.KeyChar = "[" Or e.KeyChar = "]") Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtFrequency_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrequency.LostFocus
        If Me.txtFrequency.Text.Trim = "" Then
            Me.txtFrequency.Text = "Frequency"
        End If
    End Sub

    Private Sub txtFrequency_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrequency.TextChanged
        ' Unlike the case box, this one enables its own add button, cmdFrequency.
        If Me.txtFrequency.Text.Trim <> "" And Me.txtFrequency.Text.Trim <> "Frequency" Then
            Me.cmdFrequency.Enabled = True
        Else
            Me.cmdFrequency.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors dgComplaint_CellContentClick for the frequency list; the value returns to
    ''' txtFrequency before delete runs.
    ''' </summary>
    Private Sub dgFrequency_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFrequency.CellContentClick
        Try
            With Me.dgFrequency
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        Me.txtFrequency.Text = .CurrentRow.Cells(1).Value.ToString
                        Me.txtFrequency.Focus()
                        delete("EDITFREQUENCY", "Frequency", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(rowIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the other grid delete handlers, using "EDITCASETOPIC" and "CaseTopic" as in
    ''' cmdCase_Click.
    ''' </summary>
    Private Sub dgCase_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCase.CellContentClick
        Try
            With Me.dgCase
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        Me.txtCase.Text = .CurrentRow.Cells(1).Value.ToString
                        Me.txtCase.Focus()
                        delete("EDITCASETOPIC", "CaseTopic", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(rowIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        loader()
    End Sub

    Private Sub txtShortName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.GotFocus
        If Me.txtShortName.Text.Trim = "Short Name" Then
            Me.txtShortName.Text = ""
        End If
    End Sub

    Private Sub txtShortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtShortName.KeyPress
        ' Enter moves to txtAddress instead of saving, so a short name and its address are entered
        ' as a pair.
        If e.KeyChar = ChrW(13) Then
            Me.txtAddress.Focus()
            e.Handled = True
        ElseIf (e.KeyChar = "[" Or e.KeyChar = "]") Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtShortName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.LostFocus
        If Me.txtShortName.Text.Trim = "" Then
            Me.txtShortName.Text = "Short Name"
        End If
    End Sub

    Private Sub txtShortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShortName.TextChanged
        ' Only the short name gates cmdAddress, so an address may be left empty.
        If Me.txtShortName.Text.Trim <> "" And Me.txtShortName.Text.Trim <> "Short Name" Then
            Me.cmdAddress.Enabled = True
        Else
            Me.cmdAddress.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Saves a short-name/address pair; the short name decides whether the add is allowed.
    ''' </summary>
    Private Sub cmdAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddress.Click
        If Me.txtShortName.Text.Trim <> "" And Me.txtShortName.Text.Trim <> "Short Name" Then
            Me.txtShortName.Text = Me.txtShortName.Text.Trim.Replace("'", "`")
            ' The "Address" placeholder becomes empty text, so a pair such as short name "Main"
            ' with an untouched address box saves ("Main", "") rather than the word "Address".
            If Me.txtAddress.Text.Trim = "Address" Then Me.txtAddress.Text = ""
            Me.txtAddress.Text = Me.txtAddress.Text.Trim.Replace("'", "`")
            ' SaverAddress returning 1 means success; anything else is reported as an existing
            ' address and leaves the text boxes unchanged.
            If SaverAddress("EDITADDRESS", "ShortName", (Me.txtShortName.Text).Trim, (Me.txtAddress.Text).Trim) = 1 Then
                Me.dgAddress.Rows.Add(New Object() {"Delete", Me.txtShortName.Text.Trim, Me.txtAddress.Text.Trim})
                Me.txtShortName.Text = ""
                Me.txtAddress.Text = ""
                Me.txtShortName.Focus()
            Else
                MsgBox("Address already exists.", MsgBoxStyle.Exclamation, "Existing Address")
            End If
        End If
    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        If Me.txtAddress.Text.Trim = "Address" Then
            Me.txtAddress.Text = ""
        End If
    End Sub

    Private Sub txtAddress_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddress.KeyPress
        ' There is no Enter branch here, so Enter is left to the TextBox and does not save the
        ' pair.
        If (e.KeyChar = "[" Or e.KeyChar = "]") Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtAddress_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.LostFocus
        If Me.txtAddress.Text.Trim = "" Then
            Me.txtAddress.Text = "Address"
        End If
    End Sub

    ''' <summary>
    ''' Both cells are copied back into the text boxes, but delete uses only the short name in
    ''' column 1. A Nothing in either cell throws before delete runs, and the exception is
    ''' swallowed.
    ''' </summary>
    Private Sub dgAddress_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAddress.CellContentClick
        Try
            With Me.dgAddress
                Dim rowIndex As Integer = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        Me.txtShortName.Text = .CurrentRow.Cells(1).Value.ToString
                        Me.txtAddress.Text = .CurrentRow.Cells(2).Value.ToString
                        Me.txtShortName.Focus()
                        delete("EDITADDRESS", "ShortName", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(rowIndex)
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class
