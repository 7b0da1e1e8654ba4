Imports System.IO
Imports System.Reflection

' Shared by both test projects: each test class starts from a fresh copy of the database that the build
' ships, attached under the program's own database name through the program's SQL Server stand-in.
Friend Module TestDb
    Private Program As Assembly

    ''' <summary>Copies the pristine database to a folder of its own, points the stand-in there and attaches it.</summary>
    Friend Function Fresh(programType As Type, database As String) As String
        X11Errors.Silence()
        Dialogs.CloseAll()
        Program = programType.Assembly
        ResetGlobals()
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

    ' The program's globals (the fields of its modules) go back to what they were when the program was loaded, so
    ' that no test inherits a user, a right or a company from an earlier one.
    Private Initial As Dictionary(Of FieldInfo, Object)

    Private Sub ResetGlobals()
        If Initial Is Nothing Then
            Initial = Program.GetTypes().
                Where(Function(t) t.IsDefined(GetType(CompilerServices.StandardModuleAttribute), False)).
                SelectMany(Function(t) t.GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)).
                Where(Function(f) Not f.IsLiteral AndAlso Not f.IsInitOnly).
                ToDictionary(Function(f) f, Function(f) f.GetValue(Nothing))
        Else
            For Each saved In Initial
                saved.Key.SetValue(Nothing, saved.Value)
            Next
        End If
    End Sub

    Private Function Connect(database As String) As Object
        Dim conn = Activator.CreateInstance(Program.GetType("System.Data.SqlClient.SqlConnection", True), "Server=(LocalHost);Data Source=LocalHost\SQLEXPRESS;Database=" & database)
        conn.Open()
        Return conn
    End Function
End Module
