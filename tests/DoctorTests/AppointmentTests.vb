Imports PELDEVO_DOCTOR

' Main: the appointment book of a day (list and chart), booking, editing, Next In, deleting, the lists.
Public Class AppointmentTests
    Implements IDisposable
    ''' <summary>
    ''' Book and the other screens come from this default-instance collection, so the test drives
    ''' the very Main screen the program itself opens.
    ''' </summary>
    Private ReadOnly Forms As PELDEVO_DOCTOR.My.MyProject.MyForms = PELDEVO_DOCTOR.My.MyProject.Forms
    Private ReadOnly Book As Main
    ''' <summary>
    ''' A fixed day: the BLOCKAPP row and the expected "14-Dec-2026" message text below both rely on
    ''' it.
    ''' </summary>
    Private ReadOnly Day As New Date(2026, 12, 14)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each one starts on a fresh DOCTORSTORAGE
    ''' database with the globals set and the Main screen showing Day.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh(GetType(Main), "DOCTORSTORAGE")
        ServerName = "LocalHost"
        DataLocation = "Data"
        UserName = "Admin"
        Forms.MDIMain.Show()
        Book = Forms.Main
        Book.DtDate.Value = Day
    End Sub

    ''' <summary>
    ''' Fills the booking form as a new patient, presses Add, answers every message box with reply,
    ''' and returns each box as "caption|text"; an empty list means none was shown.
    ''' </summary>
    Private Function Appoint(name As String, hour As Integer, minutes As String, treatment As String, Optional reply As DialogResult = DialogResult.Yes) As List(Of String)
        Book.lblPID.Text = "New Patient"
        Book.txtname.Text = name
        Book.txtage.Text = "34"
        Book.cmbsex.SelectedItem = "Male"
        Book.txtPrimaryContactNumber.Text = "9845012345"
        ' The user sets the hours and minutes the box shows; the seconds stay as the program set them.
        Book.tmTime.Value = Day.AddHours(hour).AddSeconds(Book.tmTime.Value.Second)
        Book.txtDur.Text = minutes
        Book.cmbTrt.Text = treatment
        Return Dialogs.Answer(reply, Sub() Dialogs.Press(Book.cmdAppAdd))
    End Function

    ' A click on a button cell of the day's list, as the grid raises it.
    Private Function ClickCell(row As Integer, column As Integer, Optional reply As DialogResult = DialogResult.Yes) As List(Of String)
        Return Dialogs.Answer(reply, Sub() Dialogs.ClickCell(Book.dgdoc, row, column))
    End Function

    ''' <summary>
    ''' Runs after each test and signs the session off, so the next test's constructor starts a new
    ''' one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Session.SignOff()
    End Sub

    ''' <summary>
    ''' Reads a single value as Long; it is used for COUNT(*) results and also for the saved Dur.
    ''' </summary>
    Private Function Count(sql As String) As Long
        Return CLng(TestDb.Scalar("DOCTORSTORAGE", sql))
    End Function


    <Fact>
    Public Sub TheAgeFromADateOfBirthCountsTheBirthdaysPassed()
        ' Born on 31 December thirty years back: the thirtieth birthday is still to come (but on 31 December).
        Dim age = If(Today.Month = 12 AndAlso Today.Day = 31, "30", "29")
        ' "New Patient" in lblPID marks the booking as a new patient, as Appoint does.
        Book.lblPID.Text = "New Patient"
        Book.txtname.Text = "Ravi Kumar"
        ' The date picked in its box, which holds the age box still while it has the focus.
        Dialogs.Raise(Book.dtDOB, "OnGotFocus", EventArgs.Empty)
        Book.dtDOB.Value = New Date(Today.Year - 30, 12, 31)
        Dialogs.Raise(Book.dtDOB, "OnLostFocus", EventArgs.Empty)
        ' For example, on 10 June 2025 the birth date is 31 December 1995, a birthday not yet
        ' reached, so 29; only on 31 December is it 30.
        Assert.Equal(age, Book.txtage.Text)

        Book.cmbsex.SelectedItem = "Male"
        Book.txtPrimaryContactNumber.Text = "9845012345"
        Book.tmTime.Value = Day.AddHours(10).AddSeconds(Book.tmTime.Value.Second)
        Book.txtDur.Text = "30"
        Book.cmbTrt.Text = "Cleaning"
        Assert.Empty(Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(Book.cmdAppAdd)))
        ' Cell 9 of the day's list shows the age that was saved with the booking.
        Assert.Equal(age, CStr(Book.dgdoc.Rows(0).Cells(9).Value))
    End Sub

    <Fact>
    Public Sub BooksANewPatientAndShowsTheDayInTheListAndTheChart()
        Assert.Empty(Appoint("Ravi Kumar", 10, "30", "Cleaning"))
        Assert.Equal("Pending", TestDb.Scalar("DOCTORSTORAGE", "SELECT A.Status FROM APPOINTMENT A JOIN PATIENT P ON P.PatientID = A.PatientID WHERE P.Name = 'Ravi Kumar' AND A.Dur = 30 AND A.Treatment = 'Cleaning'"))
        Assert.Equal(1, Book.dgdoc.Rows.Count)
        Assert.Equal("Ravi Kumar", Book.dgdoc.Rows(0).Cells(6).Value)
        ' Cell 13 shows the time as "10:00 AM".
        Assert.Equal("10:00 AM", Book.dgdoc.Rows(0).Cells(13).Value)
        ' The stored time is exactly 10:00, though the box kept the program's seconds, so the
        ' seconds are expected to be dropped on saving.
        Assert.Equal(Day.AddHours(10), TestDb.Scalar("DOCTORSTORAGE", "SELECT AppTime FROM APPOINTMENT"))

        ' The chart's appointments are captured from its ResolveAppointments event; chart stays
        ' Nothing unless the chart tab is shown and repainted, which DoEvents lets happen.
        Dim chart As List(Of Calendar.Appointment) = Nothing
        AddHandler Book.DVApp.ResolveAppointments, Sub(s, args) chart = args.Appointments
        Book.TabApp.SelectedTab = Book.TabChart
        Book.DVApp.Refresh()
        Application.DoEvents()
        Assert.Equal(Day.AddHours(10), chart.Single.StartDate)
        ' Start 10:00 plus 30 minutes gives 10.5 hours.
        Assert.Equal(Day.AddHours(10.5), chart.Single.EndDate)

        ' The next day has no bookings, and going back shows the one again, so the list follows
        ' the date.
        Dialogs.Press(Book.cmdNextDay)
        Assert.Equal(0, Book.dgdoc.Rows.Count)
        Dialogs.Press(Book.cmdPrevDay)
        Assert.Equal(1, Book.dgdoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub EditsMarksNextInListsAndDeletesAnAppointment()
        Appoint("Ravi Kumar", 10, "30", "Cleaning")
        ' The button in column 0 loads the row for editing, which turns the Add button into "Save
        ' Edit".
        ClickCell(0, 0)
        Assert.Equal("Save Edit", Book.cmdAppAdd.Text)
        Book.txtDur.Text = "45"
        ' The edit is saved with no message box, so the No reply is never used; the count stays 1,
        ' so the edit updates the row rather than adding one.
        Assert.Empty(Dialogs.Answer(DialogResult.No, Sub() Dialogs.Press(Book.cmdAppAdd)))
        Assert.Equal(45L, Count("SELECT Dur FROM APPOINTMENT"))
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM APPOINTMENT"))

        ' Column 2 asks about Next In, and Yes sets the status to NextIn.
        Assert.Equal({"Next Patient|Are you sure want to make Ravi Kumar the next patient for checkup?"}, ClickCell(0, 2))
        Assert.Equal("NextIn", TestDb.Scalar("DOCTORSTORAGE", "SELECT Status FROM APPOINTMENT"))
        ' A NextIn booking drops out of the Pending list and shows under Next Patient; the status
        ' is then set to Over directly so that the Over list can be checked.
        Dialogs.Press(Book.cmdPending)
        Assert.Equal(0, Book.dgdoc.Rows.Count)
        Dialogs.Press(Book.cmdNextPat)
        Assert.Equal(1, Book.dgdoc.Rows.Count)
        TestDb.Execute("DOCTORSTORAGE", "UPDATE APPOINTMENT SET Status = 'Over'")
        Dialogs.Press(Book.cmdOver)
        Assert.Equal(1, Book.dgdoc.Rows.Count)

        ' Column 1 deletes after the confirmation, from both the table and the list.
        Assert.Equal({"Delete Record|Are you sure want to delete this record?"}, ClickCell(0, 1))
        Assert.Equal(0L, Count("SELECT COUNT(*) FROM APPOINTMENT"))
        Assert.Equal(0, Book.dgdoc.Rows.Count)
    End Sub

    <Fact>
    Public Sub OverlapBlockedTimeAndTheDailyLimitAreRefused()
        Appoint("Ravi Kumar", 10, "30", "Cleaning")
        ' 10:00 for 20 minutes falls inside Ravi Kumar's 10:00–10:30, so the overlap question is
        ' shown, and No cancels the booking.
        Dim overlap = Appoint("Sita Devi", 10, "20", "Filling", DialogResult.No)
        Assert.Equal({"Appointment Overlap|The current appointment will overlap your appointment with Ravi Kumar for Cleaning at 10:00 AM till 10:30 AM." & vbCrLf & "Are you sure want to continue?"}, overlap)

        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO BLOCKAPP VALUES('2026-12-14 00:00:00', '2026-12-14 13:00:00', '2026-12-14 14:00:00', 'Lunch', 1)")
        ' 13:00 lies inside the 13:00–14:00 lunch block, so the booking is denied and OK only
        ' closes the notice.
        Dim blocked = Appoint("Sita Devi", 13, "20", "Filling", DialogResult.OK)
        Assert.Equal({"Appointment Denied|Appointment is denied between 01:00 PM and 02:00 PM on 14-Dec-2026." & vbCrLf & "Reason : Lunch."}, blocked)

        ' A limit of 1 for Cleaning: the 10:00 Cleaning already fills it, so a second one asks to
        ' go on, and No cancels it.
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO EDITAPPTRT VALUES('Cleaning', 1)")
        Dim limit = Appoint("Sita Devi", 16, "20", "Cleaning", DialogResult.No)
        Assert.Equal({"Appointment Limit|Are you sure want to continue with the appointment? You already crossed your limits for Cleaning."}, limit)
        ' None of the refused bookings saved anything, not even the new patient Sita Devi.
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM APPOINTMENT"))
        Assert.Equal(1L, Count("SELECT COUNT(*) FROM PATIENT"))
    End Sub

    <Fact>
    Public Sub SearchPatientPicksAPatientMainNextShowsTheNextInAndSwitchUserReturnsToSignIn()
        ' Sita Devi is added directly so that the search can find her by her contact number.
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO PATIENT VALUES('2026000007', 'Sita Devi', 'Female', '-', '-', '-', '9845000007', '', '1990-01-01 00:00:00')")
        Dim search = Forms.SearchPatient
        Dialogs.Press(Book.btnsearch)
        search.txtSearch.Text = "9845000007"
        ' DoEvents lets the search apply its filter before the first row is double-clicked.
        Application.DoEvents()
        Dialogs.DoubleClickCell(search.dgPatient, 0, 1)
        Assert.Equal("2026000007", Book.lblPID.Text)
        Assert.Equal("Sita Devi", Book.txtname.Text)
        ' A picked patient's name cannot be edited.
        Assert.False(Book.txtname.Enabled)

        ' This booking is dated Today rather than Day, since the Next In display is expected to
        ' find it on the current date.
        TestDb.Execute("DOCTORSTORAGE", "INSERT INTO APPOINTMENT VALUES('" & Today.ToString("yyyy-MM-dd") & " 00:00:00', '" & Today.ToString("yyyy-MM-dd") & " 11:00:00', '2026000007', '', 'NextIn', 1, 15)")
        Dialogs.Press(Book.cmdNextIn)
        Dim display = Forms.MainNext
        ' The display fills in later, so the loop polls for up to five seconds.
        Dim until = Now.AddSeconds(5)
        While display.lblNextPatient.Text <> "Sita Devi" AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.Equal("Sita Devi", display.lblNextPatient.Text)
        display.Close()

        ' Yes to switching user returns to the sign-in screen and closes MDIMain.
        Dim shown = Dialogs.Answer(DialogResult.Yes, Sub() Dialogs.Press(Book.lblSignOut))
        Assert.Equal({"switch User|Are you sure want to switch user?"}, shown)
        Assert.True(Forms.front.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of MDIMain))
        Forms.front.Close()
    End Sub
End Class
