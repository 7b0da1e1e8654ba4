' Fills the checkup form from the SQL Server database. It loads one patient's details, photo,
' reviews and allergies, fills the pick-list combo boxes, and handles the prescription,
' observation and treatment-plan entry grids. Each loader opens its own connection from ServerName
' and runs a chain of queries through one command. Each reader is closed before the next
' ExecuteReader, since a connection without MARS allows only one open reader. Combo boxes hold
' placeholder text that GotFocus clears, LostFocus restores and the Add buttons treat as empty.
' Adding a medicine writes to dgPrescribe and dgAdd, and deleting one writes to dgDeduct, so added
' and removed quantities are both kept.
Imports System.Data.SqlClient
Imports AForge.Video.DirectShow
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the patient whose ID is in lblpid, then refreshes the group list, reviews and
    ''' allergies, all on one connection.
    ''' </summary>
    Private Sub PatLoad()

        'Load Patient Details
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlCommand = conn.CreateCommand
        Dim reader As SqlDataReader

        ' The parameter is added once and stays in cmd.Parameters, so the later review and allergy
        ' queries reuse it; queries that don't mention @PatientID just ignore it.
        cmd.Parameters.AddWithValue("@PatientID", lblpid.Text.Trim)
        cmd.CommandText = "SELECT * FROM PATIENT WHERE PatientID LIKE @PatientID"
        reader = cmd.ExecuteReader
        cmd.Dispose()

        ' If no patient row matches, the text fields and the picture keep whatever they showed
        ' before.
        If reader.Read Then

            ' These fields are assigned straight from the reader without ToString, so a DBNull
            ' here throws, unlike PrimaryContact and Note, which go through ToString.
            txtname.Text = reader.Item("Name")

            cmbPGroup.Text = reader.Item("PGroup")

            txtage.Enabled = False
            dtDOB.Value = reader.Item("DOB")
            txtage.Enabled = True
            cmbsex.Text = reader.Item("Sex")
            txtPrimaryContactNumber.Text = reader.Item("PrimaryContact").ToString
            txtph.Text = reader.Item("ContactNumber")

            txtadd.Text = reader.Item("Address")
            txtNote.Text = reader.Item("Note").ToString


            ' A non-blank note pops up as soon as the patient loads and blocks until dismissed,
            ' before the photo is read.
            If txtNote.Text.Trim <> "" Then MsgBox(txtNote.Text.Trim, MsgBoxStyle.Information, "Note")

            'Load Patient Image
            ' Mono's File.Exists misses a relative path written with "\" (opening it works), so it is asked with "/".
            If My.Computer.FileSystem.FileExists((DataLocation & "\Images\" & reader.Item("PatientID").ToString & ".jpg").Replace("\", "/")) Then

                ' The image is copied into a new Bitmap so the file stream can be disposed; an
                ' Image from FromStream needs its stream kept open for its whole life.
                Dim img As Image
                'Read field and load image into memory and display in picturebox control
                Dim strm As System.IO.Stream = System.IO.File.OpenRead(DataLocation & "\Images\" & reader.Item("PatientID").ToString & ".jpg")
                Try
                    Using tmp As Image = Image.FromStream(strm)
                        img = New Bitmap(tmp)
                    End Using
                Finally
                    If Not strm Is Nothing Then

                        strm.Dispose()

                    End If
                End Try

                'displays the image stored in the .Image property
                picPat.Image = img
            Else
                ' Without a photo file the default picture is shown, so a previously loaded
                ' patient's photo never stays on screen.
                picPat.Image = My.Resources.DefaultPic

            End If
        End If
        reader.Close()

        'Populate Patient group combo
        cmbPGroup.Items.Clear()
        ' DISTINCT lists each group once; a NULL group becomes an empty item through ToString.
        cmd.CommandText = "SELECT DISTINCT(PGroup) FROM PATIENT"
        reader = cmd.ExecuteReader
        cmd.Dispose()

        While reader.Read
            cmbPGroup.Items.Add(reader.Item("PGroup").ToString)
        End While
        reader.Close()

        'Load Reviews
        dgReview.Rows.Clear()
        cmd.CommandText = "SELECT * FROM PATIENTREVIEW WHERE PatientID LIKE @PatientID"
        reader = cmd.ExecuteReader
        cmd.Dispose()

        While reader.Read
            ' The first cell holds the "Delete" label and the second the review text, the same
            ' layout the other grids use for their delete column.
            dgReview.Rows.Add("Delete", reader.Item("Review").ToString)
        End While
        reader.Close()

        'Load Allergy
        dgAllergy.Rows.Clear()
        cmd.CommandText = "SELECT * FROM PATIENTALLERGY WHERE PatientID LIKE @PatientID"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        ' The default allergy from FORMATCHECKUP is offered only when the patient has no allergy
        ' rows at all.
        If reader.HasRows Then
            While reader.Read
                dgAllergy.Rows.Add("Delete", reader.Item("Allergy").ToString)
            End While
        Else
            ' This reader must be closed before the FORMATCHECKUP query runs on the same
            ' connection.
            reader.Close()

            cmd.CommandText = "SELECT * FROM FORMATCHECKUP"
            reader = cmd.ExecuteReader
            cmd.Dispose()
            ' Only the first FORMATCHECKUP row is read.
            If reader.Read Then
                If reader.Item("DefaultAllergy") <> "" Then dgAllergy.Rows.Add("Delete", reader.Item("DefaultAllergy"))
            End If
        End If
        ' Closes whichever reader is open, from either branch.
        reader.Close()


        conn.Close()

    End Sub

    ''' <summary>
    ''' Refills every pick list from its lookup table. Each list is cleared before it is filled, so
    ''' repeated calls don't duplicate items, and DISTINCT lists each value once.
    ''' </summary>
    Private Sub LoadItems()

        'Populate combobox items from tables
        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlCommand = conn.CreateCommand
        Dim reader As SqlDataReader

        cmd.CommandText = "SELECT DISTINCT(CaseTopic) FROM EDITCASETOPIC"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbCaseTopic.Items.Clear()
        While reader.Read
            cmbCaseTopic.Items.Add(reader.Item("CaseTopic").ToString)
        End While
        reader.Close()

        cmd.CommandText = "SELECT DISTINCT(Name) FROM REFERENCE"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbRef.Items.Clear()
        While reader.Read
            cmbRef.Items.Add(reader.Item("Name").ToString)
        End While
        reader.Close()

        cmd.CommandText = "SELECT DISTINCT(Review) FROM EDITREVIEW"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbReview.Items.Clear()
        While reader.Read
            cmbReview.Items.Add(reader.Item("Review").ToString)
        End While
        reader.Close()

        cmd.CommandText = "SELECT DISTINCT(Complaint) FROM EDITCOMPLAINT"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbComplaint.Items.Clear()
        While reader.Read
            cmbComplaint.Items.Add(reader.Item("Complaint").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Obs) FROM EDITOBSREG"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbObsReg.Items.Clear()
        While reader.Read
            cmbObsReg.Items.Add(reader.Item("Obs").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Obs) FROM EDITOBSVALUE"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbObsValue.Items.Clear()
        While reader.Read
            cmbObsValue.Items.Add(reader.Item("Obs").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Invest) FROM EDITINVEST"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbInvest.Items.Clear()
        While reader.Read
            cmbInvest.Items.Add(reader.Item("Invest").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Dia) FROM EDITDIAREG"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbDiaReg.Items.Clear()
        While reader.Read
            cmbDiaReg.Items.Add(reader.Item("Dia").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Dia) FROM EDITDIAVALUE"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbDiaValue.Items.Clear()
        While reader.Read
            cmbDiaValue.Items.Add(reader.Item("Dia").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Treatment) FROM EDITPLANTRT"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbTrtPlan.Items.Clear()
        While reader.Read
            cmbTrtPlan.Items.Add(reader.Item("Treatment").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Treatment) FROM EDITDONETRT"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbTrtDone.Items.Clear()
        While reader.Read
            cmbTrtDone.Items.Add(reader.Item("Treatment").ToString)
        End While
        reader.Close()
        cmd.CommandText = "SELECT DISTINCT(Frequency) FROM EDITFREQUENCY"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbMedPrd.Items.Clear()
        While reader.Read
            cmbMedPrd.Items.Add(reader.Item("Frequency").ToString)
        End While
        reader.Close()

        ' Unchecked, the full medicine name list is loaded with the placeholder "Medicine".
        ' Checked, cmbMed's items are neither cleared nor reloaded here, so it keeps whatever list
        ' it had, and the placeholder becomes "Trade Name".
        If chkCatMedicine.Checked = False Then

            cmd.CommandText = "SELECT DISTINCT(Category) FROM MEDICINE"
            reader = cmd.ExecuteReader
            cmd.Dispose()
            cmbCat.Items.Clear()
            ' "Category" is added as the first item and also set as Text, so the placeholder is
            ' itself a selectable item.
            cmbCat.Items.Add("Category")
            While reader.Read
                cmbCat.Items.Add(reader.Item("Category").ToString)
            End While
            reader.Close()
            cmbCat.Text = "Category"

            cmd.CommandText = "SELECT DISTINCT(Name) FROM MEDICINE"
            reader = cmd.ExecuteReader
            cmd.Dispose()
            cmbMed.Items.Clear()
            While reader.Read
                cmbMed.Items.Add(reader.Item("Name").ToString)
            End While
            cmbMed.Text = "Medicine"

            ' Runs after the frequency list was loaded above, so the placeholder replaces any text
            ' left from before.
            cmbMedPrd.Text = "Frequency"
            reader.Close()

        Else

            cmd.CommandText = "SELECT DISTINCT(Category) FROM MEDICINE"
            reader = cmd.ExecuteReader
            cmd.Dispose()
            cmbCat.Items.Clear()
            cmbCat.Items.Add("Category")
            While reader.Read
                cmbCat.Items.Add(reader.Item("Category").ToString)
            End While
            cmbCat.Text = "Category"
            cmbMed.Text = "Trade Name"
            cmbMedPrd.Text = "Frequency"
            reader.Close()

        End If

        cmd.CommandText = "SELECT DISTINCT(Instruct) FROM EDITINSTRUCT"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbInstruct.Items.Clear()
        While reader.Read
            cmbInstruct.Items.Add(reader.Item("Instruct").ToString)
        End While
        reader.Close()

        cmd.CommandText = "SELECT DISTINCT(Name) FROM FEES"
        reader = cmd.ExecuteReader
        cmd.Dispose()
        cmbFeesParticulars.Items.Clear()
        While reader.Read
            cmbFeesParticulars.Items.Add(reader.Item("Name").ToString)
        End While
        reader.Close()

        cmd.CommandText = "SELECT DISTINCT(ShortName) FROM EDITADDRESS"
        reader = cmd.ExecuteReader
        cmbShortName.Items.Clear()
        ' A single space is added as the first item, giving a choice that trims to empty.
        cmbShortName.Items.Add(" ")
        While reader.Read
            cmbShortName.Items.Add(reader.Item("ShortName").ToString)
        End While
        reader.Close()
        conn.Close()

    End Sub


    ''' <summary>
    ''' Builds a prescription row from the medicine fields. The directions text joins frequency,
    ''' food timing and duration. Quantity and rate are parsed with Val after commas are stripped,
    ''' so a placeholder such as "Qty" or "Rate" becomes 0.
    ''' </summary>
    Private Sub cmdMedAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMedAdd.Click
        Dim aft, per, rte As String
        If cmbMed.Text.Trim <> "Trade Name" And cmbMed.Text.Trim <> "" Then
            cmbCat.Text.Trim.Replace("'", "`")
            cmbGen.Text.Trim.Replace("'", "`")
            cmbMed.Text.Trim.Replace("'", "`")
            cmbMedPrd.Text.Trim.Replace("'", "`")
            txtPcrbDur.Text.Trim.Replace("'", "`")
            ' A frequency of "Period" is written as "-" in the prescription.
            If cmbMedPrd.Text.Trim = "Period" Then cmbMedPrd.Text = "-"
            ' Only "AF" and "BF" expand to food timing; any other value adds no text.
            If cmbAfBf.Text.Trim = "AF" Then
                aft = "After Food"
            ElseIf cmbAfBf.Text.Trim = "BF" Then
                aft = "Before Food"
            Else
                aft = ""
            End If
            If cmbMedPrd.Text.Trim = "Frequency" Then
                per = ""
            Else
                per = cmbMedPrd.Text.Trim
            End If
            ' Example: "1,250.5" becomes 1250.5 after the commas are stripped, and FormatNumber
            ' gives "1,250.50" (grouping follows the current culture). The placeholder "Rate"
            ' gives "0.00".
            rte = FormatNumber(Val(txtMedRate.Text.Trim.Replace(",", "")), 2)
            ' Example: frequency "1-0-1", "AF" and duration "5" give "1-0-1 After Food x 5 Days".
            ' An empty or "-" duration gives "1-0-1 After Food". A left "Frequency" placeholder
            ' leaves a leading space.
            If txtPcrbDur.Text.Trim <> "" And txtPcrbDur.Text.Trim <> "-" Then
                dgPrescribe.Rows.Add("Delete", cmbMed.Text.Trim, per & " " & aft & " x " & txtPcrbDur.Text.Trim & " Days", Val(txtMedQty.Text.Trim.Replace(",", "")), rte)
            Else
                dgPrescribe.Rows.Add("Delete", cmbMed.Text.Trim, per & " " & aft, Val(txtMedQty.Text.Trim.Replace(",", "")), rte)
            End If
            ' dgAdd keeps the name and quantity of each added medicine, the counterpart of
            ' dgDeduct in the delete handler.
            dgAdd.Rows.Add(cmbMed.Text.Trim, Val(txtMedQty.Text.Trim.Replace(",", "")))
            ' Resetting cmbMed.Text below fires cmbMed_TextChanged, which resets the dose fields
            ' again and looks up a medicine named after the placeholder.
            cmbCat.Text = "Category"
            cmbMedPrd.Text = "Frequency"
            cmbAfBf.SelectedIndex = -1
            txtPcrbDur.Text = ""
            txtMedQty.Text = "Qty"
            txtMedRate.Text = "Rate"
            If chkCatMedicine.Checked = False Then
                cmbMed.Text = "Medicine"
                cmbMed.Focus()
            Else
                cmbMed.Text = "Trade Name"
                cmbCat.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 0 is the delete cell. The row is found from CurrentCell, not from e. Any exception,
    ''' for example from a Nothing cell value, is swallowed, and the grid is left as it was.
    ''' </summary>
    Private Sub dgPrescribe_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgPrescribe.CellContentClick
        Try

            With dgPrescribe

                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then

                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        ' The medicine name and quantity are recorded in dgDeduct before the row
                        ' is removed. Cells(3) holds the quantity from Val, turned back to text
                        ' and parsed again.
                        dgDeduct.Rows.Add(.Rows(j).Cells(1).Value.ToString, Val(.Rows(j).Cells(3).Value.ToString.Trim.Replace(",", "")))
                        .Rows.RemoveAt(j)
                    End If
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clears the placeholder for the current mode, so typing starts from an empty box.
    ''' </summary>
    Private Sub cmbMed_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMed.GotFocus
        If chkCatMedicine.Checked = False Then
            If cmbMed.Text.Trim = "Medicine" Then cmbMed.Text = ""
        Else
            If cmbMed.Text.Trim = "Trade Name" Then cmbMed.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to the frequency box, square brackets are refused with a beep, and an apostrophe
    ''' is swapped for a backquote as it is typed. When EnAlt is 1, the key is swallowed instead and
    ''' EnAlt is reset.
    ''' </summary>
    Private Sub cmbMed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMed.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                cmbMedPrd.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = False
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Puts back the placeholder that matches chkCatMedicine when the box is left empty.
    ''' </summary>
    Private Sub cmbMed_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMed.LostFocus
        If cmbMed.Text.Trim = "" Then
            If chkCatMedicine.Checked = False Then
                cmbMed.Text = "Medicine"
            Else
                cmbMed.Text = "Trade Name"
            End If
        End If
    End Sub

    Private Sub precmbmed_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMed.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs on every text change, from typing or selection. It resets the dose fields and rate
    ''' state, enables Add only for real text, then looks up the exact name to fill the default
    ''' frequency, food timing, duration, rate and FixedRate flag. Each change opens its own
    ''' connection.
    ''' </summary>
    Private Sub cmbMed_TextChanged(sender As Object, e As EventArgs) Handles cmbMed.TextChanged
        cmbMedPrd.Text = "Frequency"
        cmbAfBf.SelectedIndex = -1
        txtPcrbDur.Text = ""
        txtMedRate.Text = "Rate"
        ' Cleared before the lookup, so a name that isn't in MEDICINE leaves a rate of 0 and fRate
        ' False.
        MedRate = 0
        fRate = False
        If chkCatMedicine.Checked = False Then
            If cmbMed.Text.Trim = "Medicine" Or cmbMed.Text.Trim = "" Then
                cmdMedAdd.Enabled = False
            Else
                cmdMedAdd.Enabled = True
            End If
        Else
            If cmbMed.Text.Trim = "Trade Name" Or cmbMed.Text.Trim = "" Then
                cmdMedAdd.Enabled = False
            Else
                cmdMedAdd.Enabled = True
            End If
        End If

        Dim conn As New SqlConnection
        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_PASSWORD'"
        conn.Open()

        Dim cmd As SqlCommand = conn.CreateCommand
        Dim reader As SqlDataReader

        ' The name is matched exactly, as the stock update matches it, so a % or _ in it picks no
        ' other medicine's rate.
        cmd.CommandText = "SELECT * FROM MEDICINE WHERE Name = @Name"
        cmd.Parameters.AddWithValue("@Name", cmbMed.Text.Trim)
        reader = cmd.ExecuteReader
        cmd.Dispose()
        If reader.Read Then

            ' The rate goes only into MedRate; txtMedRate keeps its "Rate" placeholder here.
            MedRate = Double.Parse(reader.Item("Rate"))
            cmbMedPrd.Text = reader.Item("Frequency")
            cmbAfBf.Text = reader.Item("AfBf")
            txtPcrbDur.Text = reader.Item("Duration")
            fRate = reader.Item("FixedRate")

        End If
        reader.Close()
        conn.Close()

    End Sub

    ''' <summary>
    ''' A row is added when either field holds something other than its placeholder or blank.
    ''' Example: "BP" with the value left at Obs2 adds the row "BP", "".
    ''' </summary>
    Private Sub cmdObsAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObsAdd.Click
        If (cmbObsReg.Text.Trim <> Obs1 And cmbObsReg.Text.Trim <> "") Or (cmbObsValue.Text.Trim <> Obs2 And cmbObsValue.Text.Trim <> "") Then
            cmbObsReg.Text.Trim.Replace("'", "`")
            cmbObsValue.Text.Trim.Replace("'", "`")
            ' A placeholder left in one field is stored as an empty cell, not as the placeholder
            ' text.
            If cmbObsReg.Text.Trim = Obs1 Then cmbObsReg.Text = ""
            If cmbObsValue.Text.Trim = Obs2 Then cmbObsValue.Text = ""
            dgObserve.Rows.Add("Delete", cmbObsReg.Text.Trim, cmbObsValue.Text.Trim)
            cmbObsReg.Text = Obs1
            cmbObsValue.Text = Obs2
            cmbObsReg.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes the confirmed row from dgObserve; unlike prescriptions, nothing is recorded
    ''' elsewhere. Exceptions are swallowed.
    ''' </summary>
    Private Sub dgObserve_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgObserve.CellContentClick
        Try

            With dgObserve

                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)
                    End If
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmbObsReg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbObsReg.GotFocus
        If cmbObsReg.Text.Trim = Obs1 Then cmbObsReg.Text = ""
    End Sub

    ''' <summary>
    ''' Enter moves on to the value box. Brackets are refused and apostrophes become backquotes, and
    ''' the EnAlt handling matches cmbMed_KeyPress.
    ''' </summary>
    Private Sub cmbObsReg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbObsReg.KeyPress
        If EnAlt <> 1 Then
            If e.KeyChar = Chr(13) Then
                cmbObsValue.Focus()
                e.Handled = True
            ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
                e.Handled = True
                Beep()
            ElseIf e.KeyChar = "'" Then
                e.KeyChar = Char.Parse("`")
            End If
        Else
            EnAlt = False
            e.Handled = True

        End If
    End Sub

    Private Sub cmbObsReg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObsReg.TextChanged

    End Sub

    ''' <summary>
    ''' Adds the typed plan as a new grid row only when it isn't the placeholder or blank, then
    ''' restores the placeholder and focus for the next entry.
    ''' </summary>
    Private Sub cmdTrtPlanAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrtPlanAdd.Click
        If cmbTrtPlan.Text.Trim <> "Treatment Plan" And cmbTrtPlan.Text.Trim <> "" Then
            cmbTrtPlan.Text.Trim.Replace("'", "`")
            dgTrtPlan.Rows.Add("Delete", cmbTrtPlan.Text.Trim)
            cmbTrtPlan.Text = "Treatment Plan"
            cmbTrtPlan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes the confirmed plan row; exceptions are swallowed, as in the other grids.
    ''' </summary>
    Private Sub dgTrtPlan_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTrtPlan.CellContentClick
        Try

            With dgTrtPlan

                j = .CurrentCell.RowIndex

                If .CurrentCell.ColumnIndex = 0 Then
                    If MsgBox("Are you sure want to delete this record?", MsgBoxStyle.YesNo, "Delete Record") = MsgBoxResult.Yes Then
                        .Rows.RemoveAt(j)
                    End If
                End If

            End With

        Catch ex As Exception
        End Try

    End Sub

    Private Sub cmbTrtPlan_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTrtPlan.GotFocus
        If cmbTrtPlan.Text.Trim = "Treatment Plan" Then cmbTrtPlan.Text = ""
    End Sub

    ''' <summary>
    ''' Enter calls the Add handler directly, so a plan can be added without the button. This
    ''' handler has no EnAlt check.
    ''' </summary>
    Private Sub cmbTrtPlan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTrtPlan.KeyPress

        If e.KeyChar = Chr(13) Then
            cmdTrtPlanAdd_Click(sender, e)
            e.Handled = True

        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If

    End Sub

    ''' <summary>
    ''' Restores the placeholder when the box is left empty, which keeps cmdTrtPlanAdd disabled
    ''' through cmbTrtPlan_TextChanged.
    ''' </summary>
    Private Sub cmbTrtPlan_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTrtPlan.LostFocus
        If cmbTrtPlan.Text.Trim = "" Then cmbTrtPlan.Text = "Treatment Plan"
    End Sub

    Private Sub treatcmbplan_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' The Add button is enabled only while the box holds real text, matching the check in
    ''' cmdTrtPlanAdd_Click.
    ''' </summary>
    Private Sub cmbTrtPlan_TextChanged(sender As Object, e As EventArgs) Handles cmbTrtPlan.TextChanged

        If cmbTrtPlan.Text.Trim = "Treatment Plan" Or cmbTrtPlan.Text.Trim = "" Then
            cmdTrtPlanAdd.Enabled = False
        Else
            cmdTrtPlanAdd.Enabled = True
        End If

    End Sub

End Class
