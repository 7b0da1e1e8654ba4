' Handles the checkup form's camera controls, saving of patient details, and the entry fields for
' medicines and treatment notes. The camera buttons start or stop a DirectShow capture device,
' whose frames go to FinalFrame_NewFrame. Saving runs PatUpdater, which writes the patient row to
' SQL Server. When PicClick is 1 it also shrinks the picture to 110 by 110 through ImageResizer
' and stores it as a JPEG named after the patient ID. The dosage, duration, quantity and rate
' fields each recompute the next, and SalesAmount totals the rows of dgPrescribe into lblMedRate.
' Four treatment boxes share placeholder text held in TrtData1 to TrtData4 and feed rows into
' dgTrtData.
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Bitmap
Imports System.Data.SqlClient
Partial Public Class Checkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles on the button caption. "Start" opens the device at cmbCams's index in CaptureDevice
    ''' and begins streaming; any other caption resets the picture box chosen by CamUse and asks the
    ''' device to stop. Each Start creates a new device and attaches one NewFrame handler to it
    ''' after Start has been called.
    ''' </summary>
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        If cmdStart.Text = "Start" Then
            cmdStart.Text = "Cancel"
            FinalFrame = New VideoCaptureDevice(CaptureDevice(cmbCams.SelectedIndex).MonikerString)
            FinalFrame.Start()
            AddHandler FinalFrame.NewFrame, New NewFrameEventHandler(AddressOf FinalFrame_NewFrame)
            cmdCamCapture.Enabled = True
        Else
            cmdStart.Text = "Start"
            ' When CamUse is 0, the patient picture returns to the bundled default image;
            ' otherwise the checkup picture is cleared and shown as a plain PowderBlue box.
            If CamUse = 0 Then
                imgPatPic.Image = My.Resources.DefaultPic
            Else
                imgChkPic.Image = Nothing
                imgChkPic.BackColor = Color.PowderBlue
            End If
            ' SignalToStop only requests the stop and returns without waiting for the capture
            ' thread, so a frame may still arrive shortly afterwards.
            If FinalFrame.IsRunning Then
                FinalFrame.SignalToStop()
            End If
        End If
    End Sub

    Private Sub cmbCams_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCams.SelectedIndexChanged
        ' Start is enabled once a camera name shows; it is not disabled here if the text is later
        ' cleared.
        If cmbCams.Text.Trim <> "" Then cmdStart.Enabled = True
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        grpCam.Visible = False

        ' The empty Catch swallows every exception, including the one raised when FinalFrame was
        ' never created because Start was not pressed.
        Try


            If FinalFrame.IsRunning Then
                FinalFrame.SignalToStop()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdSavePic_Click(sender As Object, e As EventArgs) Handles cmdSavePic.Click
        ' The success message appears whenever PatUpdater returns; an exception from the database
        ' or file steps leaves this handler before the message is shown.
        PatUpdater()
        MsgBox("Patients personal details updated successfully.", MsgBoxStyle.Information, "Updated")
    End Sub


    ''' <summary>
    ''' Writes the form's patient fields to the PATIENT row matched by lblpid and, only when
    ''' PicClick is 1, replaces the stored photo. The update finishes and the connection closes
    ''' before any file work starts, so a failure in the image steps leaves the text update in
    ''' place.
    ''' </summary>
    Private Sub PatUpdater()
        Using MySqlConnection As New SqlConnection
        Dim MySqlCmd As SqlCommand
        ' Both the Server and Data Source parts are built from ServerName, targeting its
        ' SQLEXPRESS instance and the DOCTORSTORAGE database.
        MySqlConnection.ConnectionString = "Server=(" + ServerName + ");Data Source=" + ServerName + "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='<password>'"
        MySqlConnection.Open()
        MySqlCmd = MySqlConnection.CreateCommand
        Using MySqlCmd
        ' Every value goes in as a parameter, so apostrophes in names or notes reach the table
        ' unchanged.
        MySqlCmd.CommandText = "UPDATE PATIENT SET Name=@Name, " & _
                                                 "PGroup=@PGroup, " & _
                                                "DOB=@DOB, " & _
                                                "Sex=@Sex, " & _
                                                "PrimaryContact=@PrimaryContact, " & _
                                                "ContactNumber=@ContactNumber, " & _
                                                "Address=@Address, " & _
                                                "Note=@Note " & _
                                                "WHERE PatientID LIKE @PatientID"
        MySqlCmd.Parameters.AddWithValue("@Name", txtname.Text.Trim)
        MySqlCmd.Parameters.AddWithValue("@PGroup", cmbPGroup.Text.Trim)
        ' DOB is sent as text in day, full month name, year form: 5 March 1990 becomes "05 March
        ' 1990", with the month name taken from the current culture.
        MySqlCmd.Parameters.AddWithValue("@DOB", dtDOB.Value.ToString("dd MMMM yyyy"))
        MySqlCmd.Parameters.AddWithValue("@Sex", cmbsex.Text.Trim)
        MySqlCmd.Parameters.AddWithValue("@PrimaryContact", txtPrimaryContactNumber.Text.Trim)
        MySqlCmd.Parameters.AddWithValue("@ContactNumber", txtph.Text.Trim)
        MySqlCmd.Parameters.AddWithValue("@Address", txtadd.Text.Trim)
        MySqlCmd.Parameters.AddWithValue("@Note", txtNote.Text.Trim)
        ' An ID that matches no row makes ExecuteNonQuery affect zero rows without raising an
        ' error.
        MySqlCmd.Parameters.AddWithValue("@PatientID", lblpid.Text.Trim)
        MySqlCmd.ExecuteNonQuery()
        End Using
        MySqlConnection.Close()
        End Using

        If PicClick = 1 Then

            ' An existing JPEG under the application folder's Data/Images is removed first. The
            ' new file is written under DataLocation\Images, where FileMode.Create overwrites any
            ' existing file.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "/Data/Images/" + lblpid.Text.Trim + ".jpg") Then
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath + "/Data/Images/" + lblpid.Text.Trim + ".jpg")
            End If
            ' The picture is shrunk before it is saved, so the stored file holds the 110 by 110
            ' thumbnail and picPat shows it afterwards.
            ImageResizer()

            Dim filePath As String = DataLocation + "\Images\" & lblpid.Text.Trim & ".jpg"
            Using stream As New IO.MemoryStream
                ' The JPEG is encoded into memory first and then copied into the file with one
                ' Write; the buffer size of 8 keeps FileStream's own buffering minimal.
                Using filestream = New IO.FileStream(filePath, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 8, IO.FileOptions.None)
                    ' A fresh Bitmap copy is encoded rather than picPat.Image itself, and the copy
                    ' is disposed as soon as encoding ends.
                    Using bitmapSave As New Bitmap(picPat.Image)
                        bitmapSave.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)
                    End Using
                    Dim byteImage As Byte() = stream.ToArray()
                    filestream.Write(byteImage, 0, byteImage.Length)
                End Using
            End Using

            ' Clearing the flag makes later saves skip the photo until PicClick is set to 1 again.
            PicClick = 0

        End If

    End Sub

    ''' <summary>
    ''' Stretches picPat's current image onto a 110 by 110 bitmap with high-quality interpolation,
    ''' ignoring aspect ratio. A 640 by 480 frame squeezes its width by about 5.8 and its height by
    ''' about 4.4. The clone and its copy are disposed at once. The old image is disposed only after
    ''' picPat points at the thumbnail, so the control never holds a disposed image.
    ''' </summary>
    Private Sub ImageResizer()
        Dim thumb As New Bitmap(110, 110)
        Using img As Image = picPat.Image.Clone, bmp As New Bitmap(img)
            Using gr As Graphics = Graphics.FromImage(thumb)
                gr.InterpolationMode = InterpolationMode.High
                gr.DrawImage(bmp, 0, 0, 110, 110)
            End Using
        End Using
        Dim oldImage As Image = picPat.Image
        picPat.Image = thumb
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the "Rate" placeholder on entry; LostFocus puts it back if the box is left empty.
    ''' </summary>
    Private Sub txtMedRate_GotFocus(sender As Object, e As EventArgs) Handles txtMedRate.GotFocus
        If txtMedRate.Text.Trim = "Rate" Then txtMedRate.Text = ""
    End Sub

    ''' <summary>
    ''' Enter adds the medicine through cmdMedAdd_Click. Otherwise only the digits 0 to 9, backspace
    ''' and a single decimal point get through. With "12.5" already typed, a second "." is found by
    ''' the loop, beeps and is dropped.
    ''' </summary>
    Private Sub txtMedRate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMedRate.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdMedAdd_Click(sender, e)
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
            If Asc(e.KeyChar) = 46 Then
                For i = 1 To Len(txtMedRate.Text)
                    If Mid(txtMedRate.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtMedRate_LostFocus(sender As Object, e As EventArgs) Handles txtMedRate.LostFocus
        If txtMedRate.Text.Trim = "" Then txtMedRate.Text = "Rate"
    End Sub

    Private Sub txtMedRate_TextChanged(sender As Object, e As EventArgs) Handles txtMedRate.TextChanged
    End Sub

    Private Sub txtMedQty_GotFocus(sender As Object, e As EventArgs) Handles txtMedQty.GotFocus
        If txtMedQty.Text.Trim = "Qty" Then txtMedQty.Text = ""
    End Sub

    ''' <summary>
    ''' Uses the same filter as the rate box, but Enter moves focus to the rate box instead of
    ''' adding the line.
    ''' </summary>
    Private Sub txtMedQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMedQty.KeyPress
        If e.KeyChar = Chr(13) Then
            txtMedRate.Focus()
            e.Handled = True
        ElseIf Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            If Asc(e.KeyChar) <> 46 And e.KeyChar <> Chr(8) Then
                e.Handled = True
                Beep()
            End If
            If Asc(e.KeyChar) = 46 Then
                For i = 1 To Len(txtMedQty.Text)
                    If Mid(txtMedQty.Text, i, 1) = "." Then
                        e.Handled = True
                        Beep()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub txtMedQty_LostFocus(sender As Object, e As EventArgs) Handles txtMedQty.LostFocus
        If txtMedQty.Text.Trim = "" Then txtMedQty.Text = "Qty"
    End Sub

    Private Sub txtMedQty_TextChanged(sender As Object, e As EventArgs) Handles txtMedQty.TextChanged
        ' Unless fRate is True, every quantity change sets the rate to quantity times MedRate: "3"
        ' with a MedRate of 12.5 gives 37.5. Setting "Rate" and then the product raises
        ' txtMedRate's TextChanged twice.
        If txtMedQty.Text.Trim <> "Qty" And fRate = False Then
            txtMedRate.Text = "Rate"
            txtMedRate.Text = Val(txtMedQty.Text.Trim) * MedRate
        End If
    End Sub

    Private Sub cmbMedPrd_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbMedPrd.KeyPress
        ' When EnAlt is 1, one key is swallowed and the flag is cleared. Enter moves to cmbAfBf,
        ' square brackets are refused, and an apostrophe becomes a backtick before it reaches the
        ' text.
        If EnAlt = 1 Then
            EnAlt = 0
            e.Handled = True
        ElseIf e.KeyChar = Chr(13) Then
            cmbAfBf.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub cmbMedPrd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMedPrd.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Resets the quantity to "Qty". If the dosage text exactly matches an item in cmbMedPrd and is
    ''' not "S.O.S", the digits at positions 1, 3 and 5 are added and multiplied by the duration.
    ''' "1-0-1" with a duration of 5 gives (1+0+1)*5 = 10; non-numeric text reads as 0 through Val.
    ''' </summary>
    Private Sub txtPcrbDur_TextChanged(sender As Object, e As EventArgs) Handles txtPcrbDur.TextChanged
        txtMedQty.Text = "Qty"

        If cmbMedPrd.Items.IndexOf(cmbMedPrd.Text.Trim) >= 0 Then
            If cmbMedPrd.Text.Trim <> "S.O.S" Then
                Dim i As Integer = Val(Mid(cmbMedPrd.Text.Trim, 1, 1)) + Val(Mid(cmbMedPrd.Text.Trim, 3, 1)) + Val(Mid(cmbMedPrd.Text.Trim, 5, 1))
                txtMedQty.Text = i * Val(txtPcrbDur.Text.Trim)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repeats txtPcrbDur_TextChanged's calculation, so a change on either the dosage side or the
    ''' duration side updates the quantity.
    ''' </summary>
    Private Sub cmbMedPrd_TextChanged(sender As Object, e As EventArgs) Handles cmbMedPrd.TextChanged
        txtMedQty.Text = "Qty"

        If cmbMedPrd.Items.IndexOf(cmbMedPrd.Text.Trim) >= 0 Then
            If cmbMedPrd.Text.Trim <> "S.O.S" Then
                Dim i As Integer = Val(Mid(cmbMedPrd.Text.Trim, 1, 1)) + Val(Mid(cmbMedPrd.Text.Trim, 3, 1)) + Val(Mid(cmbMedPrd.Text.Trim, 5, 1))
                txtMedQty.Text = i * Val(txtPcrbDur.Text.Trim)
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyDown runs before the grid moves down on Enter, so j keeps the row the user was on for the
    ''' KeyPress handler.
    ''' </summary>
    Private Sub dgDateTime_KeyDown(sender As Object, e As KeyEventArgs) Handles dgDateTime.KeyDown
        If e.KeyCode = Keys.Return Then
            j = dgDateTime.CurrentCell.RowIndex()
        End If
    End Sub

    Private Sub dgDateTime_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgDateTime.KeyPress
        If e.KeyChar = Chr(13) Then
            With dgDateTime
                ' Only Enter on column 2 acts. Display receives column 1 of row j, and the current
                ' cell is set back to row j in the same column, undoing the grid's move down.
                If .CurrentCell.ColumnIndex = 2 Then
                    Display(dgDateTime.Rows(j).Cells(1).Value.ToString)
                    dgDateTime.CurrentCell = dgDateTime.Rows(j).Cells(dgDateTime.CurrentCell.ColumnIndex)
                End If
            End With
            e.Handled = True
        End If
    End Sub

    Private Sub txtOther_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOther.KeyPress
        If e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtOther_LostFocus(sender As Object, e As EventArgs) Handles txtOther.LostFocus
        txtOther.Text.Trim.Replace("'", "`")
    End Sub

    Private Sub txtOther_TextChanged(sender As Object, e As EventArgs) Handles txtOther.TextChanged

    End Sub

    ''' <summary>
    ''' Enter moves to TxtTrtDoctor, brackets are refused and apostrophes become backticks, the same
    ''' as the other text fields.
    ''' </summary>
    Private Sub cmbRef_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbRef.KeyPress
        If e.KeyChar = Chr(13) Then
            TxtTrtDoctor.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If

    End Sub

    Private Sub cmbRef_LostFocus(sender As Object, e As EventArgs) Handles cmbRef.LostFocus

        ' Also replaces apostrophes that were pasted rather than typed, since KeyPress only sees
        ' typed keys.
        cmbRef.Text = cmbRef.Text.Trim.Replace("'", "`")

    End Sub

    ''' <summary>
    ''' One handler serves both RowsAdded and CellValueChanged, so a new row or an edited cell both
    ''' recompute the total.
    ''' </summary>
    Private Sub dgPrescribe_RowsAdded(sender As Object, e As EventArgs) Handles dgPrescribe.RowsAdded, dgPrescribe.CellValueChanged
        SalesAmount()
    End Sub

    Private Sub dgPrescribe_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgPrescribe.RowsRemoved
        SalesAmount()
    End Sub

    ''' <summary>
    ''' Sums column 4 of every dgPrescribe row into lblMedRate, stripping commas before each Val.
    ''' Appending "" turns an empty cell into an empty string, which Val reads as 0. Rows of
    ''' "1,200.00" and "50" total 1250, which FormatNumber shows with two decimals and digit
    ''' grouping as 1,250.00.
    ''' </summary>
    Private Sub SalesAmount()
        lblMedRate.Text = "0.00"
        For i = 0 To dgPrescribe.Rows.Count - 1
            lblMedRate.Text = Val(lblMedRate.Text.Trim.Replace(",", "")) + Val((dgPrescribe.Rows(i).Cells(4).Value & "").Replace(",", ""))
        Next
        lblMedRate.Text = FormatNumber(Val(lblMedRate.Text.Trim.Replace(",", "")), 2)
    End Sub

    ''' <summary>
    ''' The four treatment boxes use TrtData1 to TrtData4 as placeholders. Focus clears a box that
    ''' shows its placeholder, leaving it empty restores it, and Enter steps to the next box; the
    ''' fourth box calls cmdTrtDataAdd_Click instead.
    ''' </summary>
    Private Sub txtTrtData1_GotFocus(sender As Object, e As EventArgs) Handles TxttrtData1.GotFocus
        If TxttrtData1.Text.Trim = TrtData1 Then TxttrtData1.Text = ""
    End Sub

    Private Sub txtTrtData1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxttrtData1.KeyPress
        If e.KeyChar = Chr(13) Then
            TxttrtData2.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If

    End Sub

    Private Sub txtTrtData1_LostFocus(sender As Object, e As EventArgs) Handles TxttrtData1.LostFocus
        If TxttrtData1.Text.Trim = "" Then TxttrtData1.Text = TrtData1
    End Sub

    Private Sub txttrtdata2_GotFocus(sender As Object, e As EventArgs) Handles TxttrtData2.GotFocus
        If TxttrtData2.Text.Trim = TrtData2 Then TxttrtData2.Text = ""
    End Sub

    Private Sub txttrtdata2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxttrtData2.KeyPress
        If e.KeyChar = Chr(13) Then
            TxttrtData3.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txttrtdata2_LostFocus(sender As Object, e As EventArgs) Handles TxttrtData2.LostFocus
        If TxttrtData2.Text.Trim = "" Then TxttrtData2.Text = TrtData2
    End Sub

    Private Sub txttrtdata3_GotFocus(sender As Object, e As EventArgs) Handles TxttrtData3.GotFocus
        If TxttrtData3.Text.Trim = TrtData3 Then TxttrtData3.Text = ""
    End Sub

    Private Sub txttrtdata3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxttrtData3.KeyPress
        If e.KeyChar = Chr(13) Then
            TxttrtData4.Focus()
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txttrtdata3_LostFocus(sender As Object, e As EventArgs) Handles TxttrtData3.LostFocus
        If TxttrtData3.Text.Trim = "" Then TxttrtData3.Text = TrtData3
    End Sub

    Private Sub txttrtdata4_GotFocus(sender As Object, e As EventArgs) Handles TxttrtData4.GotFocus
        If TxttrtData4.Text.Trim = TrtData4 Then TxttrtData4.Text = ""
    End Sub

    Private Sub txttrtdata4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxttrtData4.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdTrtDataAdd_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txttrtdata4_LostFocus(sender As Object, e As EventArgs) Handles TxttrtData4.LostFocus
        If TxttrtData4.Text.Trim = "" Then TxttrtData4.Text = TrtData4
    End Sub

    ''' <summary>
    ''' Adds a row only when at least one box holds text that is neither empty nor its placeholder.
    ''' Apostrophes become backticks, and any box still on its placeholder is blanked so the row
    ''' stores "" rather than placeholder text. Column 0 gets the literal "Delete". Afterwards all
    ''' four boxes show their placeholders again and focus returns to the first.
    ''' </summary>
    Private Sub cmdTrtDataAdd_Click(sender As Object, e As EventArgs) Handles cmdTrtDataAdd.Click
        If (TxttrtData1.Text.Trim <> TrtData1 And TxttrtData1.Text.Trim <> "") Or (TxttrtData2.Text.Trim <> TrtData2 And TxttrtData2.Text.Trim <> "") Or (TxttrtData3.Text.Trim <> TrtData3 And TxttrtData3.Text.Trim <> "") Or (TxttrtData4.Text.Trim <> TrtData4 And TxttrtData4.Text.Trim <> "") Then


            TxttrtData1.Text = TxttrtData1.Text.Trim.Replace("'", "`")
            TxttrtData2.Text = TxttrtData2.Text.Trim.Replace("'", "`")
            TxttrtData3.Text = TxttrtData3.Text.Trim.Replace("'", "`")
            TxttrtData4.Text = TxttrtData4.Text.Trim.Replace("'", "`")
            If TxttrtData1.Text.Trim = TrtData1 Then TxttrtData1.Text = ""
            If TxttrtData2.Text.Trim = TrtData2 Then TxttrtData2.Text = ""
            If TxttrtData3.Text.Trim = TrtData3 Then TxttrtData3.Text = ""
            If TxttrtData4.Text.Trim = TrtData4 Then TxttrtData4.Text = ""

            dgTrtData.Rows.Add("Delete", TxttrtData1.Text.Trim, TxttrtData2.Text.Trim, TxttrtData3.Text.Trim, TxttrtData4.Text.Trim)

            TxttrtData1.Text = TrtData1
            TxttrtData2.Text = TrtData2
            TxttrtData3.Text = TrtData3
            TxttrtData4.Text = TrtData4
            TxttrtData1.Focus()

        End If

    End Sub

    Private Sub cmbObsReg_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbObsReg.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enables cmdTrtDataAdd using the same any-box-has-real-text test as cmdTrtDataAdd_Click; the
    ''' handlers for the second and third boxes repeat it.
    ''' </summary>
    Private Sub TxttrtData1_TextChanged(sender As Object, e As EventArgs) Handles TxttrtData1.TextChanged
        If (TxttrtData1.Text.Trim <> TrtData1 And TxttrtData1.Text.Trim <> "") Or (TxttrtData2.Text.Trim <> TrtData2 And TxttrtData2.Text.Trim <> "") Or (TxttrtData3.Text.Trim <> TrtData3 And TxttrtData3.Text.Trim <> "") Or (TxttrtData4.Text.Trim <> TrtData4 And TxttrtData4.Text.Trim <> "") Then
            cmdTrtDataAdd.Enabled = True
        Else
            cmdTrtDataAdd.Enabled = False
        End If
    End Sub

    Private Sub TxttrtData2_TextChanged(sender As Object, e As EventArgs) Handles TxttrtData2.TextChanged
        If (TxttrtData1.Text.Trim <> TrtData1 And TxttrtData1.Text.Trim <> "") Or (TxttrtData2.Text.Trim <> TrtData2 And TxttrtData2.Text.Trim <> "") Or (TxttrtData3.Text.Trim <> TrtData3 And TxttrtData3.Text.Trim <> "") Or (TxttrtData4.Text.Trim <> TrtData4 And TxttrtData4.Text.Trim <> "") Then
            cmdTrtDataAdd.Enabled = True
        Else
            cmdTrtDataAdd.Enabled = False
        End If
    End Sub

    Private Sub TxttrtData3_TextChanged(sender As Object, e As EventArgs) Handles TxttrtData3.TextChanged
        If (TxttrtData1.Text.Trim <> TrtData1 And TxttrtData1.Text.Trim <> "") Or (TxttrtData2.Text.Trim <> TrtData2 And TxttrtData2.Text.Trim <> "") Or (TxttrtData3.Text.Trim <> TrtData3 And TxttrtData3.Text.Trim <> "") Or (TxttrtData4.Text.Trim <> TrtData4 And TxttrtData4.Text.Trim <> "") Then
            cmdTrtDataAdd.Enabled = True
        Else
            cmdTrtDataAdd.Enabled = False
        End If
    End Sub

End Class
