' Provides a form that builds, prints, stores and deletes one certificate for the checkup number
' taken from MedChk when the form loads. Load fills defaults from the first rows of FORMAT and
' FORMATPRINT, then overwrites the fields from any stored MEDCERTIFICATE row for that checkup.
' Printing saves the place as the new default, renders the certificate, then inserts or updates
' the row. The updt flag shared by Loader, Saver and the delete handler decides which of those two
' runs. Each database method opens and closes its own connection.
Imports System.Data.SqlClient
Public Class MedCerti
    ''' <summary>
    ''' Filled from FORMAT.DoctorType in Currncy. "Dentist" switches the treatment label, the
    ''' printed title and the generated wording, and any other value takes the non-dental branch. It
    ''' stays Nothing when FORMAT has no row.
    ''' </summary>
    Dim DocType As String
    ''' <summary>
    ''' Copied from MedChk on load and used as the key for every select, insert, update and delete
    ''' here. A Nothing value is sent as an empty string.
    ''' </summary>
    Dim MedChkNum As String
    ''' <summary>
    ''' A value of 0 means no stored row is known for this checkup, and 1 means one is. Loader and
    ''' Saver set it to 1, and delete sets it back to 0.
    ''' </summary>
    Dim updt As Integer

    ''' <summary>
    ''' Keys.Control compared with equality needs Ctrl alone, so Ctrl+Shift+P does not match. Ctrl+D
    ''' goes through the delete handler, which ignores the key while the Delete button is disabled.
    ''' </summary>
    Private Sub MedicalCertificate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdPrint_Click(sender, e)
        ElseIf e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            cmdDelete_Click(sender, e)
        End If
    End Sub


    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Currncy must run before Loader, so that a stored certificate's Place replaces the default
    ''' Place from FORMAT. MedChkNum must be set before Loader reads with it.
    ''' </summary>
    Private Sub MedicalCertificate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = MDIMain
        MedChkNum = MedChk
        Currncy()
        Loader()
    End Sub

    ''' <summary>
    ''' Only the first row of each settings table is read. If a table is empty, the matching
    ''' controls keep their designer values.
    ''' </summary>
    Private Sub Currncy()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim rdr As SqlDataReader
        cmd.CommandText = "SELECT * FROM FORMAT"
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        If rdr.Read Then
            DocType = rdr.Item("DoctorType").ToString
            txtPlace.Text = rdr.Item("Place")
            ' Only the exact text "Dentist" selects the treatment label, so other spellings get
            ' the disease label.
            If DocType = "Dentist" Then
                lblTrtDisease.Text = "Treatment : "
            Else
                lblTrtDisease.Text = "Disease : "
            End If
        End If
        rdr.Close()
        ' The first reader is closed before the command is reused, because the connection allows
        ' one open reader at a time.
        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        If rdr.Read Then
            cmbsize.Text = rdr.Item("BillSize")
            ' The flag is compared as the text "True", so any other stored value unchecks preview.
            If rdr.Item("PrintPreview") = "True" Then
                chkPPreview.Checked = True
            Else
                chkPPreview.Checked = False
            End If
        End If
        rdr.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Fills the form from a stored certificate, if one exists, and marks it as an update.
    ''' </summary>
    Private Sub Loader()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim rdr As SqlDataReader
        ' LIKE treats the checkup number as a pattern, so % or _ inside it can match other rows.
        ' Only the first match is read.
        cmd.CommandText = "SELECT * FROM MEDCERTIFICATE WHERE CheckupNumber LIKE @chk"
        cmd.Parameters.AddWithValue("@chk", If(MedChkNum, ""))
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        ' When no row matches, the defaults remain, updt stays 0 and this method does not enable
        ' Delete.
        If rdr.Read Then
            txtDocName.Text = rdr.Item("DocName")
            txtRegNum.Text = rdr.Item("RegNo")
            txtPatName.Text = rdr.Item("PatName")
            cmbsex.Text = rdr.Item("Sex")
            cmbTrt.Text = rdr.Item("TrtDisease")
            DtTrtDate.Value = rdr.Item("TrtDate")
            ' Setting the two date pickers fires their ValueChanged handlers, which recompute the
            ' rest days. The stored SugRest is assigned afterwards, so the saved text wins.
            DtFromDate.Value = rdr.Item("FromDate")
            DtToDate.Value = rdr.Item("ToDate")
            txtRestDays.Text = rdr.Item("SugRest")
            dtToday.Value = rdr.Item("NowDate")
            txtPlace.Text = rdr.Item("Place")
            txtCertiContent.Text = rdr.Item("MedCertiContent")
            updt = 1
            cmdDelete.Enabled = True
        End If
        rdr.Close()
        conn.Close()
    End Sub

    ''' <summary>
    ''' Each field's Enter moves focus along a fixed chain: doctor, registration, patient, sex,
    ''' treatment, from date, to date, rest days, today, place. Enter on place generates the text.
    ''' Setting Handled swallows Enter. Square brackets are refused with a beep, and an apostrophe
    ''' is swapped for a backtick before it reaches the box.
    ''' </summary>
    Private Sub txtDocName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocName.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            txtRegNum.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtDocName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDocName.TextChanged

    End Sub

    Private Sub txtRegNum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegNum.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            txtPatName.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtRegNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegNum.TextChanged

    End Sub

    Private Sub txtPatName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPatName.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            cmbsex.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtPatName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPatName.TextChanged

    End Sub


    ''' <summary>
    ''' Enter skips the treatment-date picker and jumps straight to the from date.
    ''' </summary>
    Private Sub cmbTrt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTrt.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            DtFromDate.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub cmbTrt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTrt.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Despite its name, this handler is attached to DtFromDate.
    ''' </summary>
    Private Sub DtDOT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtFromDate.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            DtToDate.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Days counts whole days of To minus From. A From five days before To gives "5 days", and a To
    ''' earlier than From gives a negative count. A leftover time part shorter than a day is
    ''' dropped. The same line runs when either picker changes.
    ''' </summary>
    Private Sub DtDOT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtFromDate.ValueChanged
        txtRestDays.Text = DtToDate.Value.Subtract(DtFromDate.Value).Days & " days"
    End Sub

    Private Sub txtRestDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRestDays.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            dtToday.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtRestDays_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRestDays.TextChanged

    End Sub

    ''' <summary>
    ''' Enter here moves to the place box, and other keys pass through unchanged.
    ''' </summary>
    Private Sub dtToday_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtToday.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            txtPlace.Focus()
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub dtToday_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtToday.ValueChanged

    End Sub

    ''' <summary>
    ''' Enter on the last field of the chain fills the certificate text instead of moving focus.
    ''' </summary>
    Private Sub txtPlace_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlace.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            cmdGenerate_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtPlace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlace.TextChanged

    End Sub


    ''' <summary>
    ''' The place is written to FORMAT first, so it becomes the default for the next certificate.
    ''' Printing runs before the row is stored, so the certificate is printed or previewed even if
    ''' the later save fails.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        PlaceUpdater()
        Printer()
        ' updt 0 inserts; Saver sets it to 1 once the row is stored, so the next Save & Print
        ' updates this checkup's row instead of inserting a second one.
        If updt = 0 Then
            Saver()
        Else
            Updater()
        End If
    End Sub

    ''' <summary>
    ''' Builds the report from the on-screen fields plus header settings read from the first
    ''' FORMATPRINT row. It then either sends the report straight to the printer or shows it in the
    ''' preview dialog, depending on the preview box.
    ''' </summary>
    Private Sub Printer()
        Dim table As New DataTable

        Dim conn As New SqlConnection
        Dim l1 As String = ""
        Dim l2 As String = ""
        Dim l3 As String = ""
        Dim l4 As String = ""
        Dim l5 As String = ""
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        Dim rdr As SqlDataReader


        cmd.CommandText = "SELECT * FROM FORMATPRINT"
        rdr = cmd.ExecuteReader()
        cmd.Dispose()
        rdr.Read()
        ' The five header lines are filled only when HeaderCheckup is 1; otherwise they print
        ' blank.
        If rdr.Item("HeaderCheckup") = 1 Then
            l1 = rdr.Item("H1").ToString
            l2 = rdr.Item("H2").ToString
            l3 = rdr.Item("H3").ToString
            l4 = rdr.Item("H4").ToString
            l5 = rdr.Item("H5").ToString
        End If
        ' Paper size comes from the combo box, so a choice made on this form overrides the
        ' BillSize loaded in Currncy.
        Dim bsize As String = cmbsize.Text.Trim
        Dim CName As String = rdr.Item("Company").ToString
        rdr.Close()
        conn.Close()

        Dim repo As New CrMedCerti
        repo.SetParameterValue("line1", l1)
        repo.SetParameterValue("line2", l2)
        repo.SetParameterValue("line3", l3)
        repo.SetParameterValue("line4", l4)
        repo.SetParameterValue("line5", l5)
        If DocType = "Dentist" Then
            repo.SetParameterValue("MedCertiType", "DENTAL TREATMENT CERTIFICATE")
        Else
            repo.SetParameterValue("MedCertiType", "MEDICAL CERTIFICATE")
        End If
        repo.SetParameterValue("MedCertiContent", txtCertiContent.Text)
        repo.SetParameterValue("DocName", txtDocName.Text.Trim)
        repo.SetParameterValue("RegNum", "Reg. No. : " & txtRegNum.Text.Trim)
        repo.SetParameterValue("Place", txtPlace.Text.Trim)
        repo.SetParameterValue("NowDate", dtToday.Value.ToString("dd MMMM yyyy"))
        ' The company line prints only when the stored Company flag is the text "True"; otherwise
        ' it is blank.
        If CName = "True" Then
            repo.SetParameterValue("CompanyName", "PELDEVO DOCTOR")
        Else
            repo.SetParameterValue("CompanyName", "")
        End If
        If bsize = "A4" Then
            repo.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ElseIf bsize = "A5" Then
            repo.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
        ElseIf bsize = "A6" Then
            repo.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperEnvelopeC6
        ElseIf bsize = "B5" Then
            repo.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperB5
        ElseIf bsize = "Default" Then
            repo.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        If chkPPreview.Checked = False Then
            ' Prints one uncollated copy up to the last page the format engine reports.
            repo.PrintToPrinter(1, False, 0, repo.FormatEngine.GetLastPageNumber(New CrystalDecisions.Shared.ReportPageRequestContext))
        Else
            ' The preview dialog is modal, so the report is closed and disposed only after the
            ' user shuts it.
            PrintBill.crvbill.ReportSource = repo
            PrintBill.ShowDialog()
            PrintBill.Dispose()
        End If
        repo.Close()
        repo.Dispose()
    End Sub


    ''' <summary>
    ''' Inserts the form as a new MEDCERTIFICATE row. On success it marks the form as stored and
    ''' enables Delete.
    ''' </summary>
    Private Sub Saver()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        Try
            ' VALUES has no column list, so these thirteen parameters must follow the table's
            ' column order exactly.
            cmd.CommandText = "INSERT INTO MEDCERTIFICATE VALUES(@chk, @docname, @regno, @patname, @sex, @trt, @trtdate, @fromdate, @todate, @rest, @nowdate, @place, @content)"
            cmd.Parameters.AddWithValue("@chk", If(MedChkNum, ""))
            cmd.Parameters.AddWithValue("@docname", txtDocName.Text.Trim)
            cmd.Parameters.AddWithValue("@regno", txtRegNum.Text.Trim)
            cmd.Parameters.AddWithValue("@patname", txtPatName.Text.Trim)
            cmd.Parameters.AddWithValue("@sex", cmbsex.Text.Trim)
            cmd.Parameters.AddWithValue("@trt", cmbTrt.Text.Trim)
            cmd.Parameters.AddWithValue("@trtdate", DtTrtDate.Value)
            cmd.Parameters.AddWithValue("@fromdate", DtFromDate.Value)
            cmd.Parameters.AddWithValue("@todate", DtToDate.Value)
            cmd.Parameters.AddWithValue("@rest", txtRestDays.Text.Trim)
            cmd.Parameters.AddWithValue("@nowdate", dtToday.Value)
            cmd.Parameters.AddWithValue("@place", txtPlace.Text.Trim)
            cmd.Parameters.AddWithValue("@content", txtCertiContent.Text)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            updt = 1
            cmdDelete.Enabled = True
        Catch ex As SqlException
            ' Only SqlException is caught. After a failure updt stays 0, so the next Save & Print
            ' tries the insert again.
            MsgBox("Medical Certificate could not be saved." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Save")
        End Try
        conn.Close()
    End Sub

    ''' <summary>
    ''' Rewrites every stored field of the rows matching the checkup number. Finally closes the
    ''' connection, while any exception still travels up to the print handler.
    ''' </summary>
    Private Sub Updater()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Try
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "UPDATE MEDCERTIFICATE SET DocName=@docname, RegNo=@regno, PatName=@patname, Sex=@sex, TrtDisease=@trt, TrtDate=@trtdate, FromDate=@fromdate, ToDate=@todate, SugRest=@rest, NowDate=@nowdate, Place=@place, MedCertiContent=@content WHERE CheckupNumber LIKE @chk"
        cmd.Parameters.AddWithValue("@docname", txtDocName.Text.Trim)
        cmd.Parameters.AddWithValue("@regno", txtRegNum.Text.Trim)
        cmd.Parameters.AddWithValue("@patname", txtPatName.Text.Trim)
        cmd.Parameters.AddWithValue("@sex", cmbsex.Text.Trim)
        cmd.Parameters.AddWithValue("@trt", cmbTrt.Text.Trim)
        cmd.Parameters.AddWithValue("@trtdate", DtTrtDate.Value)
        cmd.Parameters.AddWithValue("@fromdate", DtFromDate.Value)
        cmd.Parameters.AddWithValue("@todate", DtToDate.Value)
        cmd.Parameters.AddWithValue("@rest", txtRestDays.Text.Trim)
        cmd.Parameters.AddWithValue("@nowdate", dtToday.Value)
        cmd.Parameters.AddWithValue("@place", txtPlace.Text.Trim)
        cmd.Parameters.AddWithValue("@content", txtCertiContent.Text)
        ' SqlClient binds parameters by name, so adding @chk last does not matter.
        cmd.Parameters.AddWithValue("@chk", If(MedChkNum, ""))
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        Finally
        conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' With no WHERE clause, every FORMAT row takes the new place. Currncy reads it back as the
    ''' default on the next load.
    ''' </summary>
    Private Sub PlaceUpdater()
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        conn.Open()
        Dim cmd As SqlCommand = conn.CreateCommand
        cmd.CommandText = "UPDATE FORMAT SET Place=@place"
        cmd.Parameters.AddWithValue("@place", txtPlace.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        conn.Close()
    End Sub

    ''' <summary>
    ''' The sex box has no character filtering, only the Enter step to treatment.
    ''' </summary>
    Private Sub cmbsex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsex.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            cmbTrt.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbsex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsex.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Enter here goes to the from date, the same target the treatment box uses.
    ''' </summary>
    Private Sub DtTrtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtTrtDate.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            DtFromDate.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub DtTrtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtTrtDate.ValueChanged

    End Sub

    Private Sub DtToDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtToDate.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            txtRestDays.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shares the calculation with the from-date handler, so editing either end keeps the rest days
    ''' current.
    ''' </summary>
    Private Sub DtToDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtToDate.ValueChanged
        txtRestDays.Text = DtToDate.Value.Subtract(DtFromDate.Value).Days & " days"
    End Sub

    ''' <summary>
    ''' The Enabled check matters for the Ctrl+D path, which bypasses the button.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If cmdDelete.Enabled = True Then
            If MsgBox("Are you sure want to delete this Medical Certificate?", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.Yes Then
                Dim conn As New SqlConnection
                conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
                conn.Open()
                Dim cmd As SqlCommand = conn.CreateCommand
                ' Uses the same LIKE match as Loader, so a pattern character in the checkup number
                ' can delete more than one row.
                cmd.CommandText = "DELETE FROM MEDCERTIFICATE WHERE CheckupNumber LIKE @chk"
                cmd.Parameters.AddWithValue("@chk", If(MedChkNum, ""))
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                conn.Close()
                ' The fields stay on screen. With updt back at 0, the next Save & Print inserts
                ' them as a new row.
                cmdDelete.Enabled = False
                updt = 0
                MsgBox("Medical Certificate deleted successfully.", MsgBoxStyle.Information, "Deleted")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the certificate text from the current fields, discarding any manual edits.
    ''' </summary>
    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        Dim gender As String
        Dim title As String
        ' Any text other than exactly "Male", including an empty box, gets "her" and "Ms. ".
        If cmbsex.Text = "Male" Then
            gender = "his"
            title = "Mr. "
        Else
            gender = "her"
            title = "Ms. "
        End If
        If DocType = "Dentist" Then
            ' The dental wording names the treatment date and the planned treatment. The rest-days
            ' text is inserted as typed, such as "7 days", and dates use the "dd MMMM yyyy"
            ' format.
            txtCertiContent.Text = "I " + txtDocName.Text.Trim + " after hearing the oral/dental problem of " + title + txtPatName.Text.Trim + " whose signature is given above, did a careful examination of the oral cavity and planned the required treatment as " + cmbTrt.Text.Trim + " which was  done on " + DtTrtDate.Value.ToString("dd MMMM yyyy") + ".  I  considered  a  period  of  rest  for  the  patient  for " + txtRestDays.Text.Trim + " with effect from " + DtFromDate.Value.ToString("dd MMMM yyyy") + " to " + DtToDate.Value.ToString("dd MMMM yyyy") + " which is absolutely necessary for the restoration of " + gender + " health."
        Else
            ' The non-dental wording omits the treatment date and states the condition from the
            ' same treatment box.
            txtCertiContent.Text = "I " + txtDocName.Text.Trim + " after careful personal examination of the case hereby certify that " + title + txtPatName.Text.Trim + " whose signature is given above, is suffering from " + cmbTrt.Text.Trim + " that I consider that a period of absence from duty for " + txtRestDays.Text.Trim + " with effect from " + DtFromDate.Value.ToString("dd MMMM yyyy") + " to " + DtToDate.Value.ToString("dd MMMM yyyy") + " is absolutely necessary for the restoration of " + gender + " health."
        End If
    End Sub

    ''' <summary>
    ''' Enter is not intercepted here, so it reaches the text box itself. The same bracket and
    ''' apostrophe rules as the other text fields apply.
    ''' </summary>
    Private Sub txtCertiContent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCertiContent.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    Private Sub txtCertiContent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCertiContent.TextChanged

    End Sub

    Private Sub Panel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel6.Paint

    End Sub
End Class
