' A Windows form for maintaining lookup lists held in SQL Server tables: case topics, treatment
' lists, observations, diagnoses, investigations, frequencies, instructions, reviews, complaints
' and addresses. On load the form becomes a child of MDIMain, and loader fills one grid per table,
' then reads the FORMATCHECKUP row to label the observation and diagnosis panels. The treatment
' text boxes show the placeholder word "Treatment" and enable their Add button only when they hold
' other text. Add goes through saver, which skips existing values, or SaverTrtApp, which replaces
' them. A click on a grid's Delete cell calls delete and then removes the row, and each helper
' opens its own connection built from ServerName.
Imports System.Data.SqlClient

Partial Public Class TemplateEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape closes the form from any focused control that lets the key reach this form-level
    ''' handler.
    ''' </summary>
    Private Sub Reference_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Whatever state the window is in, it is put back to Normal while the form closes.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    'Loader
    Private Sub Reference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MdiParent must be set before loader runs so the form and its filled grids appear inside
        ' MDIMain.
        Me.MdiParent = MDIMain
        loader()
    End Sub

#Region "SUBS,FUNCTIONS"

    ''' <summary>
    ''' Reads every lookup table over one connection, in a fixed order, and also sets the Obs1,
    ''' Obs2, Dia1 and Dia2 values used for the panel captions.
    ''' </summary>
    Private Sub loader()
        Dim sqlCon As New SqlConnection
        Dim sqlReader As SqlDataReader
        Dim sqlCmd As SqlCommand
        Dim Limit As String
        sqlCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"

        ' The connection stays open across every query below and is closed only after the
        ' FORMATCHECKUP read.
        sqlCon.Open()

        sqlCmd = sqlCon.CreateCommand : sqlCmd.CommandText = "SELECT * FROM EDITCASETOPIC ORDER BY CaseTopic ASC"
        ' Each reader is closed before the next ExecuteReader, because a SqlConnection allows only
        ' one open reader at a time unless multiple active result sets are enabled.
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()

        ' Each grid is cleared before filling, so a repeated load replaces the rows rather than
        ' appending duplicates. Column 0 of every grid gets the literal text "Delete", which the
        ' CellContentClick handlers treat as the delete button.
        dgCase.Rows.Clear()
        While (sqlReader.Read())
            dgCase.Rows.Add("Delete", sqlReader("CaseTopic"))
        End While
        sqlReader.Close()
        'Treatment Appointment
        sqlCmd.CommandText = "SELECT * FROM EDITAPPTRT"
        ' Unlike the other lists, this query has no ORDER BY, so rows appear in whatever order the
        ' server returns them.
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgTrtApp.Rows.Clear()
        While (sqlReader.Read())
            ' A stored Limit of -1 is shown as "Unlimited". SaverTrtApp writes -1 when the user
            ' leaves "Limit" or "Unlimited" in the limit box, so the value survives a round trip.
            ' Any other number is shown unchanged.
            Limit = sqlReader("Limit").ToString()
            If Limit = "-1" Then Limit = "Unlimited"
            dgTrtApp.Rows.Add("Delete", sqlReader("Treatment"), Limit)
        End While
        sqlReader.Close()
        'Treatment Plan
        sqlCmd.CommandText = "SELECT * FROM EDITPLANTRT ORDER BY Treatment ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgTrtPlan.Rows.Clear()
        While (sqlReader.Read())
            dgTrtPlan.Rows.Add("Delete", sqlReader("Treatment"))
        End While
        sqlReader.Close()
        'Treatment Done
        sqlCmd.CommandText = "SELECT * FROM EDITDONETRT ORDER BY Treatment ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgTrtDone.Rows.Clear()
        While (sqlReader.Read())
            dgTrtDone.Rows.Add("Delete", sqlReader("Treatment"))
        End While
        sqlReader.Close()
        'Observation
        sqlCmd.CommandText = "SELECT * FROM EDITOBSREG ORDER BY Obs ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgObsReg.Rows.Clear()
        While (sqlReader.Read())
            dgObsReg.Rows.Add("Delete", sqlReader("Obs"))
        End While
        sqlReader.Close()
        'ObservationValue
        sqlCmd.CommandText = "SELECT * FROM EDITOBSVALUE ORDER BY Obs ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgObs.Rows.Clear()
        While (sqlReader.Read())
            dgObs.Rows.Add("Delete", sqlReader("Obs"))
        End While
        sqlReader.Close()
        'Diagnosis
        sqlCmd.CommandText = "SELECT * FROM EDITDIAREG ORDER BY Dia ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgDiaReg.Rows.Clear()
        While (sqlReader.Read())
            dgDiaReg.Rows.Add("Delete", sqlReader("Dia"))
        End While
        sqlReader.Close()
        'DiagnosisValue
        sqlCmd.CommandText = "SELECT * FROM EDITDIAVALUE ORDER BY Dia ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgDia.Rows.Clear()
        While (sqlReader.Read())
            dgDia.Rows.Add("Delete", sqlReader("Dia"))
        End While
        sqlReader.Close()
        'Investigations
        sqlCmd.CommandText = "SELECT * FROM EDITINVEST ORDER BY Invest ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgInvest.Rows.Clear()
        While (sqlReader.Read())
            dgInvest.Rows.Add("Delete", sqlReader("Invest"))
        End While
        sqlReader.Close()
        'Frequency
        sqlCmd.CommandText = "SELECT * FROM EDITFREQUENCY ORDER BY Frequency ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgFrequency.Rows.Clear()
        While (sqlReader.Read())
            dgFrequency.Rows.Add("Delete", sqlReader("Frequency"))
        End While
        sqlReader.Close()
        'Instructions
        sqlCmd.CommandText = "SELECT * FROM EDITINSTRUCT ORDER BY Instruct ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgInstruct.Rows.Clear()
        While (sqlReader.Read())
            dgInstruct.Rows.Add("Delete", sqlReader("Instruct"))
        End While
        sqlReader.Close()
        'Review
        sqlCmd.CommandText = "SELECT * FROM EDITREVIEW ORDER BY Review ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgReview.Rows.Clear()
        While (sqlReader.Read())
            dgReview.Rows.Add("Delete", sqlReader("Review"))
        End While
        sqlReader.Close()
        'Complaints
        sqlCmd.CommandText = "SELECT * FROM EDITCOMPLAINT ORDER BY Complaint ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgComplaint.Rows.Clear()
        While (sqlReader.Read())
            dgComplaint.Rows.Add("Delete", sqlReader("Complaint"))
        End While
        sqlReader.Close()
        'Address
        sqlCmd.CommandText = "SELECT * FROM EDITADDRESS ORDER BY ShortName ASC"
        sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgAddress.Rows.Clear()
        While (sqlReader.Read())
            ' Address rows carry two data columns: the short name, which is also the sort key, and
            ' the full address.
            dgAddress.Rows.Add("Delete", sqlReader("ShortName"), sqlReader("Address"))
        End While
        sqlReader.Close()
        'Format Checkup
        sqlCmd.CommandText = "SELECT * FROM FORMATCHECKUP" : sqlReader = sqlCmd.ExecuteReader : sqlCmd.Dispose()
        ' Only the first FORMATCHECKUP row is read. If the table is empty, Obs1, Obs2, Dia1 and
        ' Dia2 keep the values they already had.
        If sqlReader.Read Then
            Obs1 = sqlReader("Obs1") : Obs2 = sqlReader("Obs2") : Dia1 = sqlReader("Dia1") : Dia2 = sqlReader("Dia2")
        End If
        sqlReader.Close()

        sqlCon.Close()

        ' The two observation panels and the two diagnosis panels are captioned from the
        ' FORMATCHECKUP values. For example, with Obs1 = "A", the label reads "OBSERVATION A", and
        ' the same value goes into the grid header and the text box.
        lblObsReg.Text = "OBSERVATION " & Obs1 : lblObsVal.Text = "OBSERVATION " & Obs2

        dgObsReg.Columns(1).HeaderText = "Observation" & Obs1 : dgObs.Columns(1).HeaderText = "Observation" & Obs2

        txtObsReg.Text = Obs1 : txtObs.Text = Obs2

        lblDiaReg.Text = "DIAGNOSIS " & Dia1 : lblDiaVal.Text = "DIAGNOSIS " & Dia2

        dgDiaReg.Columns(1).HeaderText = "Diagnosis " & Dia1 : dgDia.Columns(1).HeaderText = "Diagnosis " & Dia2

        txtDiaReg.Text = Dia1 : txtDia.Text = Dia2

    End Sub
    'Delete
    Private Sub delete(ByVal Tb As String, ByVal Att As String, ByVal Col As String)
        ' Tb and Att become part of the SQL text, while the value to match is passed as the @Col
        ' parameter. Callers therefore pass fixed table and column names.
        Dim sqlCon As New SqlConnection
        Dim sqlCmd As SqlCommand
        sqlCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()

        ' The Finally block closes the connection even when the DELETE throws. The exception
        ' itself still reaches the caller, where the grid handlers absorb it.
        Try
        ' The value is compared with =, so only rows holding exactly this value are deleted.
        sqlCmd = sqlCon.CreateCommand : sqlCmd.CommandText = "DELETE FROM " & Tb & " WHERE " & Att & " = @Col"
        sqlCmd.Parameters.AddWithValue("@Col", Col)
        sqlCmd.ExecuteNonQuery()

        Finally
        sqlCon.Close()
        End Try
    End Sub

    'Saver
    Function saver(ByVal Tb As String, ByVal Att As String, ByVal Col As String) As Integer
        ' Returns 1 when Col was inserted and 0 when a row with that exact value already exists.
        ' The click handlers use this result to decide whether to add a grid row or show the
        ' "already exists" message.
        Dim sqlCon As New SqlConnection
        Dim sqlReader As SqlDataReader
        Dim sqlCmd As SqlCommand
        sqlCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()

        sqlCmd = sqlCon.CreateCommand
        sqlCmd.CommandText = "SELECT " & Att & " FROM " & Tb & " WHERE " & Att & " = @Col"
        sqlCmd.Parameters.AddWithValue("@Col", Col)

        sqlReader = sqlCmd.ExecuteReader : sqlCmd.Dispose()
        ' When the lookup finds a row, nothing is written. The reader and connection are closed
        ' before returning 0.
        If sqlReader.Read() Then
            sqlReader.Close()

            sqlCon.Close()
            Return 0
        Else
            sqlReader.Close()

            ' The INSERT reuses the @Col parameter added for the SELECT and supplies just that one
            ' value, so it relies on the table taking a single value per row.
            sqlCmd.CommandText = "INSERT INTO " & Tb & " VALUES(@Col)"
            sqlCmd.ExecuteNonQuery() : sqlCmd.Dispose()

            sqlCon.Close()

            Return 1
        End If
    End Function

    'Saver
    Private Sub SaverTrtApp(ByVal Tb As String, ByVal Att As String, ByVal Col As String, ByVal col1 As String)
        ' Works as an upsert: any row with this treatment is deleted first and a new row is
        ' inserted with the limit. The grid is then rebuilt from the table, so no duplicate
        ' message is ever shown for appointment treatments.
        Dim sqlCon As New SqlConnection
        Dim sqlReader As SqlDataReader
        Dim sqlCmd As SqlCommand
        Dim Limit As String
        sqlCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()

        Try
        sqlCmd = sqlCon.CreateCommand : sqlCmd.CommandText = "DELETE FROM " & Tb & " WHERE " & Att & " = @Col" : sqlCmd.Parameters.AddWithValue("@Col", Col) : sqlCmd.ExecuteNonQuery() : sqlCmd.Dispose()
        ' The placeholder "Limit" and the display word "Unlimited" are both stored as -1.
        ' Assigning the number to the String variable col1 turns it into the text "-1".
        If col1 = "Limit" Or col1 = "Unlimited" Then : col1 = -1 : End If
        ' The same command object is reused, so @Col from the DELETE is still attached. Only @col1
        ' has to be added for the two-value INSERT.
        sqlCmd.CommandText = "INSERT INTO " & Tb & " VALUES(@Col,@col1)" : sqlCmd.Parameters.AddWithValue("@col1", col1) : sqlCmd.ExecuteNonQuery() : sqlCmd.Dispose()

        ' Reloads the whole table instead of adding one row, because the old row for this
        ' treatment may already be shown in the grid.
        sqlCmd.CommandText = "SELECT * FROM " & Tb : sqlReader = sqlCmd.ExecuteReader() : sqlCmd.Dispose()
        dgTrtApp.Rows.Clear()
        While (sqlReader.Read())
            Limit = sqlReader("Limit").ToString()
            If Limit = "-1" Then Limit = "Unlimited"
            dgTrtApp.Rows.Add("Delete", sqlReader("Treatment"), Limit)
        End While
        sqlReader.Close()

        Finally
        sqlCon.Close()
        End Try
    End Sub

    'Saver Address
    Function SaverAddress(ByVal Tb As String, ByVal Att As String, ByVal Col As String, ByVal col1 As String) As Integer
        ' Like saver, but it inserts a second value alongside the key. Only the first value, Col,
        ' is checked for duplicates, so two entries with the same short name cannot coexist even
        ' if their addresses differ.
        Dim sqlCon As New SqlConnection
        Dim sqlReader As SqlDataReader
        Dim sqlCmd As SqlCommand
        sqlCon.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        sqlCon.Open()

        sqlCmd = sqlCon.CreateCommand
        sqlCmd.CommandText = "SELECT " & Att & " FROM " & Tb & " WHERE " & Att & " = @Col"
        sqlCmd.Parameters.AddWithValue("@Col", Col)

        sqlReader = sqlCmd.ExecuteReader : sqlCmd.Dispose()
        If sqlReader.Read() Then
            sqlReader.Close()

            sqlCon.Close()
            Return 0
        Else
            sqlReader.Close()

            ' The two-value INSERT fills the table's columns in order: first the checked key, then
            ' col1.
            sqlCmd.CommandText = "INSERT INTO " & Tb & " VALUES(@Col,@col1)" : sqlCmd.Parameters.AddWithValue("@col1", col1) : sqlCmd.ExecuteNonQuery() : sqlCmd.Dispose()

            sqlCon.Close()
            Return 1
        End If
    End Function

