' Drives patient entry and the day's appointment grid on the main form. Entry fields filter keys
' and move focus to a set next field on Enter. Changing lblPID reloads the patient record and
' photo and locks or unlocks the fields. cmdPending and cmdOver fill dgdoc with one date's
' appointments of one status. Enter in dgdoc's first four columns edits, deletes, promotes or
' opens a checkup for the row in j, passing the choice on through shared fields such as Idu,
' appDltDate, PatID, AppUPID and AppUPDate.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ServiceProcess
Imports System.Net.Mail
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' While this is 1, cmbPGroup_KeyPress swallows exactly one keypress and then resets it to 0.
    ''' </summary>
    Dim EnAlt As Integer
    ''' <summary>
    ''' Same filter as the other text fields: Enter moves on to the primary contact box, "[" and "]"
    ''' are refused with a beep, and a typed apostrophe is stored as a backtick, so no single quote
    ''' reaches the text.
    ''' </summary>
    Private Sub cmbsex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsex.KeyPress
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
    ''' <summary>
    ''' Enter moves on to the address box; the bracket and apostrophe rules match the other entry
    ''' fields.
    ''' </summary>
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
    ''' Has no Enter branch, so Enter is not swallowed here, unlike in the other fields; only
    ''' brackets and apostrophes are filtered.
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
    ''' Reloads the grid order, the complaint mail list, the full patient list and the appointment
    ''' chart, in that order. "AllPatList..." is the value loader gets for "everything", the same
    ''' one txtSearch sends when it is empty.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRefresh.Click
        ReArrange()
        ReviewComplaintMailLoader()
        loader("AllPatList...")
        AppChartLoader()
    End Sub

    Private Sub cmbPID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            txtname.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to lblPID, including the assignment from dgdoc's Edit action. Any open
    ''' photo capture form is closed first, with errors ignored. Then every field is cleared and the
    ''' photo reset before the lookup. If no row matches an existing ID, the fields stay cleared and
    ''' keep their previous enabled state.
    ''' </summary>
    Private Sub lblpid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPID.TextChanged
        Try
            CamCopyPatient.Close()
        Catch exc As Exception
        End Try
        txtname.Text = ""
        cmbPGroup.Text = ""
        ' The age counts birthdays passed. Someone born in December and checked in January of
        ' the next year shows an age of 0.
        txtage.Text = AgeInYears(dtDOB.Value)
        cmbsex.Text = ""
        txtPrimaryContactNumber.Text = ""
        txtph.Text = ""
        txtadd.Text = ""
        cmbsex.SelectedIndex = -1
        PicClick = 0
        picPat.Image = My.Resources.DefaultPic

        ' "New Patient" marks a fresh entry: no lookup runs and all fields are unlocked.
        If lblPID.Text <> "New Patient" Then
            Dim cnSub As New SqlConnection
            cnSub.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
            cnSub.Open()

            Dim cmdSub As SqlCommand = cnSub.CreateCommand
            ' Only the first row the reader returns is used, even if the LIKE match finds more.
            cmdSub.CommandText = "SELECT * FROM PATIENT WHERE PatientId LIKE @PatientId"
            cmdSub.Parameters.AddWithValue("@PatientId", lblPID.Text.Trim)
            Dim readerSub As SqlDataReader = cmdSub.ExecuteReader
            If readerSub.Read Then
                txtname.Text = readerSub("Name")
                cmbPGroup.Text = readerSub("PGroup")
                txtage.Enabled = False
                dtDOB.Value = readerSub("DOB")
                txtage.Enabled = True
                cmbsex.Text = readerSub("Sex")
                txtPrimaryContactNumber.Text = readerSub("PrimaryContact")
                txtph.Text = readerSub("ContactNumber")
                txtadd.Text = readerSub("Address")

                Dim pic As Image
                ' A patient's photo is the file <PatientID>.jpg under DataLocation\Images. Without
                ' that file the default picture is used.
                ' Mono's File.Exists misses a relative path written with "\" (opening it works), so it is asked with "/".
                If My.Computer.FileSystem.FileExists((DataLocation + "\Images\" & readerSub("PatientID").ToString & ".jpg").Replace("\", "/")) Then
                    ' The check above uses forward slashes, but the open uses the backslash path.
                    Using fsDB As System.IO.Stream = System.IO.File.OpenRead(DataLocation + "\Images\" & readerSub("PatientID").ToString & ".jpg")
                        pic = Bitmap.FromStream(fsDB)
                    End Using
                    picPat.Image = pic
                Else
                    picPat.Image = My.Resources.DefaultPic
                End If

                ' A loaded existing patient is shown read-only, including the photo box, so a
                ' click cannot start a new capture.
                txtname.Enabled = False
                cmbPGroup.Enabled = False
                txtage.Enabled = False
                cmbsex.Enabled = False
                txtPrimaryContactNumber.Enabled = False
                txtph.Enabled = False
                txtadd.Enabled = False
                picPat.Enabled = False
            End If
            readerSub.Close()
            cnSub.Close()
        Else
            txtname.Enabled = True
            cmbPGroup.Enabled = True
            txtage.Enabled = True
            cmbsex.Enabled = True
            txtPrimaryContactNumber.Enabled = True
            txtph.Enabled = True
            txtadd.Enabled = True
            picPat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the search form without blocking this one.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        SearchPatient.Show()
    End Sub

    ''' <summary>
    ''' "Search..." acts as a placeholder: it is cleared on focus and put back on leaving if the box
    ''' is empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter runs a search with the trimmed text. An empty box or the placeholder sends
    ''' "AllPatList..." and lists everyone.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtSearch.Text.Trim <> "Search..." And txtSearch.Text.Trim <> "" Then
                loader(txtSearch.Text.Trim)
            Else
                loader("AllPatList...")
            End If
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the appointment time to the duration box.
    ''' </summary>
    Private Sub tmTime_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tmTime.KeyPress
        If e.KeyChar = Chr(13) Then
            txtDur.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub tmTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmTime.ValueChanged

    End Sub

    ''' <summary>
    ''' Only digits (codes 48–57), "." (46) and Backspace get through; Enter moves on to treatment.
    ''' For example, typing "1a" keeps the "1", and "a" (97) is refused with a beep. Several dots
    ''' can still be typed.
    ''' </summary>
    Private Sub txtDur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDur.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbTrt.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtDur_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDur.TextChanged

    End Sub
    Private Sub cmbHrMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            cmbTrt.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbHrMin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter here submits the appointment by calling cmdAppAdd_Click directly, with the key event
    ''' passed as its EventArgs.
    ''' </summary>
    Private Sub cmbTrt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTrt.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdAppAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub
    Private Sub cmbTrt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrt.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' PicForm tells the capture dialog which form called it, and PicClick is zeroed before the
    ''' dialog opens modally. Any earlier instance is closed first, with errors ignored.
    ''' </summary>
    Private Sub picPat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPat.Click
        PicForm = "Main"
        PicClick = 0
        Try
            CamCopyPatient.Close()
        Catch exc As Exception
        End Try
        CamCopyPatient.ShowDialog()
    End Sub

    ''' <summary>
    ''' The row is saved on KeyDown because the grid's own Enter handling moves the current cell
    ''' down a row before KeyPress runs. KeyPress then works on row j and puts the cell back.
    ''' </summary>
    Private Sub dgdoc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgdoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            j = dgdoc.CurrentCell.RowIndex
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is Edit, 1 Delete, 2 Next In and 3 Checkup. Row cells follow the layout in
    ''' cmdPending: 5 patient ID, 6 name, 13 time, 14 duration text, 15 treatment, 16 appointment
    ''' ID, 17 status.
    ''' </summary>
    Private Sub dgdoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgdoc.KeyPress
        If e.KeyChar = Chr(13) Then
            With dgdoc
                If .CurrentCell.ColumnIndex = 0 Then
                    ' Only Pending appointments can be edited; other rows just get their cell
                    ' reset.
                    If .Rows(j).Cells(17).Value.ToString = "Pending" Then

                        appDltDate = DtDate.Value
                        ' Setting lblPID fires lblpid_TextChanged, which loads and locks that
                        ' patient's details.
                        lblPID.Text = .Rows(j).Cells(5).Value.ToString
                        tmTime.Value = Date.Parse(.Rows(j).Cells(13).Value)
                        ' Val reads the leading number of text such as "30 minutes" and gives 30.
                        txtDur.Text = Val(.Rows(j).Cells(14).Value.ToString)
                        cmbTrt.Text = .Rows(j).Cells(15).Value.ToString
                        Idu = .Rows(j).Cells(16).Value
                        ' The add button's caption becomes "Save Edit", and Idu holds the
                        ' appointment ID being edited.
                        cmdAppAdd.Text = "Save Edit"
                    End If
                    ' Returns the current cell to row j after Enter has moved it down.
                    dgdoc.CurrentCell = dgdoc.Rows(j).Cells(dgdoc.CurrentCell.ColumnIndex)
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then

                        appDltDate = DtDate.Value
                        Idu = .Rows(j).Cells(16).Value
                        ' The record is deleted by appointment ID before the grid row is removed.
                        ' ReArrange then runs again on what is left.
                        delete(Idu)
                        .Rows.RemoveAt(j)
                        ReArrange()
                    End If
                ElseIf .CurrentCell.ColumnIndex = 2 Then
                    If .Rows(j).Cells(17).Value.ToString = "Pending" Then
                        ' The confirmation names the patient from cell 6; NextInner gets the
                        ' patient ID from cell 5.
                        If MsgBox("Are you sure want to make " & .Rows(j).Cells(6).Value.ToString & " the next patient for checkup?", MsgBoxStyle.YesNo, "Next Patient") = MsgBoxResult.Yes Then
                            Idu = .Rows(j).Cells(16).Value
                            NextInner(.Rows(j).Cells(5).Value.ToString)
                        End If
                    End If
                    dgdoc.CurrentCell = dgdoc.Rows(j).Cells(dgdoc.CurrentCell.ColumnIndex)
                ElseIf .CurrentCell.ColumnIndex = 3 Then
                    ' ChkPerm 0 blocks the checkup form. Any other value opens a new Checkup
                    ' window for the row.
                    If ChkPerm = 0 Then
                        MsgBox("You don't have the privilege to view/handle checkup.", MsgBoxStyle.Exclamation, "No Permission")
                    Else
                        PatID = .Rows(j).Cells(5).Value.ToString
                        AppUPID = Integer.Parse(.Rows(j).Cells(16).Value.ToString)
                        Dim dateArr As Date = DtDate.Value
                        ' Stored in the same "dd MMMM yyyy" text form that the appointment queries
                        ' match AppDate against.
                        AppUPDate = dateArr.ToString("dd MMMM yyyy")
                        Dim ch As New Checkup
                        ch.Show()
                    End If
                    dgdoc.CurrentCell = dgdoc.Rows(j).Cells(dgdoc.CurrentCell.ColumnIndex)
                End If
            End With
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Lists the Pending appointments for the date in DtDate, earliest first, and resets the search
    ''' box to its placeholder.
    ''' </summary>
    Private Sub cmdPending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPending.Click
        txtSearch.Text = "Search..."
        Dim cnSub As New SqlConnection
        Dim aStart As Integer = 1
        cnSub.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        cnSub.Open()

        Dim cmdSub As SqlCommand = cnSub.CreateCommand
        ' AppDate is compared as text, so the parameter must use the exact "dd MMMM yyyy" format
        ' below. The patient and appointment tables are joined on PatientID.
        cmdSub.CommandText = "SELECT A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.PGroup AS PGroup, P.DOB AS DOB, P.Sex AS Sex, P.PrimaryContact AS PrimaryContact, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate=@AppDate AND A.Status LIKE 'Pending' ORDER BY AppTime ASC"
        cmdSub.Parameters.AddWithValue("@AppDate", DtDate.Value.ToString("dd MMMM yyyy"))
        Dim readerSub As SqlDataReader = cmdSub.ExecuteReader
        dgdoc.Rows.Clear()
        Do While readerSub.Read
            ' Cells 0–3 hold action captions and cell 4 a running serial from 1. Then come patient
            ' details, with age computed from DOB, the time as "hh:mm tt" and the duration with "
            ' minutes" added. The last cells are the appointment ID, the status and the primary
            ' contact again.
            dgdoc.Rows.Add("Edit", "Delete", "Next In", "Checkup", aStart, readerSub("PId"), readerSub("Name"), readerSub("PGroup"), readerSub("DOB"), AgeInYears(Date.Parse(readerSub("DOB"))), readerSub("Sex"), readerSub("PrimaryContact") & ", " & readerSub("ContactNumber"), readerSub("Address"), Date.Parse(readerSub("AppTime")).ToString("hh:mm tt"), readerSub("Duration").ToString & " minutes", readerSub("Treatment").ToString, readerSub("ID"), readerSub("Status"), readerSub("PrimaryContact"))
            Dim ck As Integer = 4
            ' Tints cells 4 through 15, twelve in all, since the loop stops when ck reaches 16.
            ' The action, ID and status cells keep their default color.
            Do Until ck = 16
                dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(ck).Style.BackColor = Color.NavajoWhite
                ck = ck + 1
            Loop
            aStart = aStart + 1
        Loop
        readerSub.Close()
        cnSub.Close()
    End Sub
    ''' <summary>
    ''' Same as cmdPending, but lists appointments with status Over and tints them pale green.
    ''' </summary>
    Private Sub cmdOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOver.Click
        txtSearch.Text = "Search..."
        Dim cnSub As New SqlConnection
        Dim aStart As Integer = 1
        cnSub.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        cnSub.Open()

        Dim cmdSub As SqlCommand = cnSub.CreateCommand
        cmdSub.CommandText = "SELECT A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.PGroup AS PGroup, P.DOB AS DOB, P.Sex AS Sex, P.PrimaryContact AS PrimaryContact, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate=@AppDate AND A.Status LIKE 'Over' ORDER BY AppTime ASC"
        cmdSub.Parameters.AddWithValue("@AppDate", DtDate.Value.ToString("dd MMMM yyyy"))
        Dim readerSub As SqlDataReader = cmdSub.ExecuteReader
        dgdoc.Rows.Clear()
        Do While readerSub.Read
            dgdoc.Rows.Add("Edit", "Delete", "Next In", "Checkup", aStart, readerSub("PId"), readerSub("Name"), readerSub("PGroup"), readerSub("DOB"), AgeInYears(Date.Parse(readerSub("DOB"))), readerSub("Sex"), readerSub("PrimaryContact") & ", " & readerSub("ContactNumber"), readerSub("Address"), Date.Parse(readerSub("AppTime")).ToString("hh:mm tt"), readerSub("Duration").ToString & " minutes", readerSub("Treatment").ToString, readerSub("ID"), readerSub("Status"), readerSub("PrimaryContact"))
            Dim ck As Integer = 4
            Do Until ck = 16
                dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(ck).Style.BackColor = Color.PaleGreen
                ck = ck + 1
            Loop
            aStart = aStart + 1
        Loop
        readerSub.Close()
        cnSub.Close()
    End Sub

    ''' <summary>
    ''' Enter moves on to the age box unless EnAlt is 1; then this one keypress is discarded,
    ''' whatever the key.
    ''' </summary>
    Private Sub cmbPGroup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPGroup.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                txtage.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = 0
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Capitalizes the first letter and each letter after a space or period, and leaves the other
    ''' letters as typed. Mid is 1-based and i is 0-based, so Mid(NewWord, i, 1) is the character
    ''' before position i. For example, "ram kumar" at i = 4 finds the space and capitalizes "k",
    ''' giving "Ram Kumar". An empty name skips the loop.
    ''' </summary>
    Private Sub txtname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.LostFocus
        Dim NewWord As String = txtname.Text.Trim
        For i = 0 To Len(NewWord) - 1
            If i = 0 Then
                NewWord = UCase(Strings.Left(NewWord, 1)) & Strings.Right(NewWord, Len(NewWord) - 1)
            ElseIf Mid(NewWord, i, 1) = " " Or Mid(NewWord, i, 1) = "." Then
                NewWord = (Strings.Left(NewWord, i)) & UCase(Mid(NewWord, i + 1, 1)) & Strings.Right(NewWord, Len(NewWord) - (i + 1))
            End If
        Next
        txtname.Text = NewWord
    End Sub

    ''' <summary>
    ''' The button is disabled so a second click cannot restart the busy worker. Cross-thread checks
    ''' are turned off because the BWMail worker touches form controls from its own thread.
    ''' </summary>
    Private Sub cmdMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMail.Click
        cmdMail.Enabled = False
        Control.CheckForIllegalCrossThreadCalls = False
        BWMail.RunWorkerAsync()
    End Sub
End Class
