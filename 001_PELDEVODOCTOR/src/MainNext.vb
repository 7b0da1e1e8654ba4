Imports System.Data.SqlClient

Public Class MainNext

    ' [EN] DECLARATION OF VARIABLES
    ' [GR] ŒÃŒÕÕ¬ À€– √/œ≈…Œ
    Dim j As Integer
    Dim PatientID As Integer
    Dim primID As Integer
    Dim EnAlt As Integer
    Dim DocMail As String

    ' [EN] "KEY PRESSING" FUNCTION "ESC" KEY 
    ' [GR] À€– ≈“√√–…‘—« √/‘œ√.Œ.œ «....
    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '¡-¬≈“≈…
        If e.KeyCode = Keys.Escape Then
            Me.Close()   'ESC, EXIT!!
        End If
    End Sub

    ' [EN] ASSURES THE NEXT PATIENT WILL BE INCLUDED
    ' [GR] À—◊Ã≈»≈…¬¡…Õœ… «…2« 1‘—≈« ¬≈…— ”À— ”  ¡‘œ“ …2≈… „≈Õ 1—≈… ‘«…
    Private Sub NextIn()
        '¡-¬≈“≈…
        TimerNext.Interval = 20000

        ' SEARCH THE NAME OF TODAY'S PATIENT WITH STATUS='NextIn'
        Dim tmpConnection As New SqlConnection With {.ConnectionString = "Server=(" & ServerName & ");Data Source=" & ServerName & "\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=YourUserName;Password='YourPassword'"}
        tmpConnection.Open()

        Dim tmpcmd As SqlCommand
        Try
            tmpcmd = tmpConnection.CreateCommand()
        Catch
            tmpConnection.Close()
            Throw
        End Try
        tmpcmd.CommandText = "SELECT P.Name AS Name FROM PATIENT P, APPOINTMENT A WHERE A.PatientID LIKE P.PatientID AND A.AppDate=@AppDate AND A.Status LIKE 'NextIn'"
        tmpcmd.Parameters.AddWithValue("@AppDate", Today)

        Dim rdr3 As SqlDataReader = Nothing
        Try
            rdr3 = tmpcmd.ExecuteReader()
            If rdr3.Read Then
                ' Only the first matching row is shown. With no ORDER BY, which of several NextIn rows
                ' appears is not fixed.
                lblNextPatient.Text = rdr3.Item("Name")
            Else
                lblNextPatient.Text = "-"
                System.Media.SystemSounds.Exclamation.Play()
                ' These sleeps run on the UI thread, so the form neither repaints nor reacts to Escape
                ' for about 1.5 seconds.
                System.Threading.Thread.Sleep(750)
                System.Media.SystemSounds.Exclamation.Play()
                System.Threading.Thread.Sleep(750)
                System.Media.SystemSounds.Exclamation.Play()
            End If
        Finally
            If rdr3 IsNot Nothing Then rdr3.Close()
            tmpConnection.Close()
        End Try

    End Sub
    Private Sub MainNextlll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TimerNext.Start()

    End Sub

    ' [EN] TIMER="NEXT" ALWAYS CONTAINS THE NEXT PATIENT
    ' [GR] TIMER="NEXT" ¬ „Õ€« À—◊Ã≈»≈…¬¡Ã‘
    Private Sub TimerNext_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNext.Tick
        ' The first tick fires one second after the form opens (designer interval 1000). NextIn
        ' then raises the interval to 20 seconds for every later refresh.
        Try
            NextIn()
        Catch ex As SqlException
            lblNextPatient.Text = "-"
        Catch ex As InvalidOperationException
            lblNextPatient.Text = "-"
        End Try
    End Sub
End Class
