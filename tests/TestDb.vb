Imports System.IO
Imports System.Reflection

' Shared by both test projects: each test class starts from a fresh copy of the database that the build
' ships, attached under the program's own database name through the program's SQL Server stand-in.
Friend Module TestDb
    Private Program As Assembly

    ''' <summary>Copies the pristine database to a folder of its own, points the stand-in there and attaches it.</summary>
    Friend Function Fresh(programType As Type, database As String) As String
        Program = programType.Assembly
        Dim dir = Path.Combine(Path.GetTempPath(), "peldevo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, "Storage.mdf")
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pristine", "Storage.mdf"), file)
        Environment.SetEnvironmentVariable("SQLSTANDIN_DIR", dir)
        Execute("master", "CREATE DATABASE " & database & " ON (FILENAME = '" & file & "') FOR ATTACH")
        Return dir
    End Function

    Friend Function Execute(database As String, sql As String) As Integer
        Dim conn = Connect(database)
        Try
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteNonQuery()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Friend Function Scalar(database As String, sql As String) As Object
        Dim conn = Connect(database)
        Try
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        Finally
            conn.Close()
        End Try
    End Function

    Private Function Connect(database As String) As Object
        Dim conn = Activator.CreateInstance(Program.GetType("System.Data.SqlClient.SqlConnection", True), "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=" & database)
        conn.Open()
        Return conn
    End Function
End Module
