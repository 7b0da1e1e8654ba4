' Backs up application data to a folder read from the FORMATSERVER table. Load first sums the
' sizes of the files directly inside the application's Data folder and clears any earlier Data
' folder at the target. It then starts both the timer and the background worker. The worker copies
' the Reports and Images folders and writes a SQL Server backup file, while each tick compares the
' target's top-level file sizes with that first total.
Imports System.IO
Imports System.Data.SqlClient

Public Class Back
    ''' <summary>
    ''' Byte total of the source Data folder's top-level files, used as the 100% mark for progress.
    ''' </summary>
    Dim FrmSize As Double = 0.0
    Dim TarLoc As String

    Private Sub Back_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackGroundDownloader.IsBusy Then    'If the backgroundWorker is already working then it is canceled
            BackGroundDownloader.CancelAsync()
        End If
    End Sub

    Private Sub Downloading_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        currncy()
       
        CheckForIllegalCrossThreadCalls = False

        SqlClient.SqlConnection.ClearAllPools()

        Dim dir As New DirectoryInfo(My.Application.Info.DirectoryPath + "\" + "Data")
        For Each fl In dir.GetFiles
            Dim usfile As New FileInfo(fl.FullName)
            FrmSize = FrmSize + usfile.Length

        Next

        ' Without a location, the form closes before the timer or worker start, so nothing is
        ' copied.
        If String.IsNullOrEmpty(TarLoc) Then
            MsgBox("No backup location is set.", MsgBoxStyle.Exclamation, "Backup Failed")
            Me.Close()
            Exit Sub
        End If

        If Not (Directory.Exists(TarLoc)) Then
            Directory.CreateDirectory(TarLoc)
        Else
            If Directory.Exists(TarLoc + "\Data") Then
                ' Removes the previous backup so stale files aren't counted in the next progress
                ' readings.
                Directory.Delete(TarLoc + "\Data", True)
            End If
        End If
        Timer.Start()
        BackGroundDownloader.RunWorkerAsync()


    End Sub
    Private Sub currncy()
        Dim consql As New SqlConnection

        consql.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=DOCTORSTORAGE;User Id=UserPeldevoDoctor;Password='YOUR_DB_PASSWORD'"
        consql.Open()
        Dim Comsql As SqlCommand = consql.CreateCommand
        Dim readersql As SqlDataReader
        Comsql.CommandText = "SELECT AutoBackupLocation FROM FORMATSERVER"
        readersql = Comsql.ExecuteReader
        Comsql.Dispose()
        ' Only the first row's location is used; with no rows, TarLoc stays Nothing and Load
        ' stops.
        If readersql.Read Then
            TarLoc = readersql.Item("AutoBackupLocation").ToString
        End If

        readersql.Close()
        consql.Close()
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        'Updates the progressbar every Timer's Tick
        'By cheking the buffered file size

        Dim BuffSize As Long = 0

        If Directory.Exists(TarLoc + "\Data") Then

            Dim DirBack As New DirectoryInfo(TarLoc + "\Data")

            For Each FleBack In DirBack.GetFiles
                Dim BuffFile As New FileInfo(FleBack.FullName)
                BuffSize = BuffSize + BuffFile.Length

            Next

            ' For example, 50,000 buffered bytes against an FrmSize of 200,000 give 50,000 * 100 /
            ' 200,000 = 25%.
            BuffSize = BuffSize * 100 / FrmSize
            ' The backup file can grow larger than the source total, so the value is capped to
            ' stay within the progress bar's range.
            If BuffSize > 100 Then BuffSize = 100
            ProgressBar.Value = BuffSize

            lblPercent.Text = FormatNumber(BuffSize, 2) + "%"
            ' Only top-level files are counted, so this fires once the .bak file reaches the
            ' total and the backup has finished. End then exits the whole application.
            If BuffSize = 100 AndAlso Not BackGroundDownloader.IsBusy Then

                ' Keeps the 100% reading on screen for one second before the application ends.
                System.Threading.Thread.Sleep(1000)

                End
            End If

        End If

    End Sub

    Private Sub BackGroundDownloader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundDownloader.DoWork

        'Copying the report and image folders
        'Backing up the database to the target location

        SqlClient.SqlConnection.ClearAllPools()
        Dim conn As New SqlConnection
        Try
            ' Overwrite is True, so files already at the target are replaced.
            My.Computer.FileSystem.CopyDirectory(DataLocation + "\Reports", TarLoc + "\Data\Reports", True)
            My.Computer.FileSystem.CopyDirectory(DataLocation + "\Images", TarLoc + "\Data\Images", True)
            conn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
            conn.Open()
            Dim comm As SqlCommand = conn.CreateCommand
            ' WITH INIT overwrites any backup sets already in the file, and the path is passed as
            ' a parameter.
            comm.CommandText = "BACKUP DATABASE DOCTORSTORAGE TO DISK=@BackupPath WITH INIT"
            comm.Parameters.AddWithValue("@BackupPath", TarLoc + "\Data\DoctorStorage.bak")
            comm.ExecuteNonQuery()
            comm.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Backup Failed")
        Finally
            conn.Close()
        End Try
        ' Closing the form runs FormClosing, which asks the worker to cancel if it is still busy.
        Me.Close()
    End Sub

End Class
