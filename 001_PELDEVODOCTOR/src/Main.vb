' Runs the clinic appointment screen: it fills the pick-lists, lists one day's appointments in a
' grid, builds a seven-day appointment chart, and deletes or inserts appointment rows in SQL
' Server. Each data method opens its own connection from ServerName, runs its queries in order and
' closes it, so no connection is shared between methods. DtDate is the shared anchor: the list,
' the chart and the insert all read it, so changing it changes which day they act on. Keyboard
' shortcuts reuse the button handlers, and loading sets date, time and pick-lists before the SMS
' and mail controls are enabled.
Imports System.Data.SqlClient
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dtDOB As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblamt As System.Windows.Forms.Label
    Friend WithEvents chkSMS As System.Windows.Forms.CheckBox
    Friend WithEvents BWSMS As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbShortName As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Maps F5 and Ctrl shortcuts to the same handlers the buttons use. The modifier test is an
    ''' exact match, so Ctrl+Shift+N or Ctrl+Alt+P fall through and do nothing.
    ''' </summary>
    Private Sub Main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        ElseIf e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.Control Then
            cmdAppAdd_Click(sender, e)
        ElseIf e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+T only moves the date picker back to today; reloading is left to whatever
            ' reacts to the date change or to F5.
            DtDate.Value = Today
        ElseIf e.KeyCode = Keys.L AndAlso e.Modifiers = Keys.Control Then
            ' The tab is picked by the page's Name, so the list and chart pages must keep those
            ' names for Ctrl+L and Ctrl+H to work.
            TabApp.SelectTab(TabList.Name)
        ElseIf e.KeyCode = Keys.H AndAlso e.Modifiers = Keys.Control Then
            TabApp.SelectTab(TabChart.Name)
        ElseIf e.KeyCode = Keys.P AndAlso e.Modifiers = Keys.Control Then
            cmdPending_Click(sender, e)
        ElseIf e.KeyCode = Keys.O AndAlso e.Modifiers = Keys.Control Then
            cmdOver_Click(sender, e)
        ElseIf e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            cmdNextPat_Click(sender, e)

        End If

    End Sub

    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form opens as an MDI child that fills the parent, so MDIMain must already exist when
        ' it loads.
        Me.MdiParent = MDIMain
        Dock = System.Windows.Forms.DockStyle.Fill
        DtDate.Value = Today
        ' Capping the birth-date picker at today keeps a future date of birth from being picked,
        ' which would give a negative age.
        dtDOB.MaxDate = Today
        txtage.Text = ""
        ' The box shows hours and minutes only, so its value keeps no seconds either.
        tmTime.Value = Today.Add(New TimeSpan(Now.Hour, Now.Minute, 0))
        ' The pick-lists and DocMail are loaded before the permission check, so they are filled
        ' even when SMS stays disabled.
        ReviewComplaintMailLoader()
        ' The mail and SMS controls are enabled only when AllowSMS is True and SMSPerm is 1.
        ' Otherwise they keep their state.
        If AllowSMS = True And SMSPerm = 1 Then
            cmdMail.Enabled = True
            cmdSMS.Enabled = True
            chkSMS.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Reads DocMail and fills the group, treatment and short-name combos over one connection. Each
    ''' reader is closed before the next ExecuteReader, because a connection allows only one open
    ''' reader at a time by default.
    ''' </summary>
    Private Sub ReviewComplaintMailLoader()
        Dim objConn As New SqlClient.SqlConnection()
        objConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        objConn.Open()
        Dim objCmd As SqlClient.SqlCommand = objConn.CreateCommand
        objCmd.CommandText = "SELECT DocMail FROM FORMATSMS"
        Dim objDataReader As SqlDataReader = objCmd.ExecuteReader
        objCmd.Dispose()
        ' Only the first row of FORMATSMS is read; if the table is empty, DocMail keeps whatever
        ' value it already had.
        If objDataReader.Read Then
            DocMail = objDataReader("DocMail")
        End If
        objDataReader.Close()

        objCmd.CommandText = "SELECT DISTINCT(PGroup) FROM PATIENT"
        objDataReader = objCmd.ExecuteReader
        objCmd.Dispose()
        cmbPGroup.Items.Clear()

        While objDataReader.Read
            ' ToString turns a NULL group into an empty-string entry instead of failing on DBNull.
            cmbPGroup.Items.Add(objDataReader("PGroup").ToString)
        End While
        objDataReader.Close()

        objCmd.CommandText = "SELECT DISTINCT(Treatment) FROM EDITAPPTRT"
        objDataReader = objCmd.ExecuteReader
        cmbTrt.Items.Clear()
        While objDataReader.Read
            cmbTrt.Items.Add(objDataReader("Treatment").ToString)
        End While
        objDataReader.Close()

        objCmd.CommandText = "SELECT DISTINCT(ShortName) FROM EDITADDRESS"
        objDataReader = objCmd.ExecuteReader
        cmbShortName.Items.Clear()
        ' A blank first entry lets the user pick no short name; the distinct names follow it.
        cmbShortName.Items.Add(" ")
        While objDataReader.Read
            cmbShortName.Items.Add(objDataReader("ShortName").ToString)
        End While
        objDataReader.Close()

        objConn.Close()
    End Sub
    ''' <summary>
    ''' Refills the grid with the appointments on DtDate's day. The text "AllPatList..." lists
    ''' everyone; any other text filters the patients by it.
    ''' </summary>
    Private Sub loader(patname As String)

        Dim objConn As New SqlClient.SqlConnection()
        Dim attendancecount As Integer = 1

        objConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        objConn.Open()
        Dim objCmd As SqlClient.SqlCommand = objConn.CreateCommand
        If patname = "AllPatList..." Then
            objCmd.CommandText = "SELECT A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.PGroup AS PGroup, P.DOB AS DOB, P.Sex AS Sex, P.PrimaryContact AS PrimaryContact, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate='" + DtDate.Value.ToString("dd MMMM yyyy") + "' ORDER BY AppTime ASC"
        Else
            ' PatientID only has a leading wildcard, so it matches IDs that end with the text,
            ' while the other fields match it anywhere. For example, "12" matches an ID "P012" but
            ' not "P120".
            objCmd.CommandText = "SELECT A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.PGroup AS PGroup, P.DOB AS DOB, P.Sex AS Sex, P.PrimaryContact AS PrimaryContact, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND (P.PatientID LIKE '%' + @patname OR P.Name LIKE '%' + @patname + '%' OR P.PGroup LIKE '%' + @patname + '%' OR P.Sex LIKE '%' + @patname + '%' OR P.PrimaryContact LIKE '%' + @patname + '%' OR P.ContactNumber LIKE '%' + @patname + '%' OR P.Address LIKE '%' + @patname + '%') AND A.AppDate='" + DtDate.Value.ToString("dd MMMM yyyy") + "' ORDER BY AppTime ASC"
            ' A Nothing argument becomes an empty string, which makes every pattern '%' plus
            ' nothing and so matches all patients with an appointment that day.
            objCmd.Parameters.AddWithValue("@patname", If(patname, ""))
        End If
        Dim objDataReader As SqlDataReader = objCmd.ExecuteReader
        ' Clearing first means a new search replaces the rows rather than adding to them.
        dgdoc.Rows.Clear()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        ' Each row starts with four action labels, then a running serial number from 1. Time is
        ' shown in 12-hour form and duration as "N minutes". The appointment ID and status ride
        ' along in the later cells.
        While objDataReader.Read
            ' Age counts the birthdays passed. A DOB of 31 Dec 2000 gives 0 on 1 Jan 2001.
            dgdoc.Rows.Add("Edit", "Delete", "Next In", "Checkup", attendancecount, objDataReader("PId"), objDataReader("Name"), objDataReader("PGroup"), DateTime.Parse(objDataReader("DOB")).ToString("dd-MMM-yyy"), AgeInYears(DateTime.Parse(objDataReader("DOB"))), objDataReader("Sex"), objDataReader("PrimaryContact") & ", " & objDataReader("ContactNumber"), objDataReader("Address"), DateTime.Parse(objDataReader("AppTime")).ToString("hh:mm tt"), objDataReader("Duration").ToString + " minutes", objDataReader("Treatment").ToString, objDataReader("ID"), objDataReader("Status"), objDataReader("PrimaryContact"))

            ' Only cells 4 to 15 are coloured: Over is green, Pending is orange-white, and any
            ' other status is steel blue. The action cells and trailing cells keep their default
            ' look.
            If objDataReader("Status").ToString = "Over" Then
                For i = 4 To 15
                    dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(i).Style.BackColor = Color.PaleGreen
                Next
            ElseIf objDataReader("Status").ToString = "Pending" Then
                For j = 4 To 15
                    dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(j).Style.BackColor = Color.NavajoWhite
                Next
            Else
                For k = 4 To 15
                    dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(k).Style.BackColor = Color.LightSteelBlue
                Next
            End If
            attendancecount = attendancecount + 1
        End While
        objDataReader.Close()
        objConn.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart's appointment list for seven days, from DtDate up to but not including
    ''' the same date a week later. Appointments with zero duration are left out.
    ''' </summary>
    Private Sub AppChartLoader()

        Dim objConn As New SqlClient.SqlConnection()
        objConn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        objConn.Open()
        Dim objCmd As SqlClient.SqlCommand = objConn.CreateCommand
        objCmd.CommandText = "SELECT A.AppDate AS AppDate, A.Apptime AS AppTime, A.Dur AS Duration, A.Status AS Status, A.Treatment AS Treatment, P.PatientID AS PID, P.Name AS Name FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate>='" + DtDate.Value.ToString("dd MMMM yyyy") + "' AND A.AppDate<'" + DtDate.Value.AddDays(7).ToString("dd MMMM yyyy") + "' AND A.Dur>0"
        Dim objDataReader As SqlDataReader = objCmd.ExecuteReader
        objCmd.Dispose()
        Dim objApp As Calendar.Appointment
        ' Clearing Apps first makes each load replace the chart's items instead of adding to them.
        Apps.Clear()
        While objDataReader.Read
            objApp = New Calendar.Appointment
            objApp.BorderColor = Color.SeaGreen
            ' The start is the appointment date plus the hour and minute of AppTime, so seconds
            ' are dropped. For example, 02:30 PM adds 14 hours and 30 minutes to the date.
            objApp.StartDate = DateTime.Parse(objDataReader("AppDate")).AddHours(DateTime.Parse(objDataReader("AppTime")).Hour).AddMinutes(DateTime.Parse(objDataReader("AppTime")).Minute)
            ' Val reads the stored duration as a number, so a duration of 20 ends the block 20
            ' minutes after its start.
            objApp.EndDate = objApp.StartDate.AddMinutes(Val(objDataReader("Duration")))
            ' The title puts the time range on the first line and the name on the second. A
            ' non-empty treatment adds a third line in parentheses. The "hh:mm" times carry no
            ' AM/PM.
            If objDataReader("Treatment") = "" Then
                objApp.Title = DateTime.Parse(objDataReader("AppTime")).ToString("hh:mm") + " - " + DateTime.Parse(objDataReader("AppTime")).AddMinutes(objDataReader("Duration")).ToString("hh:mm") + vbNewLine & objDataReader("Name")
            Else
                objApp.Title = DateTime.Parse(objDataReader("AppTime")).ToString("hh:mm") + " - " + DateTime.Parse(objDataReader("AppTime")).AddMinutes(objDataReader("Duration")).ToString("hh:mm") + vbNewLine & objDataReader("Name") & vbNewLine & "(" & objDataReader("Treatment") & ")"
            End If
            ' Here only Over stands out in green; Pending and every other status share one colour,
            ' unlike the list's three colours.
            If objDataReader("Status") = "Over" Then
                objApp.Color = Color.LightGreen
            Else
                objApp.Color = Color.NavajoWhite
            End If
            objApp.Locked = True
            Apps.Add(objApp)
        End While
        objDataReader.Close()
        objConn.Close()
    End Sub
    ''' <summary>
    ''' IDs are numbered per day, so a row is found by appDltDate together with the ID. appDltDate
    ''' must hold the row's date before this is called.
    ''' </summary>
    Private Sub delete(ByVal att As Integer)
        Dim objconn As New SqlConnection

        objconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        objconn.Open()
        Dim objcmd As SqlCommand = objconn.CreateCommand
        objcmd.CommandText = "DELETE FROM APPOINTMENT WHERE AppDate='" + appDltDate.ToString("dd MMMM yyyy") + "' AND ID=" & att
        objcmd.ExecuteNonQuery()
        objcmd.Dispose()
        objconn.Close()
    End Sub
    ''' <summary>
    ''' Inserts a Pending appointment for PatientID at DtDate's date and tmTime's time, using the
    ''' next free per-day ID.
    ''' </summary>
    Private Sub saver()
        Dim objconn As New SqlConnection()
        objconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        objconn.Open()
        Dim objcmd As SqlCommand = objconn.CreateCommand
        objcmd.CommandText = "SELECT MAX(ID) AS AID FROM APPOINTMENT WHERE AppDate='" + DtDate.Value.ToString("dd MMMM yyyy") + "'"
        Dim objReader As SqlDataReader = objcmd.ExecuteReader
        objcmd.Dispose()
        ' MAX over a day with no appointments returns NULL, so primID stays 1. Otherwise, for
        ' example, a highest ID of 4 gives 5.
        primID = 1
        If objReader.Read Then
            If Not IsDBNull(objReader("AID")) Then
                primID = Val(objReader("AID")) + 1
            End If
        End If
        objReader.Close()
        ' The VALUES list is positional: date, date with time, patient, treatment, status, ID,
        ' duration. The table's column order must match. A non-numeric duration goes in as 0
        ' through Val, and the chart query then skips that row.
        objcmd.CommandText = "INSERT INTO APPOINTMENT VALUES('" + DtDate.Value.ToString("dd MMMM yyyy") + "','" + DtDate.Value.ToString("dd MMMM yyyy") + " " + tmTime.Value.ToString("hh:mm:ss tt") + "',@PatientID,@Treatment,'Pending','" & primID & "'," & Val(txtDur.Text.Trim) & ")"
        objcmd.Parameters.AddWithValue("@PatientID", CStr(PatientID))
        objcmd.Parameters.AddWithValue("@Treatment", cmbTrt.Text.Trim)
        objcmd.ExecuteNonQuery()
        objcmd.Dispose()
        objconn.Close()
    End Sub

End Class
