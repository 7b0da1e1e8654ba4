' Backs up the main database and each company database into a dated folder under a location stored
' in the database, and shows the progress on this form. On load, the form reads that location and
' sums the sizes of the files in the application's Data folder as the expected total. It then
' clears any earlier Data folder at the target and starts a timer and a background worker
' together. The worker writes the .bak files and a List.xml of company names. Each tick compares
' the bytes written so far with the expected total.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading

Public Class Back
    ''' <summary>
    ''' Bytes of the files directly inside the application's Data folder, used as the denominator
    ''' for the percentage.
    ''' </summary>
    Dim FrmSize As Double = 0.0
    ''' <summary>
    ''' Backup location followed by a folder named after today's date; set by currncy and left empty
    ''' if no row is read.
    ''' </summary>
    Dim TarLoc As String
    Private Sub Back_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackGroundDownloader.IsBusy = True Then
            BackGroundDownloader.CancelAsync()
        End If
    End Sub

    Private Sub Downloading_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Must run before the folder checks below, because they depend on TarLoc.
        currncy()
        System.Windows.Forms.Form.CheckForIllegalCrossThreadCalls = False
        SqlConnection.ClearAllPools()

        ' GetFiles lists top-level files only, so subfolders add nothing to the total.
        Dim MainFolder As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Data")
        Dim allFiles As IO.FileInfo() = MainFolder.GetFiles
        For i As Integer = 0 To allFiles.Length - 1
            Dim fileinfo As New IO.FileInfo(allFiles(i).FullName)
            FrmSize = FrmSize + fileinfo.Length
        Next
        ' Removing an earlier Data folder from the same day keeps its old files out of the
        ' progress count.
        If Not IO.Directory.Exists(TarLoc & "\") Then
            IO.Directory.CreateDirectory(TarLoc & "\")
        Else
            If IO.Directory.Exists(TarLoc & "\Data") Then
                IO.Directory.Delete(TarLoc & "\Data", True)
            End If
        End If
        Timer.Start()
        BackGroundDownloader.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Reads AutoBackupLocation from the first row of FORMATSERVER and appends a folder named with
    ''' today's date in "dd MMMM yyyy" form.
    ''' </summary>
    Private Sub currncy()
        Dim cn As New SqlConnection
        cn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=YOUR_USER_ID;Password='YOUR_PASSWORD'"
        cn.Open()
        Dim co = cn.CreateCommand
        co.CommandText = "SELECT AutoBackupLocation FROM FORMATSERVER"
        Dim r As SqlDataReader = co.ExecuteReader()
        co.Dispose()


        If r.Read Then

            TarLoc = r("AutoBackupLocation").ToString
            TarLoc = TarLoc & "\" & Today.ToString("dd MMMM yyyy")

        End If
        r.Close()
        cn.Close()
    End Sub
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        Dim TarSize As Long = 0
        ' Only top-level files in the target Data folder are counted, so the company backups in
        ' Data\Company add nothing.
        If Directory.Exists(TarLoc & "\Data") Then
            Dim MainFolder As New IO.DirectoryInfo(TarLoc & "\Data")
            Dim allFiles As IO.FileInfo() = MainFolder.GetFiles
            For i As Integer = 0 To allFiles.Length - 1
                Dim fileinfo As New IO.FileInfo(allFiles(i).FullName)
                TarSize = TarSize + fileinfo.Length

            Next
            ' For example, 300 bytes written against 1200 expected gives Round(30000 / 1200) = 25
            ' percent.
            TarSize = Math.Round(TarSize * 100 / FrmSize)
            ProgressBar.Value = TarSize
            lblPercent.Text = FormatNumber(TarSize, 2) & "%"
            ' Ends the application only at exactly 100 and only once the worker has stopped.
            If TarSize = 100 AndAlso Not BackGroundDownloader.IsBusy Then
                Thread.Sleep(1000)
                End
            End If
        End If
    End Sub
    Private Sub BackGroundDownloader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackGroundDownloader.DoWork
        Dim cn As New SqlConnection
        ' Starts with indices 0 to 100 and grows when more company names are read.
        Dim GetCompList(100) As String
        Dim xmw As Xml.XmlTextWriter = Nothing
        Dim i As Integer = 0
        ' Creating Data\Company also creates Data, so the backup paths below exist.
        My.Computer.FileSystem.CreateDirectory(TarLoc & "\Data\Company")
        Try
            cn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=PROFITSTORAGE;User Id=YOUR_USER_ID;Password='YOUR_PASSWORD'"
            cn.Open()
            Dim co = cn.CreateCommand
            co.CommandText = "SELECT CompName FROM COMPANY"
            Dim r As SqlDataReader = co.ExecuteReader()
            co.Dispose()
            While r.Read
                ' Grows the array by one slot each time an index beyond 100 is reached.
                If i > GetCompList.Length - 1 Then ReDim Preserve GetCompList(i)
                GetCompList(i) = r.Item("CompName")
                i = i + 1
            End While
            r.Close()
            cn.Close()

            ' The BACKUP commands run over Windows integrated security rather than the SQL login
            ' used above.
            cn.ConnectionString = "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Integrated Security=SSPI"
            cn.Open()

            co = cn.CreateCommand
            ' WITH INIT overwrites any backup sets already in the target file.
            co.CommandText = "BACKUP DATABASE PROFITSTORAGE TO DISK=@BackupPath WITH INIT"
            co.Parameters.AddWithValue("@BackupPath", TarLoc & "\Data\PROFITSTORAGE.bak")
            co.ExecuteNonQuery()
            co.Dispose()
            xmw = New Xml.XmlTextWriter(TarLoc & "\Data\List.xml", System.Text.Encoding.UTF8)
            With xmw
                .WriteProcessingInstruction("xml", "version='1.0'")
                .WriteStartElement("CompDetails")
                For j As Integer = 0 To i - 1
                    .WriteStartElement("Comp")
                    ' Spaces become underscores, and that same form is used as the database name
                    ' and as the file name.
                    .WriteString(GetCompList(j).Replace(" ", "_"))
                    .WriteEndElement()

                    co.Parameters.Clear()
                    ' Any "]" is doubled so that the name stays inside the bracket quoting.
                    co.CommandText = "BACKUP DATABASE [" & GetCompList(j).Replace(" ", "_").Replace("]", "]]") & "] TO DISK=@BackupPath WITH INIT"
                    co.Parameters.AddWithValue("@BackupPath", TarLoc & "\Data\Company\" & GetCompList(j).Replace(" ", "_") & ".bak")
                    co.ExecuteNonQuery()
                    co.Dispose()

                Next
                .WriteEndElement()
                .Close()
            End With

            cn.Close()


            Thread.Sleep(1000)

            End

        Catch ex As Exception
            ' Closing the writer releases List.xml before the error message is shown.
            If xmw IsNot Nothing Then xmw.Close()
            cn.Close()

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Backup Failed")
            Exit Sub
        End Try

    End Sub
End Class
