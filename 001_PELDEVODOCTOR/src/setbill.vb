' Settings form that loads print, application and checkup options from the DOCTORSTORAGE database
' into its controls, and writes each tab back with its own save button. On load, displayer reads
' FORMATPRINT, FORMAT and FORMATCHECKUP from the host in ServerName, while ServerDisplayer reads
' FORMATSERVER from the local SQL Express instance. The save handlers follow the same split, so
' each value goes back to the table and host it was read from. KeyPress handlers chain the fields
' so that Enter moves focus in a fixed order, and in the free-text boxes they block square
' brackets and turn an apostrophe into a backtick. Each method that touches the database opens its
' own connection and closes it at its end.
Imports System.Data.SqlClient
Partial Public Class setbill
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the print, application and checkup tabs over one connection to the ServerName host.
    ''' Each query uses only the row returned first. If a table is empty, Read returns False and the
    ''' controls keep what they already held, normally their designer values.
    ''' </summary>
    Private Sub displayer()
        Dim cnnString As New SqlConnection
        With cnnString
            ' The host name appears in both keys, so a ServerName of HOST2 makes the instance part
            ' read HOST2\SQLEXPRESS. CmdSaveAS, SavePrint and SaveChk build the same form of
            ' string, so they must change together.
            .ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
            .Open()
        End With
        Dim cmd As SqlCommand
        cmd = cnnString.CreateCommand()
        cmd.CommandText = "SELECT * FROM FORMATPRINT"

        Dim oReader As SqlDataReader
        oReader = cmd.ExecuteReader()
        cmd.Dispose()


        ' The three header flags are assigned straight from their columns without ToString, so
        ' those columns must hold non-null values. The text fields go through ToString, which
        ' turns a NULL into an empty string.
        If oReader.Read Then
            With Me
                chkInvoice.Checked = oReader.Item("HeaderInvoice")
                chkCheckup.Checked = oReader.Item("HeaderCheckup")
                chkReport.Checked = oReader.Item("HeaderReport")

                txtl1.Text = oReader.Item("H1").ToString
                txtl2.Text = oReader.Item("H2").ToString
                txtl3.Text = oReader.Item("H3").ToString
                txtl4.Text = oReader.Item("H4").ToString
                txtl5.Text = oReader.Item("H5").ToString
                cmbsize.Text = oReader.Item("BillSize").ToString
                cmbReportSize.Text = oReader.Item("ReportSize").ToString
                cmbCompany.Text = oReader.Item("Company").ToString
                cmbPreview.Text = oReader.Item("PrintPreview").ToString
                cmbMrgTop.Text = oReader.Item("MrgTop").ToString
                cmbMrgBtm.Text = oReader.Item("MrgBtm").ToString
                cmbMrgLeft.Text = oReader.Item("MrgLeft").ToString
                cmbMrgRight.Text = oReader.Item("MrgRight").ToString
                txtterm.Text = oReader.Item("Footer").ToString

            End With
        End If
        ' The reader must be closed before the command runs its next query, because this
        ' connection string does not enable multiple active result sets and a connection can then
        ' have only one open reader.
        oReader.Close()

        ' The same command object is reused for the next table, and only its text changes.
        cmd.CommandText = "SELECT * FROM FORMAT"

        oReader = cmd.ExecuteReader()
        cmd.Dispose()
        If oReader.Read Then

            With Me
                cmbcur.Text = oReader.Item("Currency").ToString
                cmbPrescType.Text = oReader.Item("PrescType").ToString
                cmbDoctor.Text = oReader.Item("DoctorType").ToString

            End With
        End If
        oReader.Close()

        '=========== Read Format Checkup
        cmd.CommandText = "SELECT * FROM FORMATCHECKUP"

        ' These fields are the ones SaveChk writes back trimmed.
        oReader = cmd.ExecuteReader()
        cmd.Dispose()
        If oReader.Read Then

            With Me
                txtObs1.Text = oReader.Item("Obs1").ToString
                txtObs2.Text = oReader.Item("Obs2").ToString
                txtDia1.Text = oReader.Item("Dia1").ToString
                txtDia2.Text = oReader.Item("Dia2").ToString
                txtTrtData1.Text = oReader.Item("TrtData1").ToString
                txtTrtData2.Text = oReader.Item("TrtData2").ToString
                txtTrtData3.Text = oReader.Item("TrtData3").ToString
                txtTrtData4.Text = oReader.Item("TrtData4").ToString
                txtDefaultAllergy.Text = oReader.Item("DefaultAllergy").ToString

            End With
        End If
        oReader.Close()
        cnnString.Close()
    End Sub
    ''' <summary>
    ''' Reads the host and folder settings for the application tab. The connection names LocalHost
    ''' rather than ServerName, so these values always come from the local instance even when the
    ''' other settings live on another host. CmdSaveAS writes them back to the same place.
    ''' </summary>
    Private Sub ServerDisplayer()
        Dim cnnString As New SqlConnection
        cnnString.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        cnnString.Open()
        Dim cmd As SqlCommand
        cmd = cnnString.CreateCommand()
        cmd.CommandText = "SELECT ServerName, DataLocation, AutoBackupLocation FROM FORMATSERVER"

        Dim oReader As SqlDataReader
        oReader = cmd.ExecuteReader()
        cmd.Dispose()


        ' If FORMATSERVER has no row, the host choice and both folder labels keep their designer
        ' values.
        If oReader.Read Then
            lblBackupLoc.Text = oReader.Item("AutoBackupLocation").ToString
            ' A stored name equal to LocalHost selects the local option. Any other value checks
            ' the server option and copies the name into the text box.
            If oReader.Item("ServerName") = "LocalHost" Then
                RadLocalHost.Checked = True
            Else
                RadServerHost.Checked = True
                ' The name box is enabled directly here rather than left to the local option's
                ' CheckedChanged handler.
                txtServerName.Enabled = True
                txtServerName.Text = oReader.Item("ServerName")

            End If
            ' DataLocation is assigned without ToString, so this column must not be NULL, whereas
            ' AutoBackupLocation above turns a NULL into an empty string.
            lblDataLocation.Text = oReader.Item("DataLocation")
        End If
        oReader.Close()
        cnnString.Close()

    End Sub

    ''' <summary>
    ''' Starts the Enter chain of the print tab: txtl1 to txtl5, then bill size, report size,
    ''' company, preview, the four margins and finally the footer. Setting Handled keeps Enter from
    ''' reaching the box, so it does not beep. Square brackets are refused with a beep, and a typed
    ''' apostrophe is swapped for a backtick.
    ''' </summary>
    Private Sub txtl1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtl2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' Replacing KeyChar changes the character the box inserts, so typing it's gives it`s.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtl2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtl3.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtl3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtl4.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtl4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtl5.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Last header line: Enter leaves the text boxes for the bill size combo box.
    ''' </summary>
    Private Sub txtl5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtl5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbsize.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' The footer accepts Enter as a real newline until it already holds six lines. Lines splits
    ''' the text at line breaks: an empty box has 0 lines, and a, b, c, d, e, f on separate lines
    ''' gives 6. At that point Enter is refused with a beep, so typing stops the footer at six
    ''' lines.
    ''' </summary>
    Private Sub txtterm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtterm.KeyPress
        If Asc(e.KeyChar) = 13 Then
            If txtterm.Lines.Length >= 6 Then
                e.Handled = True
                Beep()
            End If
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' The combo boxes only pass focus on Enter; they do not filter characters.
    ''' </summary>
    Private Sub cmbsize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsize.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbReportSize.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' On the application tab, Enter moves from prescription type to currency, then doctor type,
    ''' then the backup Browse button.
    ''' </summary>
    Private Sub cmbcur_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcur.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbDoctor.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbPrescType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPrescType.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbcur.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCompany.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbPreview.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbPreview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPreview.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbMrgTop.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The application chain ends on the Browse button, not on the save button.
    ''' </summary>
    Private Sub cmbDoctor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDoctor.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdBrowse.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbReportSize_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReportSize.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbCompany.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The message appears only after SaveChk returns, so an exception from the update stops the
    ''' handler before it. The allergy box's Enter key also calls this handler.
    ''' </summary>
    Private Sub CmdSaveCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveCS.Click
        SaveChk()
        MsgBox("Checkup Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub

    ''' <summary>
    ''' Checkup tab chain: two observation boxes, two diagnosis boxes, four treatment boxes and the
    ''' default allergy box. They follow the same bracket and apostrophe rules as the header lines.
    ''' </summary>
    Private Sub txtObs1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtObs2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    ''' <summary>
    ''' Empty handler: text changes here are acted on only when a save button writes the box.
    ''' </summary>
    Private Sub txtObs1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObs1.TextChanged

    End Sub

    Private Sub txtl2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtl2.TextChanged

    End Sub

    Private Sub txtObs2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObs2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtDia1.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtObs2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtObs2.TextChanged

    End Sub

    Private Sub txtDia1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDia1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtDia2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtDia1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDia1.TextChanged

    End Sub

    Private Sub txtDia2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDia2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtTrtData1.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtDia2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDia2.TextChanged

    End Sub

    Private Sub txtTrtData1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtData1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtTrtData2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtTrtData1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtData1.TextChanged

    End Sub

    Private Sub txtTrtData2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtData2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtTrtData3.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtTrtData2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtData2.TextChanged

    End Sub

    Private Sub txtTrtData3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtData3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtTrtData4.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtTrtData3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtData3.TextChanged

    End Sub

    Private Sub txtTrtData4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrtData4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtDefaultAllergy.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtTrtData4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrtData4.TextChanged

    End Sub

    Private Sub cmbReportSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportSize.SelectedIndexChanged

    End Sub

    Private Sub cmbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompany.SelectedIndexChanged

    End Sub

    Private Sub cmbPreview_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPreview.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Margins are entered top, bottom, left, right, and Enter in the right margin goes to the
    ''' footer box.
    ''' </summary>
    Private Sub cmbMrgTop_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMrgTop.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbMrgBtm.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbMrgTop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMrgTop.SelectedIndexChanged

    End Sub

    Private Sub cmbMrgBtm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMrgBtm.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbMrgLeft.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbMrgBtm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMrgBtm.SelectedIndexChanged

    End Sub

    Private Sub cmbMrgLeft_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMrgLeft.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbMrgRight.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbMrgLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMrgLeft.SelectedIndexChanged

    End Sub

    Private Sub cmbMrgRight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMrgRight.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtterm.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbMrgRight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMrgRight.SelectedIndexChanged

    End Sub

    Private Sub TabPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPS.Click

    End Sub

    ''' <summary>
    ''' Saves only the print tab, so changes on the other tabs are not written.
    ''' </summary>
    Private Sub CmdSavePS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSavePS.Click
        SavePrint()
        MsgBox("Print Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub

    '--------------To save Backup Location-----------------
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        ' The chosen path is only shown in lblBackupLoc, and nothing reaches the database until
        ' CmdSaveAS writes the label's text. Cancelling the dialog keeps the previous location.
        With FolderBackup
            .Description = "Browse the Target location and press OK to save Backup Location"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A fixed subfolder name is added to the chosen folder. Trimming a trailing backslash
                ' avoids the doubled separator that occurs when SelectedPath already ends in one:
                ' picking the drive root "D:\" gives "D:\Backup of PELDEVO DOCTOR", not "D:\\Backup
                ' of PELDEVO DOCTOR".
                lblBackupLoc.Text = .SelectedPath.TrimEnd("\"c) & "\" & "Backup of PELDEVO DOCTOR"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking, so the name box is enabled exactly when the local
    ''' option is not checked.
    ''' </summary>
    Private Sub RadLocalHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadLocalHost.CheckedChanged
        txtServerName.Enabled = Not RadLocalHost.Checked
    End Sub

    ''' <summary>
    ''' Only letters A to Z and a to z, digits 0 to 9, hyphen (45) and Backspace get through, and
    ''' everything else is refused with a beep. For example, a dot (46), underscore (95) or
    ''' backslash (92) is blocked, so HOST-2 can be typed but an instance path cannot. The
    ''' connection strings in this form add \SQLEXPRESS themselves.
    ''' </summary>
    Private Sub txtServerName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtServerName.KeyPress
        If (Asc(e.KeyChar) < 65 Or Asc(e.KeyChar) > 90) And (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And (Asc(e.KeyChar) < 97 Or Asc(e.KeyChar) > 122) Then
            ' Backspace must pass so that a typed name can be corrected.
            If e.KeyChar <> ChrW(Keys.Back) And Asc(e.KeyChar) <> 45 Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtServerName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServerName.TextChanged

    End Sub

    Private Sub TabAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabAS.Click

    End Sub

    ''' <summary>
    ''' The data location is stored exactly as the chosen folder, with no subfolder added, unlike
    ''' the backup location. Like it, it is saved only by CmdSaveAS.
    ''' </summary>
    Private Sub cmdDataLoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataLoc.Click
        With FolderDataLoc
            .Description = "Browse the Data location from local/network drives and press OK to save Backup Location"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                lblDataLocation.Text = .SelectedPath
            End If
        End With
    End Sub

    Private Sub RadServerHost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadServerHost.CheckedChanged

    End Sub

    ''' <summary>
    ''' Last field of the checkup chain. Enter saves the tab at once by calling the save button's
    ''' handler, passing the key arguments as its EventArgs, so the success message appears too.
    ''' </summary>
    Private Sub txtDefaultAllergy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDefaultAllergy.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            CmdSaveCS_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtDefaultAllergy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDefaultAllergy.TextChanged

    End Sub
    ''' <summary>
    ''' Attaches the form to MDIMain, then fills the tabs: the first call reads from the ServerName
    ''' host and the second from the local instance.
    ''' </summary>
    Private Sub setbill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Call displayer()
        Call ServerDisplayer()
    End Sub
    ''' <summary>
    ''' Escape closes the form without saving, so edits made since the last save are dropped.
    ''' </summary>
    Private Sub setbill_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs for this form through Handles Me.FormClosing, whatever its name, and returns the window
    ''' to its normal state as it closes.
    ''' </summary>
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Application settings: currency, prescription and doctor type go to FORMAT; the host, data
    ''' and backup locations go to FORMATSERVER on the local instance, where ServerDisplayer reads
    ''' them.
    ''' </summary>
    Private Sub CmdSaveAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSaveAS.Click
        ' Validation comes first. With the server option chosen, a blank or all-space name stops
        ' the save before any database write.
        If RadLocalHost.Checked = False And txtServerName.Text.Trim = "" Then
            MsgBox("Please mention the server name before you save.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        ' Servname is the host to store: LocalHost for the local option, otherwise the trimmed
        ' name, so "  HOST2 " becomes HOST2.
        Dim Servname As String = "LocalHost"
        If RadLocalHost.Checked = False Then Servname = txtServerName.Text.Trim
        Dim con As New SqlConnection
        ' Currency, prescription type and doctor type go to the current host, where displayer
        ' reads FORMAT.
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand()
        ' With no WHERE clause, every row is set. FORMAT is read as a single settings row, and if
        ' the table is empty nothing is written and no error is raised.
        cmd.CommandText = "UPDATE FORMAT SET Currency=@Currency, PrescType=@PrescType, DoctorType=@DoctorType"
        cmd.Parameters.AddWithValue("@Currency", cmbcur.Text)
        cmd.Parameters.AddWithValue("@PrescType", cmbPrescType.Text)
        cmd.Parameters.AddWithValue("@DoctorType", cmbDoctor.Text)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()

        ' A connection string can be changed while the connection is closed, so the same object is
        ' reused to reach the local instance, which holds FORMATSERVER whichever host is chosen.
        con.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        con.Open()
        cmd = con.CreateCommand()
        cmd.CommandText = "UPDATE FORMATSERVER SET ServerName=@ServerName, DataLocation=@DataLocation, AutoBackupLocation=@AutoBackupLocation"
        cmd.Parameters.AddWithValue("@ServerName", Servname)
        cmd.Parameters.AddWithValue("@DataLocation", lblDataLocation.Text.Trim)
        ' Both paths come from the labels, which only the Browse dialogs and ServerDisplayer fill.
        cmd.Parameters.AddWithValue("@AutoBackupLocation", lblBackupLoc.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
        ' The session keeps the host it started with; a new host takes effect on the next start.
        If ServerName <> Servname Then
            ' End terminates the application at once, so the message below is not shown. For
            ' example, starting with ServerName LocalHost and saving HOST2 forces the restart,
            ' while saving LocalHost again falls through to the normal message.
            MsgBox("Server host changed successfully. Please reopen PELDEVO DOCTOR and use.", MsgBoxStyle.Information, "Sever Host Changed")
            End
        End If
        MsgBox("Application Settings saved successfully.", MsgBoxStyle.Information, "Saved")
    End Sub

    ''' <summary>
    ''' Writes the print settings tab to FORMATPRINT.
    ''' </summary>
    Private Sub SavePrint()
        ' Targets the ServerName host, where displayer reads this table. Text is stored untrimmed,
        ' so leading spaces in header lines are kept, unlike in SaveChk.
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand()
        ' The header flags are spliced into the SQL text as numbers. Val of a CheckState gives 0
        ' for Unchecked, 1 for Checked and 2 for Indeterminate, so a checked invoice box produces
        ' HeaderInvoice=1. The other values go in as parameters, and with no WHERE clause every
        ' row is updated.
        cmd.CommandText = "UPDATE FORMATPRINT SET H1=@H1, H2=@H2, H3=@H3, H4=@H4, H5=@H5, BillSize=@BillSize, Footer=@Footer, Company=@Company, PrintPreview=@PrintPreview, ReportSize=@ReportSize, HeaderInvoice=" & Val(chkInvoice.CheckState) & ", HeaderCheckup=" & Val(chkCheckup.CheckState) & ", HeaderReport=" & Val(chkReport.CheckState) & ", MrgTop=@MrgTop, MrgBtm=@MrgBtm, MrgLeft=@MrgLeft, MrgRight=@MrgRight"
        cmd.Parameters.AddWithValue("@H1", txtl1.Text)
        cmd.Parameters.AddWithValue("@H2", txtl2.Text)
        cmd.Parameters.AddWithValue("@H3", txtl3.Text)
        cmd.Parameters.AddWithValue("@H4", txtl4.Text)
        cmd.Parameters.AddWithValue("@H5", txtl5.Text)
        cmd.Parameters.AddWithValue("@BillSize", cmbsize.Text)
        ' The footer keeps its line breaks, up to the six lines the footer box allows when typed.
        cmd.Parameters.AddWithValue("@Footer", txtterm.Text)
        cmd.Parameters.AddWithValue("@Company", cmbCompany.Text)
        cmd.Parameters.AddWithValue("@PrintPreview", cmbPreview.Text)
        cmd.Parameters.AddWithValue("@ReportSize", cmbReportSize.Text)
        ' Margins and sizes are sent as the combo boxes' text, as typed, so any conversion to a
        ' column type happens on the server.
        cmd.Parameters.AddWithValue("@MrgTop", cmbMrgTop.Text)
        cmd.Parameters.AddWithValue("@MrgBtm", cmbMrgBtm.Text)
        cmd.Parameters.AddWithValue("@MrgLeft", cmbMrgLeft.Text)
        cmd.Parameters.AddWithValue("@MrgRight", cmbMrgRight.Text)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub

    ''' <summary>
    ''' Writes the checkup settings tab to FORMATCHECKUP.
    ''' </summary>
    Private Sub SaveChk()
        ' Targets the ServerName host and trims every value before storing it, so a box holding
        ' only spaces is saved as an empty string. Like the other updates, it has no WHERE clause
        ' and changes every row of FORMATCHECKUP.
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=<db-user>;Password='<db-password>'"
        con.Open()
        Dim cmd As SqlCommand = con.CreateCommand()
        cmd.CommandText = "UPDATE FORMATCHECKUP SET Obs1=@Obs1, Obs2=@Obs2, Dia1=@Dia1, Dia2=@Dia2, TrtData1=@TrtData1, TrtData2=@TrtData2, TrtData3=@TrtData3, TrtData4=@TrtData4, DefaultAllergy=@DefaultAllergy"
        cmd.Parameters.AddWithValue("@Obs1", txtObs1.Text.Trim)
        cmd.Parameters.AddWithValue("@Obs2", txtObs2.Text.Trim)
        cmd.Parameters.AddWithValue("@Dia1", txtDia1.Text.Trim)
        cmd.Parameters.AddWithValue("@Dia2", txtDia2.Text.Trim)
        cmd.Parameters.AddWithValue("@TrtData1", txtTrtData1.Text.Trim)
        cmd.Parameters.AddWithValue("@TrtData2", txtTrtData2.Text.Trim)
        cmd.Parameters.AddWithValue("@TrtData3", txtTrtData3.Text.Trim)
        cmd.Parameters.AddWithValue("@TrtData4", txtTrtData4.Text.Trim)
        cmd.Parameters.AddWithValue("@DefaultAllergy", txtDefaultAllergy.Text.Trim)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        con.Close()
    End Sub
End Class
