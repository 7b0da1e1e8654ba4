' Shows a date-bounded list of appointments joined with their patients in a grid on an MDI child
' form. The search box, the keyboard shortcuts and the start-up mode all end in one of three query
' routines: loader, cmdPending_Click or cmdOver_Click. These routines share the fromDate and
' toDate fields, which only the two date pickers' ValueChanged handlers write. Each routine clears
' the grid, refills it with numbered rows and colours each row by appointment status.
Imports System.Data.SqlClient

Public Class AllAppList
    ''' <summary>
    ''' fromDate and toDate hold the picker range with the earlier date first, and every query reads
    ''' them. tempDate is never read or written in this class.
    ''' </summary>
    Dim fromDate, toDate, tempDate As Date
    ''' <summary>
    ''' Escape closes the form, Ctrl+P shows pending appointments, Ctrl+O shows finished ones, and
    ''' F5 resets the search text and reloads all appointments in the range.
    ''' </summary>
    Private Sub AllAppList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then
            cmdPending_Click(sender, e)
        ElseIf e.KeyCode = Keys.O And e.Modifiers = Keys.Control Then
            cmdOver_Click(sender, e)
        ElseIf e.KeyCode = Keys.F5 Then
            cmdRefresh_Click(sender, e)
        End If
    End Sub

    Private Sub about_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The window is put back to its normal state while it closes.
        Me.WindowState = FormWindowState.Normal
    End Sub


    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub acc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MdiParent is set again here without checking MDIMain.Visible, unlike the constructor.
        Me.MdiParent = MDIMain
        dtTo.Value = Today

        ' PatientStatus, a shared value set elsewhere, picks the opening view. The first three
        ' modes widen the start date and then run pending, all or finished respectively.
        If PatientStatus = "AppNoChk" Then
            dtFrom.Value = "1-1-1990"
            cmdPending_Click(sender, e)
        ElseIf PatientStatus = "AllApp" Then
            dtFrom.Value = "1-1-1990"
            cmdGen_Click(sender, e)
        ElseIf PatientStatus = "AppAllChk" Then
            dtFrom.Value = "1-1-1990"
            cmdOver_Click(sender, e)
        Else
            ' The default view runs from the first day of the current month to today. The date
            ' string is built from the day, the month name and the year, so its parsing depends on
            ' the current culture.
            dtFrom.Value = "1-" & MonthName(Today.Month) & "-" & Year(Today)
            cmdGen_Click(sender, e)
        End If
    End Sub
    
    Private Sub loader(ByVal patname As String)
        Dim sqlcon As New SqlClient.SqlConnection
        Dim sqlcmd As System.Data.SqlClient.SqlCommand
        Dim readr As System.Data.SqlClient.SqlDataReader
        Dim i As Integer = 1
        Dim j As Integer
        sqlcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        ' Open is outside the Try, so a failed connection throws before any reader exists and
        ' before the Finally needs to run.
        sqlcon.Open()
        Try
        sqlcmd = sqlcon.CreateCommand
        ' The text "AllPatList..." acts as a sentinel meaning no patient filter, so only the date
        ' range limits the rows.
        If patname = "AllPatList..." Then
            ' The upper bound is toDate plus one day with a strict less-than. A range ending on a
            ' day therefore includes appointments at any time during that day.
            sqlcmd.CommandText = "SELECT A.AppDate AS AppDate, A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.DOB AS DOB, P.Sex AS Sex, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate>='" & fromDate.ToString("dd MMMM yyyy") & "' AND A.AppDate<'" & toDate.AddDays(1).ToString("dd MMMM yyyy") & "' ORDER BY AppDate, AppTime ASC"
        Else
            ' The search text is passed as a parameter. PatientID matches when it ends with the
            ' text, while name, group, sex, primary contact, number and address match when they
            ' contain it anywhere.
            sqlcmd.CommandText = "SELECT A.AppDate AS AppDate, A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.DOB AS DOB, P.Sex AS Sex, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND (P.PatientID LIKE '%' + @patname OR P.Name LIKE '%' + @patname + '%' OR P.PGroup LIKE '%' + @patname + '%' OR P.Sex LIKE '%' + @patname + '%' OR P.PrimaryContact LIKE '%' + @patname + '%' OR P.ContactNumber LIKE '%' + @patname + '%' OR P.Address LIKE '%' + @patname + '%') AND A.AppDate>='" & fromDate.ToString("dd MMMM yyyy") & "' AND A.AppDate<'" & toDate.AddDays(1).ToString("dd MMMM yyyy") & "' ORDER BY AppDate, AppTime ASC"
            sqlcmd.Parameters.AddWithValue("@patname", patname)
        End If
        readr = sqlcmd.ExecuteReader
        ' The grid is cleared only after the query has run, so a failing query leaves the previous
        ' rows on screen.
        dgdoc.Rows.Clear()
        While readr.Read
            ' Age counts the birthdays that have passed.
            dgdoc.Rows.Add(i, Date.Parse(readr("AppDate")).ToString("dd-MMM-yyyy"), readr("PId"), readr("Name"), Date.Parse(readr("DOB")).ToString("dd-MMM-yyyy"), AgeInYears(Date.Parse(readr("DOB"))), readr("Sex"), readr("ContactNumber"), readr("Address"), Date.Parse(readr("AppTime")).ToString("hh:mm tt"), readr("Duration").ToString & " minutes", readr("Treatment").ToString)
            ' Rows whose status is "Over" are green and every other status is light orange. Each
            ' row has 12 values, so j from 0 to 11 colours every cell.
            If readr("Status").ToString = "Over" Then
                For j = 0 To 11
                    dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(j).Style.BackColor = Color.PaleGreen
                Next
            Else
                For j = 0 To 11
                    dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(j).Style.BackColor = Color.NavajoWhite
                Next
            End If
            ' i numbers the rows from 1 in query order, which is date then time.
            i = i + 1
        End While
        Finally
            ' readr stays Nothing if ExecuteReader throws, so it is closed only when it exists.
            ' The connection is closed either way.
            If readr IsNot Nothing Then readr.Close()
            sqlcon.Close()
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Resetting the text to the placeholder keeps the search box consistent with the
        ' unfiltered reload.
        txtSearch.Text = "Search..."
        Call loader("AllPatList...")
    End Sub

    Private Sub dtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtFrom.KeyPress
        If e.KeyChar = Chr(13) Then
            dtTo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub dtFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFrom.ValueChanged
        ' Both pickers store the range in ascending order whichever one changed. If From is set
        ' after To, the two are swapped into fromDate and toDate, so the queries never get an
        ' empty reversed range.
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    ''' <summary>
    ''' Enter in the To picker runs the search, just as Enter in the search box does, after Enter in
    ''' From has moved focus here.
    ''' </summary>
    Private Sub dtTo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtTo.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    Private Sub dtTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTo.ValueChanged
        If dtTo.Value < dtFrom.Value Then
            fromDate = dtTo.Value
            toDate = dtFrom.Value
        Else
            fromDate = dtFrom.Value
            toDate = dtTo.Value
        End If
    End Sub

    Private Sub cmdGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGen.Click
        ' When the box holds the placeholder the unfiltered list is loaded; otherwise the trimmed
        ' text becomes the filter in loader.
        If txtSearch.Text.ToCharArray() = "Search..." And txtSearch.Text.Trim <> "" Then
            Call loader("AllPatList...")
        Else
            Call loader(txtSearch.Text.Trim)
        End If
    End Sub


    Private Sub txtSearchCustomer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        ' The placeholder is cleared on focus so typing starts from an empty box. LostFocus puts
        ' it back if the box is left blank.
        If txtSearch.Text.Trim = "Search..." Then
            txtSearch.Text = ""
        End If
    End Sub

    Private Sub txtSearchCustomer_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = Chr(13) Then
            cmdGen_Click(sender, e)
            e.Handled = True
        ElseIf e.KeyChar = "[" Or e.KeyChar = "]" Then
            e.Handled = True
            Beep()
        ElseIf e.KeyChar = "'" Then
            ' A typed apostrophe is turned into a backtick before it reaches the text box.
            e.KeyChar = Char.Parse("`")
        End If
    End Sub

    Private Sub txtSearchCustomer_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        If txtSearch.Text.Trim = "" Then
            txtSearch.Text = "Search..."
        End If
    End Sub

    ''' <summary>
    ''' This is the same query as loader with no name filter, narrowed to Status "Pending". Every
    ''' returned row is coloured orange because no other status can appear.
    ''' </summary>
    Private Sub cmdPending_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPending.Click
        ' The search box is reset because this view ignores the search text.
        txtSearch.Text = "Search..."
        Dim sqlcon As New SqlClient.SqlConnection
        Dim sqlcmd As System.Data.SqlClient.SqlCommand
        Dim readr As System.Data.SqlClient.SqlDataReader
        Dim i As Integer = 1
        Dim j As Integer
        sqlcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        sqlcon.Open()
        Try
        sqlcmd = sqlcon.CreateCommand
        sqlcmd.CommandText = "SELECT A.AppDate AS AppDate, A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.DOB AS DOB, P.Sex AS Sex, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate>='" & fromDate.ToString("dd MMMM yyyy") & "' AND A.AppDate<'" & toDate.AddDays(1).ToString("dd MMMM yyyy") & "' AND A.Status LIKE 'Pending' ORDER BY AppDate, AppTime ASC"
        readr = sqlcmd.ExecuteReader
        dgdoc.Rows.Clear()
        While readr.Read
            dgdoc.Rows.Add(i, Date.Parse(readr("AppDate")).ToString("dd-MMM-yyyy"), readr("PId"), readr("Name"), Date.Parse(readr("DOB")).ToString("dd-MMM-yyyy"), AgeInYears(Date.Parse(readr("DOB"))), readr("Sex"), readr("ContactNumber"), readr("Address"), Date.Parse(readr("AppTime")).ToString("hh:mm tt"), readr("Duration").ToString & " minutes", readr("Treatment").ToString)
            For j = 0 To 11
                dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(j).Style.BackColor = Color.NavajoWhite
            Next
            i = i + 1
        End While
        Finally
            If readr IsNot Nothing Then readr.Close()
            sqlcon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors cmdPending_Click but keeps only Status "Over" and colours every row green. It
    ''' shares the same date range, row numbering and cleanup order.
    ''' </summary>
    Private Sub cmdOver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOver.Click
        txtSearch.Text = "Search..."
        Dim sqlcon As New SqlClient.SqlConnection
        Dim sqlcmd As System.Data.SqlClient.SqlCommand
        Dim readr As System.Data.SqlClient.SqlDataReader
        Dim i As Integer = 1
        Dim j As Integer
        sqlcon.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YOUR_DB_USER;Password='YOUR_DB_PASSWORD'"
        sqlcon.Open()
        Try
        sqlcmd = sqlcon.CreateCommand
        sqlcmd.CommandText = "SELECT A.AppDate AS AppDate, A.Apptime AS AppTime, A.Dur AS Duration, A.Treatment AS Treatment, A.Status AS Status, A.ID AS ID, P.PatientID AS PID, P.Name AS Name, P.DOB AS DOB, P.Sex AS Sex, P.ContactNumber AS ContactNumber, P.Address AS Address FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate>='" & fromDate.ToString("dd MMMM yyyy") & "' AND A.AppDate<'" & toDate.AddDays(1).ToString("dd MMMM yyyy") & "' AND A.Status LIKE 'Over' ORDER BY AppDate, AppTime ASC"
        readr = sqlcmd.ExecuteReader
        dgdoc.Rows.Clear()
        While readr.Read
            dgdoc.Rows.Add(i, Date.Parse(readr("AppDate")).ToString("dd-MMM-yyyy"), readr("PId"), readr("Name"), Date.Parse(readr("DOB")).ToString("dd-MMM-yyyy"), AgeInYears(Date.Parse(readr("DOB"))), readr("Sex"), readr("ContactNumber"), readr("Address"), Date.Parse(readr("AppTime")).ToString("hh:mm tt"), readr("Duration").ToString & " minutes", readr("Treatment").ToString)
            For j = 0 To 11
                dgdoc.Rows(dgdoc.Rows.Count - 1).Cells(j).Style.BackColor = Color.PaleGreen
            Next
            i = i + 1
        End While
        Finally
            ' The reader is closed before the connection, and only if ExecuteReader succeeded.
            If readr IsNot Nothing Then readr.Close()
            sqlcon.Close()
        End Try
    End Sub
End Class
