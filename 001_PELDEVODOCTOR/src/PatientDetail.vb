' Maintains the patient list of a SQL Server database through one form: a grid of patients beside
' an entry panel for adding or editing one patient. loader fills the grid from the global
' PatientStatus and an optional search term, GroupLoader fills the group and short-name lists, and
' the grid's button columns lead to edit, delete, appointment selection or checkup. cmdadd_Click
' validates the panel and calls saver for a new patient or updater for an edited one. It then adds
' the row to the grid and may write the photo as a JPEG named by the patient ID. The PatientID
' field carries the current record between the grid click, updater and the photo save, and
' ReArrange returns the panel to its blank "Add Patient" state after each action. Age and date of
' birth set each other, and each control is disabled while the other has focus.
Imports System.Data.SqlClient
Imports System.IO

Public Class PatientDetail

    ''' <summary>
    ''' j holds the grid row index of the last clicked cell. EnAlt is set to 1 when Ctrl+Enter is
    ''' pressed inside cmbPGroup, so cmbPGroup_KeyPress swallows the Enter character that follows
    ''' instead of moving focus.
    ''' </summary>
    Dim j, EnAlt As Integer
    ''' <summary>
    ''' ID of the patient being edited, or of the patient just inserted by saver; cmdadd_Click,
    ''' updater and the photo file name all read it.
    ''' </summary>
    Dim PatientID As String
    ''' <summary>
    ''' Form-level shortcuts: Escape closes the form, F5 reloads the full list, and Ctrl+Enter saves
    ''' the panel as if the add button were clicked.
    ''' </summary>
    Private Sub Patient_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If

        If e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter And e.Modifiers = Keys.Control Then
            ' Without this flag the Enter key press would also reach cmbPGroup_KeyPress and move
            ' focus to txtage after saving.
            If cmbPGroup.ContainsFocus Then EnAlt = 1
            cmdadd_Click(sender, e)
            Exit Sub
        End If
    End Sub
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    ''' <summary>
    ''' Loads the group choices and the patients for the current PatientStatus, then retitles the
    ''' form for the two filtered modes; any other status keeps the designer title.
    ''' </summary>
    Private Sub Patient_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIMain
        Call GroupLoader()
        Call loader("AllPatList...")

        If PatientStatus = "PatNoApp" Then
            Me.Text = "PATIENTS WITH NO APPOINTMENT"
            lblhead.Text = "PATIENTS WITH NO APPOINTMENT"
        ElseIf PatientStatus = "PatNoChk" Then
            Me.Text = "PATIENTS WITH NO CHECKUP"
            lblhead.Text = "PATIENTS WITH NO CHECKUP"
        End If
    End Sub
    ''' <summary>
    ''' Fills dgdoc from PATIENT. Patname "AllPatList..." means no search; any other value is
    ''' matched against ID, name, group, sex, contacts and address. PatientStatus picks the base
    ''' set: "PatNoApp" keeps patients with no APPOINTMENT row, and "PatNoChk" keeps those with no
    ''' CHECKUP row.
    ''' </summary>
    Private Sub loader(ByVal Patname As String)

        Dim connex As New SqlConnection
        connex.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        connex.Open()

        Dim comm As SqlCommand = connex.CreateCommand()
        If PatientStatus = "Patient" Then
            If Patname = "AllPatList..." Then
                comm.CommandText = "SELECT * FROM PATIENT ORDER BY PatientId ASC"
            Else
                comm.CommandText = "SELECT * FROM PATIENT WHERE PatientID LIKE '%' + @Search OR Name LIKE '%' + @Search + '%' OR PGroup LIKE '%' + @Search + '%' OR Sex LIKE '%' + @Search + '%' OR PrimaryContact LIKE '%' + @Search + '%' OR ContactNumber LIKE '%' + @Search + '%' OR Address LIKE '%' + @Search + '%' ORDER BY PatientId ASC"
            End If
        ElseIf PatientStatus = "PatNoApp" Then
            If Patname = "AllPatList..." Then
                comm.CommandText = "SELECT * FROM PATIENT WHERE PatientID NOT IN(SELECT PatientID FROM APPOINTMENT) ORDER BY PatientID ASC"
            Else
                comm.CommandText = "SELECT * FROM PATIENT WHERE PatientID NOT IN(SELECT PatientID FROM APPOINTMENT) AND (PatientID LIKE '%' + @Search OR Name LIKE '%' + @Search + '%' OR PGroup LIKE '%' + @Search + '%' OR Sex LIKE '%' + @Search + '%' OR PrimaryContact LIKE '%' + @Search + '%' OR ContactNumber LIKE '%' + @Search + '%' OR Address LIKE '%' + @Search + '%') ORDER BY PatientId ASC"
            End If
        ElseIf PatientStatus = "PatNoChk" Then
            If Patname = "AllPatList..." Then
                comm.CommandText = "SELECT * FROM PATIENT WHERE PatientID NOT IN(SELECT PatientID FROM CHECKUP) ORDER BY PatientID ASC"
            Else
                comm.CommandText = "SELECT * FROM PATIENT WHERE PatientID NOT IN(SELECT PatientID FROM CHECKUP) AND (PatientID LIKE '%' + @Search OR Name LIKE '%' + @Search + '%' OR PGroup LIKE '%' + @Search + '%' OR Sex LIKE '%' + @Search + '%' OR PrimaryContact LIKE '%' + @Search + '%' OR ContactNumber LIKE '%' + @Search + '%' OR Address LIKE '%' + @Search + '%') ORDER BY PatientId ASC"
            End If
        End If
        ' The parameter is added in every branch; queries without @Search simply ignore it.
        comm.Parameters.AddWithValue("@Search", Patname)

        Dim redex As SqlDataReader = comm.ExecuteReader()

        ' The grid is cleared before reading, so each call replaces the list rather than appending
        ' to it.
        dgdoc.Rows.Clear()
        While redex.Read()
            ' Column order used across the form: 0 Edit, 1 Delete, 2 ID, 3 Name, 4 group, 5 DOB as
            ' dd-MMM-yyyy, 6 age, 7 Sex, 8 primary contact, 9 contact number, 10 address, 11
            ' Appoint, 12 Checkup. The column 5 text is parsed back into a date when a row is
            ' edited.
            dgdoc.Rows.Add("Edit", "Delete", redex("PatientId"), redex("Name"), redex("PGroup"), Date.Parse(redex("DOB")).ToString("dd-MMM-yyyy"), AgeInYears(Date.Parse(redex("DOB"))), redex("Sex"), redex("PrimaryContact"), redex("ContactNumber"), redex("Address"), "Appoint", "Checkup")
        End While
        redex.Close()
        connex.Close()
    End Sub
    ''' <summary>
    ''' Refills cmbPGroup with each distinct group, and cmbShortName with a single-space entry
    ''' followed by each distinct short name. Load and ReArrange both call it, so a group saved a
    ''' moment ago appears in the list.
    ''' </summary>
    Private Sub GroupLoader()
        Dim connex As New SqlConnection
        connex.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        connex.Open()

        Dim comm As SqlCommand = connex.CreateCommand()
        comm.CommandText = "SELECT DISTINCT(PGroup) FROM PATIENT"
        Dim redex As SqlDataReader = comm.ExecuteReader()

        comm.Dispose()
        cmbPGroup.Items.Clear()
        While redex.Read()
            cmbPGroup.Items.Add(redex("PGroup").ToString())
        End While
        ' The first reader must be closed before the same connection runs the second query, since
        ' by default a connection serves one open reader at a time.
        redex.Close()

        comm.CommandText = "SELECT DISTINCT(ShortName) FROM EDITADDRESS"
        redex = comm.ExecuteReader()

        cmbShortName.Items.Clear()
        ' Gives the short-name list a blank first choice.
        cmbShortName.Items.Add(" ")
        While redex.Read()
            cmbShortName.Items.Add(redex("ShortName").ToString())
        End While
        redex.Close()
        connex.Close()
    End Sub
    ''' <summary>
    ''' Clears the entry panel and closes the SearchPatient and Checkup forms, ignoring any error
    ''' while closing. It then deletes the PATIENT row matching att and the patient's JPEG under the
    ''' application folder if one exists. The caller removes the grid row.
    ''' </summary>
    Private Sub delete(ByVal att As String)
        Main.lblPID.Text = "New Patient"
        Call ReArrange()
        Try
            SearchPatient.Close()
        Catch ex As Exception
        End Try
        Try
            Checkup.Close()
        Catch ex As Exception
        End Try

        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()

        Dim comm As SqlCommand = con.CreateCommand()

        comm.CommandText = "DELETE FROM PATIENT WHERE PatientId LIKE @PatientID"
        comm.Parameters.AddWithValue("@PatientID", att)
        comm.ExecuteNonQuery()

        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "/Data/Images/" & att & ".jpg") Then
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "/Data/Images/" & att & ".jpg")
        End If
        con.Close()
    End Sub
    ''' <summary>
    ''' Inserts a new patient. The ID is the current year followed by a six-digit counter: the
    ''' largest ID starting with the year plus one, or year &amp; "000001" when the year has none
    ''' yet. For example, if the largest is year &amp; "000041", the new ID is year &amp; "000042".
    ''' </summary>
    Private Sub saver()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()

        Dim comm As SqlCommand = con.CreateCommand()
        comm.CommandText = "SELECT MAX(PatientID) as PTID FROM PATIENT WHERE PatientID LIKE '" & Year(Now) & "%'"
        Dim redex As SqlDataReader = comm.ExecuteReader()

        comm.Dispose()

        ' Default for the year's first patient, kept when the MAX query returns NULL.
        PatientID = Year(Now) & "000001"
        If redex.Read() Then
            If Not IsDBNull(redex("PTID")) Then
                PatientID = redex("PTID") + 1
            End If
        End If
        redex.Close()

        ' Values are positional, so their order must match PATIENT's column order; the eighth
        ' column is always stored as an empty string. DOB is stored as text in dd MMMM yyyy form,
        ' with a full month name.
        comm.CommandText = "INSERT INTO PATIENT VALUES(@PatientID, @Name, @Sex, @ContactNumber, @Address, @PGroup, @PrimaryContact, '', @DOB)"
        comm.Parameters.AddWithValue("@PatientID", PatientID)
        comm.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        comm.Parameters.AddWithValue("@Sex", cmbsex.Text.Trim)
        comm.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        comm.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        comm.Parameters.AddWithValue("@PGroup", cmbPGroup.Text.Trim)
        comm.Parameters.AddWithValue("@PrimaryContact", txtPrimaryContactNumber.Text.Trim)
        comm.Parameters.AddWithValue("@DOB", dtDOB.Value.ToString("dd MMMM yyyy"))
        comm.ExecuteNonQuery()

        con.Close()

        ' Removes any image already stored under the new ID, so the new patient does not show an
        ' old picture; cmdadd_Click writes a fresh one when a photo was taken.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "/Data/Images/" & PatientID & ".jpg") Then
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "/Data/Images/" & PatientID & ".jpg")
        End If
    End Sub
    ''' <summary>
    ''' Writes the panel back to the PATIENT row matching PatientID, which the grid's Edit column
    ''' set; every field except the ID is overwritten.
    ''' </summary>
    Private Sub updater()
        Dim con As New SqlConnection
        con.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        con.Open()

        Dim comm As SqlCommand = con.CreateCommand()
        comm.CommandText = "UPDATE PATIENT SET Name=@Name, PGroup=@PGroup, DOB=@DOB, Sex=@Sex, PrimaryContact=@PrimaryContact, ContactNumber=@ContactNumber, Address=@Address WHERE PatientID LIKE @PatientID"
        comm.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        comm.Parameters.AddWithValue("@PGroup", cmbPGroup.Text.Trim)
        comm.Parameters.AddWithValue("@DOB", dtDOB.Value.ToString("dd MMMM yyyy"))
        comm.Parameters.AddWithValue("@Sex", cmbsex.Text.Trim)
        comm.Parameters.AddWithValue("@PrimaryContact", txtPrimaryContactNumber.Text.Trim)
        comm.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        comm.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        comm.Parameters.AddWithValue("@PatientID", PatientID)
        comm.ExecuteNonQuery()
        comm.Dispose()
        con.Close()
    End Sub

    ''' <summary>
    ''' Checks name, age and sex in that order, focusing the first empty one and stopping there.
    ''' Otherwise it fills blank optional fields with "-" before saving, so the database and the
    ''' grid receive "-" rather than empty text.
    ''' </summary>
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        If txtname.Text.Trim = "" Then
            MsgBox("*Don't leave Name field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtname.Focus()
        ElseIf txtage.Text.Trim = "" Then
            MsgBox("*Don't leave Age field blank.", MsgBoxStyle.Exclamation, "Validation")
            txtage.Focus()
        ElseIf cmbsex.Text.Trim = "" Then
            MsgBox("*Don't leave Sex field blank.", MsgBoxStyle.Exclamation, "Validation")
            cmbsex.Focus()
        Else
            Dim NameX As String = txtname.Text.Trim.Replace("'", "`")
            Dim RefX As String = cmbPGroup.Text.Trim.Replace("'", "`")
            Dim AgeX As String = txtage.Text.Trim.Replace("'", "`")
            Dim CnoX As String = txtph.Text.Trim.Replace("'", "`")
            Dim AddX As String = txtadd.Text.Trim.Replace("'", "`")

            If cmbPGroup.Text.Trim = "" Then
                cmbPGroup.Text = "-"
            End If

            If txtPrimaryContactNumber.Text.Trim = "" Then
                txtPrimaryContactNumber.Text = "-"
            End If

            If txtph.Text.Trim = "" Then
                txtph.Text = "-"
            End If

            If txtadd.Text.Trim = "" Then
                txtadd.Text = "-"
            End If

            ' The row of the patient being edited is removed here, re-added below with the
            ' edited values, and put back in place by the sort.
            If cmdadd.Text = "Save Edit" Then
                ' The null check skips rows whose ID cell holds no value.
                For Each row As DataGridViewRow In dgdoc.Rows
                    If row.Cells(2).Value IsNot Nothing AndAlso row.Cells(2).Value.ToString = PatientID Then
                        dgdoc.Rows.Remove(row)
                        Exit For
                    End If
                Next
                Call updater()
            Else
                ' Cleared so that saver assigns a fresh ID instead of leaving the ID of a record
                ' edited earlier.
                PatientID = ""
                Call saver()
            End If

            ' Same column layout as loader, filled from the panel; the age is the typed or
            ' computed text and is not recalculated from the DOB.
            dgdoc.Rows.Add("Edit", "Delete", PatientID, txtname.Text.Trim, cmbPGroup.Text.Trim, dtDOB.Value.ToString("dd-MMM-yyyy"), txtage.Text.Trim, cmbsex.Text.Trim, txtPrimaryContactNumber.Text.Trim, txtph.Text.Trim, txtadd.Text.Trim, "Appoint", "Checkup")

            ' When PicClick is 1, the old file is removed, the picture is shrunk to 110x110, and
            ' it is written as a JPEG named by the patient ID under DataLocation\Images.
            If PicClick = 1 Then
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "/Data/Images/" & PatientID & ".jpg") Then
                    My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "/Data/Images/" & PatientID & ".jpg")
                End If
                Call ImageResizer()

                Dim filenamex As String = DataLocation & "\Images\" & PatientID & ".jpg"
                ' The bitmap is encoded to JPEG in memory and the bytes are written in one call;
                ' FileMode.Create overwrites any existing file.
                Using stream As New MemoryStream()
                    Using fs = New FileStream(filenamex, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite, 8, FileOptions.None)
                        Dim Drawing2DBitmap = New System.Drawing.Bitmap(picPat.Image)
                        Drawing2DBitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                        Drawing2DBitmap.Dispose()

                        Dim bitmapData() As Byte = stream.ToArray()
                        fs.Write(bitmapData, 0, bitmapData.Length)
                    End Using
                End Using
            End If
            ' Sorting by the ID column moves an added or re-added row into ID order.
            dgdoc.Sort(Column3, System.ComponentModel.ListSortDirection.Ascending)
            Call ReArrange()
        End If
    End Sub
    ''' <summary>
    ''' Replaces picPat.Image with a 110x110 copy drawn with high-quality interpolation. The aspect
    ''' ratio is not kept, so a 220x110 photo is squeezed to half its width. Drawing from a clone
    ''' lets the temporary bitmaps be disposed here.
    ''' </summary>
    Private Sub ImageResizer()
        Dim myImage As Image = CType(Me.picPat.Image.Clone, Image)
        Dim bmpSource As Bitmap = New Bitmap(myImage)
        Dim bmpDest As Bitmap = New Bitmap(110, 110)
        Using gr As Graphics = Graphics.FromImage(bmpDest)
            gr.InterpolationMode = Drawing2D.InterpolationMode.High
            gr.DrawImage(bmpSource, 0, 0, 110, 110)
        End Using
        bmpSource.Dispose()
        myImage.Dispose()

        picPat.Image = bmpDest
    End Sub

    ''' <summary>
    ''' Returns the panel to a blank new-patient state. It clears the inputs, resets PicClick, shows
    ''' the default picture, reloads the lists and sets the button to "Add Patient", which
    ''' cmdadd_Click reads to choose insert over update.
    ''' </summary>
    Private Sub ReArrange()
        txtname.Text = ""
        cmbPGroup.Text = ""
        txtage.Text = ""
        cmbsex.SelectedIndex = -1
        txtPrimaryContactNumber.Text = ""
        txtph.Text = ""
        txtadd.Text = ""

        PicClick = 0
        picPat.Image = My.Resources.DefaultPic

        Call GroupLoader()
        cmdadd.Text = "Add Patient"
        txtname.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the group box. The KeyPress handlers share one order: name, group, age,
    ''' date of birth, primary contact, phone, address. Square brackets are refused with a beep, and
    ''' an apostrophe is typed as a backtick.
    ''' </summary>
    Private Sub txtname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtname.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbPGroup.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' Disabling dtDOB while the age box has focus stops dtDOB_ValueChanged from rewriting the age
    ''' as it is typed.
    ''' </summary>
    Private Sub txtage_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtage.GotFocus
        dtDOB.Enabled = False
    End Sub
    Private Sub txtage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtage.KeyPress
        If e.KeyChar = Chr(13) Then
            dtDOB.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtph_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtph.KeyPress
        If e.KeyChar = Chr(13) Then
            txtadd.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtadd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtadd.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' "Search..." acts as placeholder text: it is cleared on focus and restored in LostFocus when
    ''' the box is left empty.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter searches with the trimmed text, or reloads the full list when the box is empty or
    ''' shows the placeholder.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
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
            e.KeyChar = "`"
        End If
    End Sub
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' F5 also reaches this through Patient_KeyDown.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Call ReArrange()
        txtSearch.Text = "Search..."
        Call loader("AllPatList...")
    End Sub

    Private Sub cmbsex_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsex.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPrimaryContactNumber.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub

    ''' <summary>
    ''' Acts on the grid's button columns by index, following loader's column layout. Any exception
    ''' raised inside is caught and ignored, so the click stops at the failing step.
    ''' </summary>
    Private Sub dgdoc_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgdoc.CellContentClick
        Try
            Try : CamCopyPatient.Close() : Catch exClose As Exception : End Try

            With dgdoc
                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    With .Rows(j)
                        PatientID = .Cells(2).Value.ToString
                        txtname.Text = .Cells(3).Value.ToString
                        cmbPGroup.Text = .Cells(4).Value.ToString
                        ' With txtage disabled, the age written by dtDOB_ValueChanged does not
                        ' reset the date through txtage_TextChanged. Otherwise a birthday in
                        ' mid-year would be replaced by today's day and month, whole years back.
                        txtage.Enabled = False
                        dtDOB.Value = Date.Parse(CStr(.Cells(5).Value))
                        txtage.Enabled = True
                        cmbsex.Text = .Cells(7).Value.ToString
                        txtPrimaryContactNumber.Text = .Cells(8).Value.ToString
                        txtph.Text = .Cells(9).Value.ToString
                        txtadd.Text = .Cells(10).Value.ToString

                        ' The stream is closed before the image is shown, so the file is not held
                        ' open while it is displayed.
                        ' Mono's File.Exists misses a relative path written with "\" (opening it works), so it is asked with "/".
                        If My.Computer.FileSystem.FileExists((DataLocation & "\Images\" & PatientID & ".jpg").Replace("\", "/")) Then
                            Dim imgx As Image
                            Using stream As Stream = File.OpenRead(DataLocation & "\Images\" & PatientID & ".jpg")
                                Using tmpImg As Image = Image.FromStream(stream)
                                    imgx = New Bitmap(tmpImg)
                                End Using
                            End Using
                            picPat.Image = imgx
                        Else
                            picPat.Image = My.Resources.DefaultPic
                        End If
                        txtname.Focus()
                    End With
                    ' Puts cmdadd_Click into update mode for PatientID.
                    cmdadd.Text = "Save Edit"
                ElseIf .CurrentCell.ColumnIndex = 1 Then
                    If MsgBox("Are you sure want to delete this record and all the documents associated with it?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' delete runs before the row is removed, and ReArrange clears the panel in
                        ' case the deleted patient was loaded for editing.
                        delete(.Rows(j).Cells(2).Value.ToString)
                        .Rows.RemoveAt(j)
                        Call ReArrange()
                    End If
                ElseIf .CurrentCell.ColumnIndex = 11 Then
                    ' Passes the ID through Main's label, then closes this form.
                    Main.lblPID.Text = .Rows(j).Cells(2).Value.ToString
                    Me.Close()
                ElseIf .CurrentCell.ColumnIndex = 12 Then
                    ' A ChkPerm of 0 blocks the checkup column. Otherwise the shared globals
                    ' ChkRep, ChkFrm, PatID, AppUPID and AppUPDate are set for this patient, and a
                    ' new Checkup form is shown.
                    If ChkPerm = 0 Then
                        MsgBox("You don't have the privilege to view/handle checkup.", MsgBoxStyle.Exclamation, "No Permission")
                        Exit Sub
                    End If

                    ChkRep = ""
                    ChkFrm = ""
                    PatID = .Rows(j).Cells(2).Value.ToString
                    AppUPID = 0
                    AppUPDate = "1 Jan 1700 12:00:00 AM"

                    Dim Chkup As Checkup
                    Chkup = New Checkup()
                    Chkup.Show()
                End If
            End With
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sets PicForm to "Pat" and PicClick to 0, closes any open CamCopyPatient, then shows it
    ''' modally.
    ''' </summary>
    Private Sub picPat_Click(sender As System.Object, e As System.EventArgs) Handles picPat.Click
        PicForm = "Pat"
        PicClick = 0
        Try : CamCopyPatient.Close() : Catch ex As Exception : End Try
        CamCopyPatient.ShowDialog()
    End Sub
    ''' <summary>
    ''' Swallows the single key press flagged by Ctrl+Enter in Patient_KeyDown, then clears the
    ''' flag.
    ''' </summary>
    Private Sub cmbPGroup_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPGroup.KeyPress
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = Chr(13) Then
            txtage.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = "`"
        End If
    End Sub
    ''' <summary>
    ''' Accepts digits (codes 48 to 57), the period and Backspace; Enter moves focus, and any other
    ''' key is refused with a beep.
    ''' </summary>
    Private Sub txtPrimaryContactNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrimaryContactNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            txtph.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Not Asc(e.KeyChar) = 46 And Not e.KeyChar = Chr(8) Then
                e.Handled = True
                Beep()
            End If
        End If
    End Sub
    Private Sub txtage_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtage.LostFocus
        dtDOB.Enabled = True
    End Sub

    ''' <summary>
    ''' Typing an age sets the DOB to today minus that many years. Non-numeric text counts as 0
    ''' through Val, so "abc" gives today. It runs only while txtage is enabled, which keeps date
    ''' updates from feeding back.
    ''' </summary>
    Private Sub txtage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtage.TextChanged
        If txtage.Enabled = True Then
            dtDOB.Value = Today.AddYears(Val(txtage.Text.Trim) * -1)
        End If
    End Sub

    Private Sub dtDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDOB.GotFocus
        txtage.Enabled = False
    End Sub
    Private Sub dtDOB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtDOB.KeyPress
        If e.KeyChar = Chr(13) Then
            txtPrimaryContactNumber.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub dtDOB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDOB.LostFocus
        txtage.Enabled = True
    End Sub
    ''' <summary>
    ''' Recomputes the age from the date, except while dtDOB is disabled because the age box has
    ''' focus.
    ''' </summary>
    Private Sub dtDOB_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtDOB.ValueChanged
        If dtDOB.Enabled = True Then
            txtage.Text = AgeInYears(dtDOB.Value)
        End If
    End Sub
    Private Sub txtname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.LostFocus
        Dim NwStr As String = txtname.Text.Trim
        For I As Integer = 0 To Len(NwStr) - 1
            If I = 0 Then
                NwStr = UCase(Strings.Left(NwStr, 1)) & Strings.Right(NwStr, Len(NwStr) - 1)
            ElseIf Mid(NwStr, I, 1) = " " Or Mid(NwStr, I, 1) = "." Then
                NwStr = Strings.Left(NwStr, I) & UCase(Mid(NwStr, I + 1, 1)) & Strings.Right(NwStr, Len(NwStr) - (I + 1))
            End If
        Next
        txtname.Text = NwStr
    End Sub

    ''' <summary>
    ''' Loads the stored address for the chosen short name into txtadd; when no row matches, the
    ''' address box is left empty.
    ''' </summary>
    Private Sub cmbShortName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbShortName.SelectedIndexChanged
        Dim connex As New SqlConnection
        connex.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        connex.Open()

        Dim comm As SqlCommand = connex.CreateCommand()
        comm.CommandText = "SELECT Address FROM EDITADDRESS WHERE ShortName LIKE @ShortName"
        comm.Parameters.AddWithValue("@ShortName", cmbShortName.Text)
        Dim redex As SqlDataReader = comm.ExecuteReader()

        comm.Dispose()
        txtadd.Text = ""
        If redex.Read() Then
            txtadd.Text = redex("Address")
        End If
        redex.Close()

        connex.Close()
    End Sub
End Class
