' A help form that lists keyboard shortcuts in a grid, each row pairing a key combination with the
' action it triggers. On load it attaches to the MDI main window, reads the doctor type from the
' FORMAT table, then fills the grid. currncy must run before Loader, because Loader reads DocType
' to decide whether to add a speciality row for Ctrl + Shift + N. Escape closes the form.
Imports System.Data.SqlClient
Public Class HelpShortcut
    ''' <summary>
    ''' Set only by currncy and read only by Loader; stays Nothing when FORMAT has no rows or the
    ''' query throws a SqlException.
    ''' </summary>
    Private DocType As String
    Private Sub about_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.WindowState = FormWindowState.Normal

    End Sub
    Private Sub about_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(Keys.Escape) turns the Escape key code 27 into the matching character, so it can be
        ' compared with the typed KeyChar.
        If e.KeyChar() = Chr(Keys.Escape) Then Me.Close()

    End Sub
    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub about_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set here without checking visibility, which covers the case where the constructor
        ' skipped it because MDIMain was not yet visible.
        MdiParent = MDIMain
        ' Order matters: currncy fills DocType, which Loader then reads; swapping them would never
        ' add the speciality row.
        currncy()
        Loader()
    End Sub
    Private Sub currncy()

        Dim mysqlconn As SqlConnection
        mysqlconn = New SqlConnection
        ' Targets the SQLEXPRESS named instance on ServerName and the DOCTORSTORAGE database.
        mysqlconn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS" & ";Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        Dim DR As SqlDataReader = Nothing
        Try
            mysqlconn.Open()
            Dim command As SqlCommand

            command = mysqlconn.CreateCommand
            command.CommandText = "SELECT * FROM FORMAT"
            DR = command.ExecuteReader
            ' Only the first row of FORMAT is used. If the table is empty, Read returns False and
            ' DocType is left unset.
            Dim hasRow As Boolean = DR.Read()
            command.Dispose()
            If hasRow Then DocType = DR("DoctorType").ToString
        Catch ex As SqlException
            ' A query error leaves DocType unset, so no speciality row is added.
        Finally
            ' DR is still Nothing if Open or ExecuteReader throws, so the check avoids calling
            ' Close on Nothing. Only SqlException is caught; any other exception still runs this
            ' cleanup and then propagates.
            If DR IsNot Nothing Then DR.Close()
            mysqlconn.Close()
        End Try

    End Sub
    Private Sub Loader()

        ' Each call passes two values, key combination then action, filling the grid's first two
        ' columns in order.
        dgDoc.Rows.Add("F5", "Refresh")
        dgDoc.Rows.Add("Ctrl + Enter", "Add")
        dgDoc.Rows.Add("Ctrl + T [In the main page]", "Set calender to the current date")
        dgDoc.Rows.Add("Ctrl + P [In the main page, Appointments Page]", "Appointments Pending")
        dgDoc.Rows.Add("Ctrl + O [In the main page, Appointments Page]", "Appointments Over")
        dgDoc.Rows.Add("Ctrl + L [In the main page, Appointments Page]", "View Appointments List")
        dgDoc.Rows.Add("Ctrl + H [In the main page, Appointments Page]", "View Appointments Chart")
        dgDoc.Rows.Add("Ctrl + Shift + B [in the Checkup page]", "Observation")
        dgDoc.Rows.Add("Ctrl + Shift + I [in the Checkup page]", "Investigation")
        dgDoc.Rows.Add("Ctrl + Shift + D [in the Checkup page]", "Diagnosis")
        dgDoc.Rows.Add("Ctrl + Shift + T [in the Checkup page]", "Treatment")
        dgDoc.Rows.Add("Ctrl + Shift + 1 [in the Checkup page, Treatment Block]", "Treatment Plan")
        dgDoc.Rows.Add("Ctrl + Shift + 2 [in the Checkup page, Treatment Block]", "Treatment Done")
        dgDoc.Rows.Add("Ctrl + Shift + 3 [in the Checkup page, Treatment Block]", "Treatment Data")
        dgDoc.Rows.Add("Ctrl + Shift + P [in the Checkup page]", "Prescription")
        dgDoc.Rows.Add("Ctrl + Shift + 1 [in the Checkup page, Prescription Block]", "New Prescription")
        dgDoc.Rows.Add("Ctrl + Shift + 2 [in the Checkup page, Prescription Block]", "Old Prescription")
        dgDoc.Rows.Add("Ctrl + Shift + O [in the Checkup page]", "Other Notes")
        dgDoc.Rows.Add("Ctrl + Shift + F [in the Checkup page]", "Fees")
        dgDoc.Rows.Add("Ctrl + Shift + S [in the Checkup page]", "Case Summery")
        dgDoc.Rows.Add("Ctrl + Shift + E [in the Checkup page]", "Patient Detail")
        dgDoc.Rows.Add("Ctrl + Shift + R [in the Checkup page]", "Systemic Review")
        dgDoc.Rows.Add("Ctrl + Shift + C [in the Checkup page]", "Chief Complaint")
        ' Any other value, including Nothing, adds no row, so Ctrl + Shift + N is listed at most
        ' once.
        If DocType = "Dentist" Then
            dgDoc.Rows.Add("Ctrl + Shift + N [in the Checkup page]", "Teeth Number")
        ElseIf DocType = "Gynaecologist" Then
            dgDoc.Rows.Add("Ctrl + Shift + N [in the Checkup page]", "LMP/EDD")
        End If
        dgDoc.Rows.Add("Ctrl + Shift + V [in the Checkup page]", "Focus on Date and Time")
        dgDoc.Rows.Add("Ctrl + S [in the Checkup page]", "Save")
        ' Ctrl + T and Ctrl + P are also listed for the main page; the bracketed text tells the
        ' two contexts apart.
        dgDoc.Rows.Add("Ctrl + T [in the Checkup page]", "Save & Appoint")
        dgDoc.Rows.Add("Ctrl + P [in the Checkup page]", "Save & Print")
        dgDoc.Rows.Add("Ctrl + N [in the Checkup page]", "New Checkup")
        dgDoc.Rows.Add("Ctrl + D [in the Checkup page]", "Delete")

    End Sub
End Class