#End Region

    'Treatment Appointment
    Private Sub txtTrtApp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtApp.GotFocus
        ' The box uses "Treatment" as placeholder text. It is cleared on focus and restored on
        ' LostFocus whenever the box is left blank.
        If txtTrtApp.Text.Trim = "Treatment" Then
            txtTrtApp.Text = ""
        End If
    End Sub
    Private Sub txtTrtApp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtApp.KeyPress
        ' On the appointment box, Enter moves focus to the limit box rather than saving, since an
        ' appointment treatment also needs a limit.
        If e.KeyChar = ChrW(13) Then
            txtTrtAppLimit.Focus() : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
        Else
            ' Square brackets are rejected with a beep, and a typed apostrophe is replaced with a
            ' backtick, so stored values contain no apostrophes.
            If e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub txtTrtApp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtApp.LostFocus
        If txtTrtApp.Text.Trim = "" Then
            txtTrtApp.Text = "Treatment"
        End If
    End Sub
    Private Sub txtTrtApp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtApp.TextChanged
        ' The Add button stays disabled while the box is blank or shows only the placeholder. The
        ' click handler repeats this check because it can also be called directly.
        If txtTrtApp.Text.Trim <> "" And txtTrtApp.Text.Trim <> "Treatment" Then
            cmdTrtApp.Enabled = True
        Else : cmdTrtApp.Enabled = False
        End If
    End Sub

    'Treatment Plan
    Private Sub txttrtPlan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtPlan.GotFocus
        If txtTrtPlan.Text.Trim = "Treatment" Then
            txtTrtPlan.Text = ""
        End If
    End Sub
    Private Sub txttrtPlan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtPlan.KeyPress
        ' Enter here calls the Add handler directly, so the plan treatment is saved without
        ' clicking the button.
        If e.KeyChar = ChrW(13) Then
            cmdTrtPlan_Click(sender, e) : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
        Else
            If e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub txttrtPlan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtPlan.LostFocus
        If txtTrtPlan.Text.Trim = "" Then
            txtTrtPlan.Text = "Treatment"
        End If
    End Sub
    Private Sub txttrtPlan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtPlan.TextChanged
        If txtTrtPlan.Text.Trim <> "" And txtTrtPlan.Text.Trim <> "Treatment" Then
            cmdTrtPlan.Enabled = True
        Else : cmdTrtPlan.Enabled = False
        End If
    End Sub
    'Treatment Done
    Private Sub txttrtDone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtDone.GotFocus
        If txtTrtDone.Text.Trim = "Treatment" Then
            txtTrtDone.Text = ""
        End If
    End Sub
    Private Sub txttrtDone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtDone.KeyPress
        If e.KeyChar = ChrW(13) Then
            ' Enter saves the "done" treatment through the same path as the Add button.
            cmdtrtDone_Click(sender, e) : e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then : e.Handled = True : Beep()
        Else
            If e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        End If
    End Sub
    Private Sub txttrtDone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtDone.LostFocus
        If txtTrtDone.Text.Trim = "" Then
            txtTrtDone.Text = "Treatment"
        End If
    End Sub
    Private Sub txttrtDone_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrtDone.TextChanged
        If txtTrtDone.Text.Trim <> "" And txtTrtDone.Text.Trim <> "Treatment" Then
            cmdTrtDone.Enabled = True
        Else : cmdTrtDone.Enabled = False
        End If
    End Sub


    'Treatment Appointment
    Private Sub cmdTrtApp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrtApp.Click
        If txtTrtApp.Text.Trim <> "" And txtTrtApp.Text.Trim <> "Treatment" Then
            ' Pasted text bypasses the KeyPress filter, so apostrophes are replaced again before
            ' saving.
            txtTrtApp.Text = txtTrtApp.Text.Trim.Replace("'", "`")
            ' The grid is refreshed inside SaverTrtApp, so this handler adds no row itself.
            Me.SaverTrtApp("EDITAPPTRT", "Treatment", txtTrtApp.Text.Trim, txtTrtAppLimit.Text.Trim)
            ' After saving, the limit box goes back to its "Limit" placeholder, which would be
            ' stored as -1 if left unchanged.
            txtTrtApp.Text = "" : txtTrtAppLimit.Text = "Limit" : txtTrtApp.Focus()
        End If
    End Sub
    'Treatment Plan
    Private Sub cmdTrtPlan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrtPlan.Click
        If txtTrtPlan.Text.Trim <> "" And txtTrtPlan.Text.Trim <> "Treatment" Then
            txtTrtPlan.Text = txtTrtPlan.Text.Trim.Replace("'", "`")
            ' A grid row is added only when saver reports a new insert (1). When it returns 0, the
            ' text stays in the box and a warning is shown.
            If Me.saver("EDITPLANTRT", "Treatment", txtTrtPlan.Text.Trim) = 1 Then
                Me.dgTrtPlan.Rows.Add("Delete", txtTrtPlan.Text.Trim) : txtTrtPlan.Text = "" : txtTrtPlan.Focus()
            Else : MsgBox("Treatment already exists.", MsgBoxStyle.Exclamation, "Existing Treatment")
            End If
        End If
    End Sub
    'Treatment Done
    Private Sub cmdtrtDone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTrtDone.Click
        If txtTrtDone.Text.Trim <> "" And txtTrtDone.Text.Trim <> "Treatment" Then
            txtTrtDone.Text = txtTrtDone.Text.Trim.Replace("'", "`")
            If Me.saver("EDITDONETRT", "Treatment", txtTrtDone.Text.Trim) = 1 Then
                Me.dgTrtDone.Rows.Add("Delete", txtTrtDone.Text.Trim) : txtTrtDone.Text = "" : txtTrtDone.Focus()
            Else : MsgBox("Treatment already exists.", MsgBoxStyle.Exclamation, "Existing Treatment")
            End If
        End If
    End Sub

    'Treatment Appointment
    Private Sub dgTrtApp_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtApp.CellContentClick
        ' Any exception raised while reading the current cell or deleting the row ends the handler
        ' without a message. In that case the grid and the table may not have been changed.
        Try
            With dgTrtApp
                Dim indexRow = .CurrentCell.RowIndex
                ' Only clicks in column 0, the "Delete" text cell added by loader, act. Clicks in
                ' other columns are ignored.
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' Before deleting, the treatment and its displayed limit are copied back
                        ' into the input boxes so the entry can be edited and re-added. A limit
                        ' shown as "Unlimited" is saved again as -1.
                        txtTrtApp.Text = .CurrentRow.Cells(1).Value.ToString
                        txtTrtAppLimit.Text = .CurrentRow.Cells(2).Value.ToString
                        ' The database row is deleted before the grid row is removed. If delete
                        ' throws, the Catch skips RemoveAt and the row stays visible.
                        txtTrtApp.Focus() : Me.delete("EDITAPPTRT", "Treatment", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(indexRow)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    'Treatment Plan
    Private Sub dgTrtPlan_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtPlan.CellContentClick
        ' Same confirm-then-delete flow as the appointment grid, applied to EDITPLANTRT. The
        ' deleted text is left in the box for re-entry.
        Try
            With dgTrtPlan
                Dim indexRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtTrtPlan.Text = .CurrentRow.Cells(1).Value.ToString
                        txtTrtPlan.Focus() : Me.delete("EDITPLANTRT", "Treatment", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(indexRow)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub
    'Treatment Done
    Private Sub dgTrtDone_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtDone.CellContentClick
        ' Same flow again for EDITDONETRT. Any exception ends the handler silently, leaving the
        ' grid row in place.
        Try
            With dgTrtDone
                Dim indexRow = .CurrentCell.RowIndex
                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        txtTrtDone.Text = .CurrentRow.Cells(1).Value.ToString
                        txtTrtDone.Focus() : Me.delete("EDITDONETRT", "Treatment", .CurrentRow.Cells(1).Value.ToString)
                        .Rows.RemoveAt(indexRow)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub


End Class
