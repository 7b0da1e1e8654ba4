' Shows a grid of clinic counts and opens a filtered list when a row's View cell is clicked.
' Loader runs six COUNT queries in a fixed order on one connection, adding one grid row per
' result. The click handler depends on that order: each row index selects a PatientStatus value
' and a form to show. The handler sets the shared PatientStatus before showing that form.
Imports System.Data.SqlClient

Public Class ClinicStatus
    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.WindowState = FormWindowState.Normal
    End Sub
    
    Private Sub about_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc gives the character code, and Escape's code (27) equals Keys.Escape, so Escape
        ' closes the form.
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()
    End Sub

    Public Sub New()
        ' Mono: an MDI child before its window is made, not only in Load (README, Known limits).
        InitializeComponent() : If MDIMain.Visible Then MdiParent = MDIMain
    End Sub
    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set again here without the visibility check, which covers the case where MDIMain was
        ' hidden when the constructor ran.
        Me.MdiParent = MDIMain
        Loader()
    End Sub
    ''' <summary>
    ''' The row order here (patients, without appointment, without checkup, appointments, pending
    ''' past appointments, checkups) fixes the indexes 0 to 5 that dgDoc_CellContentClick uses.
    ''' Reordering or adding rows here means changing that handler too.
    ''' </summary>
    Private Sub Loader()
        Dim conn As New SqlClient.SqlConnection
        Dim cmd As New SqlClient.SqlCommand
        Dim rsData As SqlClient.SqlDataReader = Nothing

        conn.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_PASSWORD'"
        Try
        conn.Open()
        cmd = conn.CreateCommand
        ' COUNT with no GROUP BY always returns exactly one row, so Read succeeds and every query
        ' adds a row, with 0 on an empty table.
        cmd.CommandText = "SELECT ISNULL(COUNT(PatientID),0) AS PatientCount FROM PATIENT"
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of patients", rsData.Item("PatientCount"), "View")
        End If
        rsData.Close()
        cmd.CommandText = "SELECT ISNULL(COUNT(PatientID),0) AS PatientCount FROM PATIENT WHERE PatientID NOT IN(SELECT DISTINCT(PatientID) FROM APPOINTMENT)"
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of patients with no appointment", rsData.Item("PatientCount"), "View")
        End If
        rsData.Close()
        cmd.CommandText = "SELECT ISNULL(COUNT(PatientID),0) AS PatientCount FROM PATIENT WHERE PatientID NOT IN(SELECT DISTINCT(PatientID) FROM CHECKUP)"
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of patients with no checkup", rsData.Item("PatientCount"), "View")
        End If
        rsData.Close()
        cmd.CommandText = "SELECT ISNULL(COUNT(ID),0) AS AppCount FROM APPOINTMENT"
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of appointments", rsData.Item("AppCount"), "View")
        End If
        rsData.Close()
        ' Counts appointments dated today or earlier whose Status is exactly 'Pending', since the
        ' LIKE pattern has no wildcards. For example, yesterday's Pending appointment is counted
        ' and tomorrow's is not.
        cmd.CommandText = "SELECT ISNULL(COUNT(ID),0) AS AppCount FROM APPOINTMENT WHERE AppDate<=@Today AND Status LIKE 'Pending'"
        cmd.Parameters.AddWithValue("@Today", Today)
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of appointments with no checkup", rsData.Item("AppCount"), "View")
        End If
        rsData.Close()
        ' Clears the @Today binding so the last query runs with no parameters.
        cmd.Parameters.Clear()
        cmd.CommandText = "SELECT ISNULL(COUNT(CheckupNumber),0) AS CheckupCount FROM CHECKUP"
        rsData = cmd.ExecuteReader

        cmd.Dispose()
        If rsData.Read Then
            dgDoc.Rows.Add("Number of checkup", rsData.Item("CheckupCount"), "View")
        End If
        rsData.Close()

        Finally
            ' If a query throws, the current reader may still be open, so it is closed before the
            ' connection is closed.
            If rsData IsNot Nothing AndAlso Not rsData.IsClosed Then rsData.Close()
            conn.Close()
        End Try
    End Sub
    Private Sub dgDoc_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDoc.CellContentClick
        Try
            Dim x As Integer
            ' The row comes from CurrentRow, not e.RowIndex. Only column 2, the View column, acts.
            x = dgDoc.CurrentRow.Index
            If dgDoc.CurrentCell.ColumnIndex = 2 Then
                If x = 0 Then
                    Try
                        ' Closing first lets Show reopen the form so it loads with the new
                        ' PatientStatus. Errors from closing a form that isn't open are ignored so
                        ' that Show still runs.
                        PatientDetail.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "Patient"
                    PatientDetail.Show()
                ElseIf x = 1 Then
                    Try
                        PatientDetail.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "PatNoApp"
                    PatientDetail.Show()
                ElseIf x = 2 Then
                    Try
                        PatientDetail.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "PatNoChk"
                    PatientDetail.Show()
                ElseIf x = 3 Then
                    ' Rows 3 to 5 open AllAppList instead of PatientDetail. Row 5 (checkups)
                    ' passes "AppAllChk".
                    Try
                        AllAppList.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "AllApp"
                    AllAppList.Show()
                ElseIf x = 4 Then
                    Try
                        AllAppList.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "AppNoChk"
                    AllAppList.Show()
                ElseIf x = 5 Then
                    Try
                        AllAppList.Close()
                    Catch ex As Exception
                    End Try
                    PatientStatus = "AppAllChk"
                    AllAppList.Show()
                End If
            End If
        Catch ex As Exception
            ' Any failure while opening a form is shown in a message box and does not end the
            ' program.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
