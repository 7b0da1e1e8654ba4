' Stands in for the SQL Server Express instance itself: its list of databases (master), logins, users and
' roles, BACKUP/RESTORE/ATTACH/DROP DATABASE, and the running of each statement. A database is one SQLite
' file opened through Mono.Data.Sqlite; the list of databases (name, file) and the logins are the SQLite file
' "sqlserver-master.db" in the folder named by the environment variable SQLSTANDIN_DIR (default: the
' program's folder). As in SQL Server, a database's own users and role members live inside it (tables
' standin_users and standin_role_members, made when the first user is created). Dates are kept as text
' yyyy-MM-dd HH:mm:ss.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Friend NotInheritable Class SqlServerEngine
        Private Const Name As String = "(\[(?:[^\]]|\]\])+\]|@\w+|[\w$#]+)"
        Private Const Lit As String = "('(?:[^']|'')*'|@\w+)"
        Private Shared ReadOnly DateLike As New Regex("^\s*\d{1,4}[-/. ]+(?:\d{1,2}|[A-Za-z]{3,9})[-/., ]+\s*\d{2,4}(?:[ T]+\d{1,2}:\d{2}(?::\d{2}(?:\.\d+)?)?\s*(?:[AaPp]\.?[Mm]\.?)?)?\s*$")
        Private Shared ReadOnly TimeLike As New Regex("^\s*\d{1,2}:\d{2}(?::\d{2}(?:\.\d+)?)?\s*(?:[AaPp]\.?[Mm]\.?)?\s*$")
        Private Shared ReadOnly IsoLike As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")

        Friend Shared Function StandInDir() As String
            Dim d = Environment.GetEnvironmentVariable("SQLSTANDIN_DIR")
            If String.IsNullOrEmpty(d) Then d = AppDomain.CurrentDomain.BaseDirectory
            Directory.CreateDirectory(d)
            Return d
        End Function

        Friend Shared Function MasterFile() As String
            Return Path.Combine(StandInDir(), "sqlserver-master.db")
        End Function

        Friend Shared Function OpenMaster() As SqliteConnection
            Dim c = OpenFile(MasterFile())
            Exec(c, "CREATE TABLE IF NOT EXISTS databases(name TEXT COLLATE NOCASE PRIMARY KEY, file TEXT);" &
                    "CREATE TABLE IF NOT EXISTS logins(name TEXT COLLATE NOCASE PRIMARY KEY, password TEXT, enabled INT)")
            Return c
        End Function

        Friend Shared Function OpenFile(file As String) As SqliteConnection
            SqlFunctions.Register()
            Dim c As New SqliteConnection("Data Source=" & file & ";Version=3")
            c.Open()
            Exec(c, "PRAGMA busy_timeout=30000; PRAGMA foreign_keys=ON")
            Return c
        End Function

        Friend Shared Function Exec(c As SqliteConnection, sql As String, ParamArray args() As Object) As Integer
            Using cmd As New SqliteCommand(sql, c)
                For i = 0 To args.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & i, args(i)))
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Friend Shared Function Scalar(c As SqliteConnection, sql As String, ParamArray args() As Object) As Object
            Using cmd As New SqliteCommand(sql, c)
                For i = 0 To args.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & i, args(i)))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Private Shared Function Setting(cs As String, ParamArray keys() As String) As String
            For Each part In cs.Split(";"c)
                Dim i = part.IndexOf("="c)
                If i > 0 AndAlso keys.Contains(part.Substring(0, i).Trim().ToLowerInvariant()) Then
                    Dim v = part.Substring(i + 1).Trim()
                    If v.Length > 1 AndAlso (v(0) = "'"c OrElse v(0) = """"c) AndAlso v.EndsWith(v(0)) Then v = v.Substring(1, v.Length - 2).Replace(v(0) & v(0), v(0))
                    Return v
                End If
            Next
            Return ""
        End Function

        ''' <summary>Database= or Initial Catalog=; a connection that names none is on master.</summary>
        Friend Shared Function DatabaseOf(cs As String) As String
            Dim db = Setting(cs, "database", "initial catalog")
            ' A connection that names no database always lands on master here, unlike SQL Server,
            ' which uses the login's default database.
            Return If(db = "", "master", db)
        End Function

        Friend Shared Function FileOf(db As String, cs As String) As String
            If db.Equals("master", StringComparison.OrdinalIgnoreCase) Then
                OpenMaster().Dispose()
                Return MasterFile()
            End If
            Dim file As Object
            Using m = OpenMaster()
                file = Scalar(m, "SELECT file FROM databases WHERE name=@p0", db)
            End Using
            Dim user = Setting(cs, "user id", "uid", "user")
            If user = "" Then user = Environment.UserName
            If file Is Nothing OrElse Not IO.File.Exists(CStr(file)) Then
                Throw New SqlException("Cannot open database """ & db & """ requested by the login. The login failed." & vbCrLf & "Login failed for user '" & user & "'.")
            End If
            Return CStr(file)
        End Function

        ''' <summary>A Windows path as the code writes it, on this machine (backslashes, any letter case).</summary>
        Friend Shared Function HostPath(p As String) As String
            If Path.DirectorySeparatorChar = "\"c Then Return p
            p = p.Replace("\"c, "/"c)
            If IO.File.Exists(p) OrElse Directory.Exists(p) Then Return p
            Dim cur = If(p.StartsWith("/"), "/", "")
            For Each part In p.Split("/"c)
                ' Windows drops the spaces and dots that end a file or folder name.
                Dim seg = If(part = "." OrElse part = "..", part, part.TrimEnd(" "c, "."c))
                If seg = "" Then Continue For
                Dim cand = Path.Combine(cur, seg)
                If Not IO.File.Exists(cand) AndAlso Not Directory.Exists(cand) AndAlso Directory.Exists(If(cur = "", ".", cur)) Then
                    Dim hit = Directory.GetFileSystemEntries(If(cur = "", ".", cur)).FirstOrDefault(Function(e) String.Equals(Path.GetFileName(e), seg, StringComparison.OrdinalIgnoreCase))
                    If hit IsNot Nothing Then cand = Path.Combine(cur, Path.GetFileName(hit))
                End If
                cur = cand
            Next
            Return cur
        End Function

        ''' <summary>Text that SQL Server would read as a date: the current culture's formats and ISO.</summary>
        Friend Shared Function ParseDateText(s As String, ByRef d As Date, Optional forDateColumn As Boolean = False) As Boolean
            ' Text is read with the client's current culture here, unlike SQL Server, which
            ' follows the session's language and DATEFORMAT settings.
            If forDateColumn AndAlso Not TimeLike.IsMatch(s) AndAlso Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            If DateLike.IsMatch(s) Then
                If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
                If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return True
            End If
            If forDateColumn AndAlso TimeLike.IsMatch(s) AndAlso Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d) Then
                d = New Date(1900, 1, 1).Add(d.TimeOfDay)
                Return True
            End If
            Return False
        End Function

        ''' <summary>A value given to a column of this kind ("date", "text", "num", "bit" or "" when unknown).</summary>
        Friend Shared Function ToStored(v As Object, kind As String) As Object
            ' A parameter whose value is Nothing is stored as NULL here, unlike SqlClient, which
            ' does not send it, so the server reports that the parameter was not supplied.
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If TypeOf v Is Date Then Return SqlFunctions.Iso(CDate(v))
            ' A bit keeps 1 for any value but zero, and takes the text 'True' and 'False'.
            If kind = "bit" Then
                Dim b As Boolean, s = Convert.ToString(v).Trim()
                If Boolean.TryParse(s, b) Then Return If(b, 1L, 0L)
                If IsNumeric(v) Then Return If(CDbl(v) <> 0, 1L, 0L)
                If s = "" Then Return 0L
            End If
            If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
            If TypeOf v Is Decimal OrElse TypeOf v Is Single Then Return CDbl(v)
            If TypeOf v Is Char Then v = CStr(v)
            If TypeOf v Is String Then
                Dim s = CStr(v), d As Date
                If kind = "date" AndAlso s.Trim() = "" Then Return "1900-01-01 00:00:00"
                If kind = "num" AndAlso s.Trim() = "" Then Return 0L
                If (kind = "date" OrElse kind = "") AndAlso ParseDateText(s, d, kind = "date") Then Return SqlFunctions.Iso(d)
                If kind = "date" Then Throw New SqlException("Conversion failed when converting date and/or time from character string.")
            End If
            Return v
        End Function

        Private Shared Function FromStored(r As SqliteDataReader, i As Integer) As Object
            Dim decl = If(r.GetDataTypeName(i), "").ToUpperInvariant()
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch ex As FormatException
                Dim s = r.GetString(i), d As Date
                If ParseDateText(s, d, True) Then Return d
                Return If(s = "", CObj(DBNull.Value), s)
            End Try
            If TypeOf v Is Long AndAlso (decl = "" OrElse decl.StartsWith("INTEGER")) AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            If TypeOf v Is String AndAlso decl = "" AndAlso IsoLike.IsMatch(CStr(v)) Then Return Date.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return v
        End Function

        Friend Shared Function Execute(cmd As SqlCommand, rows As Boolean) As SqlDataReader
            Dim conn = cmd.Connection
            If conn Is Nothing OrElse conn.Sqlite Is Nothing Then
                Throw New InvalidOperationException(If(rows, "ExecuteReader", "ExecuteNonQuery") & " requires an open and available Connection. The connection's current state is closed.")
            End If
            If conn.Pending IsNot Nothing AndAlso cmd.Transaction IsNot conn.Pending Then
                Throw New InvalidOperationException(If(rows, "ExecuteReader", "ExecuteNonQuery") & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.")
            End If
            Dim prm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In cmd.Parameters.Items
                Dim n = If(p.ParameterName.StartsWith("@"), "", "@") & p.ParameterName
                If prm.ContainsKey(n) Then Throw New SqlException("The variable name '" & n & "' has already been declared. Variable names must be unique within a query batch or stored procedure.")
                prm(n) = p.Value
            Next
            Try
                Return Run(conn, cmd.CommandText, prm)
            Catch ex As Exception When Not TypeOf ex Is SqlException
                Throw New SqlException(ex.Message, ex)
            End Try
        End Function

        Private Shared Function NameOf_(tok As String, prm As Dictionary(Of String, Object)) As String
            If tok.StartsWith("[") Then Return tok.Substring(1, tok.Length - 2).Replace("]]", "]")
            If tok.StartsWith("@") Then Return Convert.ToString(prm(tok))
            Return tok
        End Function

        Private Shared Function LitOf(tok As String, prm As Dictionary(Of String, Object)) As String
            If tok.StartsWith("@") Then Return Convert.ToString(prm(tok))
            Return tok.Substring(1, tok.Length - 2).Replace("''", "'")
        End Function

        Private Shared Function Match(text As String, pattern As String) As Match
            Return Regex.Match(text, "^" & pattern.Replace("{N}", Name).Replace("{L}", Lit) & "\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        End Function

        Private Shared Function Run(conn As SqlConnection, text As String, prm As Dictionary(Of String, Object)) As SqlDataReader
            text = text.Trim().TrimEnd(";"c).Trim()
            Dim m = Regex.Match(text, "^IF\s+(NOT\s+)?EXISTS\s*\(", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim close = TSqlTranslator.MatchingParen(text, m.Length - 1)
                Dim found = Run(conn, text.Substring(m.Length, close - m.Length), prm).HasRows
                If found = m.Groups(1).Success Then Return New SqlDataReader
                Return Run(conn, text.Substring(close + 1), prm)
            End If

            m = Match(text, "CREATE\s+DATABASE\s+{N}\s+ON\s*\(\s*FILENAME\s*=\s*{L}\s*\).*FOR\s+ATTACH")
            If m.Success Then Return Attach(NameOf_(m.Groups(1).Value, prm), HostPath(LitOf(m.Groups(2).Value, prm)))
            m = Match(text, "BACKUP\s+DATABASE\s+{N}\s+TO\s+DISK\s*=\s*{L}(?:\s+WITH\s+INIT)?")
            If m.Success Then Return Backup(NameOf_(m.Groups(1).Value, prm), HostPath(LitOf(m.Groups(2).Value, prm)))
            m = Match(text, "RESTORE\s+DATABASE\s+{N}\s+FROM\s+DISK\s*=\s*{L}(\s+WITH\s+.*)?")
            If m.Success Then Return Restore(NameOf_(m.Groups(1).Value, prm), HostPath(LitOf(m.Groups(2).Value, prm)), m.Groups(3).Value, prm)
            m = Match(text, "DROP\s+DATABASE\s+{N}")
            If m.Success Then Return DropDatabase(NameOf_(m.Groups(1).Value, prm))
            m = Match(text, "(CREATE|ALTER|DROP)\s+LOGIN\s+{N}(?:\s+WITH\s+PASSWORD\s*=\s*{L}|\s+(ENABLE|DISABLE))?")
            If m.Success Then Return Login(m.Groups(1).Value.ToUpperInvariant(), NameOf_(m.Groups(2).Value, prm), m.Groups(3).Value, m.Groups(4).Value.ToUpperInvariant(), prm)
            m = Match(text, "(CREATE|DROP)\s+USER\s+{N}(?:\s+FOR\s+LOGIN\s+{N})?")
            If m.Success Then Return User(conn, m.Groups(1).Value.ToUpperInvariant(), NameOf_(m.Groups(2).Value, prm), NameOf_(m.Groups(3).Value, prm))
            m = Match(text, "EXEC(?:UTE)?\s+sp_addrolemember\s+{L}\s*,\s*{L}")
            If m.Success Then Return AddRoleMember(conn, LitOf(m.Groups(1).Value, prm), LitOf(m.Groups(2).Value, prm))

            If Regex.IsMatch(text, "\bSYS\s*\.\s*DATABASE_PRINCIPALS\b", RegexOptions.IgnoreCase) Then
                Principals(conn.Sqlite)
                ' The view offers only a name column here, while SQL Server's
                ' sys.database_principals has many more columns, such as type and principal_id;
                ' sys.databases and sys.server_principals below are cut down in the same way.
                text = Regex.Replace(text, "\bSYS\s*\.\s*DATABASE_PRINCIPALS\b", "(SELECT name FROM standin_users UNION ALL SELECT 'dbo' UNION ALL SELECT 'guest' UNION ALL SELECT 'public' UNION ALL SELECT 'db_owner')", RegexOptions.IgnoreCase)
            End If
            If Regex.IsMatch(text, "\bSYS\s*\.\s*(DATABASES|SERVER_PRINCIPALS)\b", RegexOptions.IgnoreCase) Then
                text = Regex.Replace(text, "\bSYS\s*\.\s*DATABASES\b", "(SELECT name FROM databases UNION ALL SELECT 'master' UNION ALL SELECT 'tempdb' UNION ALL SELECT 'model' UNION ALL SELECT 'msdb')", RegexOptions.IgnoreCase)
                text = Regex.Replace(text, "\bSYS\s*\.\s*SERVER_PRINCIPALS\b", "(SELECT name FROM logins UNION ALL SELECT 'sa')", RegexOptions.IgnoreCase)
                Using master = OpenMaster()
                    Return RunSqlite(master, text, prm)
                End Using
            End If
            Return RunSqlite(conn.Sqlite, text, prm)
        End Function

        Private Shared Function RunSqlite(c As SqliteConnection, text As String, prm As Dictionary(Of String, Object)) As SqlDataReader
            Dim result As New SqlDataReader
            For Each st In TSqlTranslator.Translate(c, text)
                Using cmd As New SqliteCommand(st.Sql, c)
                    For Each p In st.Params.Distinct(StringComparer.OrdinalIgnoreCase)
                        If Not prm.ContainsKey(p) Then Throw New SqlException("Must declare the scalar variable """ & p & """.")
                        Dim kind As String = ""
                        st.Targets.TryGetValue(p, kind)
                        cmd.Parameters.Add(New SqliteParameter(p, ToStored(prm(p), kind)))
                    Next
                    Using r = cmd.ExecuteReader()
                        If r.FieldCount > 0 AndAlso result.FieldCount = 0 Then
                            For i = 0 To r.FieldCount - 1
                                result.Names.Add(r.GetName(i))
                            Next
                            While r.Read()
                                Dim row(r.FieldCount - 1) As Object
                                For i = 0 To r.FieldCount - 1
                                    row(i) = FromStored(r, i)
                                Next
                                result.Rows.Add(row)
                            End While
                        End If
                        result.Affected += Math.Max(0, r.RecordsAffected)
                    End Using
                End Using
            Next
            Return result
        End Function

        Private Shared Function Attach(db As String, file As String) As SqlDataReader
            Using m = OpenMaster()
                If Scalar(m, "SELECT name FROM databases WHERE name=@p0", db) IsNot Nothing Then
                    Throw New SqlException("Database '" & db & "' already exists. Choose a different database name.")
                End If
                If Not IO.File.Exists(file) Then Throw New SqlException("Unable to open the physical file """ & file & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
                Exec(m, "INSERT INTO databases VALUES(@p0, @p1)", db, Path.GetFullPath(file))
            End Using
            Return New SqlDataReader
        End Function

        Private Shared Function Backup(db As String, file As String) As SqlDataReader
            Dim source = FileOf(db, "")
            If Not Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(file))) Then
                Throw New SqlException("Cannot open backup device '" & file & "'. Operating system error 3(The system cannot find the path specified.)." & vbCrLf & "BACKUP DATABASE is terminating abnormally.")
            End If
            ' The backup file is always overwritten here, while SQL Server appends to an existing
            ' backup set unless WITH INIT is given.
            IO.File.Copy(source, file, True)
            Return New SqlDataReader
        End Function

        ''' <summary>WITH MOVE 'Storage' TO path puts the data file there; 'Storage_log' has no counterpart.</summary>
        Private Shared Function Restore(db As String, file As String, options As String, prm As Dictionary(Of String, Object)) As SqlDataReader
            If Not IO.File.Exists(file) Then
                Throw New SqlException("Cannot open backup device '" & file & "'. Operating system error 2(The system cannot find the file specified.)." & vbCrLf & "RESTORE DATABASE is terminating abnormally.")
            End If
            Dim target As String = Nothing
            ' Only MOVE is read from the options, so NORECOVERY and other options have no effect,
            ' while SQL Server would, for example, leave the database restoring after NORECOVERY.
            For Each mv As Match In Regex.Matches(options, "MOVE\s+" & Lit & "\s+TO\s+" & Lit, RegexOptions.IgnoreCase)
                If Not LitOf(mv.Groups(1).Value, prm).EndsWith("_log", StringComparison.OrdinalIgnoreCase) Then target = HostPath(LitOf(mv.Groups(2).Value, prm))
            Next
            Using m = OpenMaster()
                Dim existing = Scalar(m, "SELECT file FROM databases WHERE name=@p0", db)
                If target Is Nothing Then target = If(existing IsNot Nothing, CStr(existing), Path.Combine(StandInDir(), db & ".mdf"))
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(target)))
                IO.File.Copy(file, target, True)
                IO.File.Delete(target & "-journal")
                Exec(m, "INSERT OR REPLACE INTO databases VALUES(@p0, @p1)", db, Path.GetFullPath(target))
            End Using
            Return New SqlDataReader
        End Function

        ''' <summary>Like SQL Server, dropping a database deletes its file.</summary>
        Private Shared Function DropDatabase(db As String) As SqlDataReader
            Using m = OpenMaster()
                Dim file = Scalar(m, "SELECT file FROM databases WHERE name=@p0", db)
                If file Is Nothing Then Throw New SqlException("Cannot drop the database '" & db & "', because it does not exist or you do not have permission.")
                ' A database with open connections is still dropped here, while SQL Server refuses
                ' to drop a database that is in use.
                Exec(m, "DELETE FROM databases WHERE name=@p0", db)
                IO.File.Delete(CStr(file))
            End Using
            Return New SqlDataReader
        End Function

        Private Shared Function Login(verb As String, name As String, password As String, state As String, prm As Dictionary(Of String, Object)) As SqlDataReader
            Using m = OpenMaster()
                Dim known = Scalar(m, "SELECT name FROM logins WHERE name=@p0", name) IsNot Nothing
                If verb = "CREATE" Then
                    If known Then Throw New SqlException("The server principal '" & name & "' already exists.")
                    ' The password is kept as given here, while SQL Server stores only a hash and,
                    ' by default, applies the password policy.
                    Exec(m, "INSERT INTO logins VALUES(@p0, @p1, 1)", name, LitOf(password, prm))
                ElseIf Not known Then
                    Throw New SqlException("Cannot " & verb.ToLowerInvariant() & " the login '" & name & "', because it does not exist or you do not have permission.")
                ElseIf verb = "DROP" Then
                    Exec(m, "DELETE FROM logins WHERE name=@p0", name)
                ElseIf state <> "" Then
                    Exec(m, "UPDATE logins SET enabled=@p1 WHERE name=@p0", name, If(state = "ENABLE", 1, 0))
                End If
            End Using
            Return New SqlDataReader
        End Function

        Private Shared Sub Principals(c As SqliteConnection)
            Exec(c, "CREATE TABLE IF NOT EXISTS standin_users(name TEXT COLLATE NOCASE PRIMARY KEY, login TEXT COLLATE NOCASE);" &
                    "CREATE TABLE IF NOT EXISTS standin_role_members(role TEXT COLLATE NOCASE, member TEXT COLLATE NOCASE, PRIMARY KEY(role, member))")
        End Sub

        Private Shared Function User(conn As SqlConnection, verb As String, name As String, login As String) As SqlDataReader
            Principals(conn.Sqlite)
            Dim known = Scalar(conn.Sqlite, "SELECT name FROM standin_users WHERE name=@p0", name) IsNot Nothing
            If verb = "CREATE" Then
                If known Then Throw New SqlException("User, group, or role '" & name & "' already exists in the current database.")
                Using m = OpenMaster()
                    ' When FOR LOGIN is left out, the login searched for has no name, so the
                    ' statement fails here, unlike SQL Server, which maps the user to the login of
                    ' the same name.
                    If Scalar(m, "SELECT name FROM logins WHERE name=@p0", login) Is Nothing Then Throw New SqlException("'" & login & "' is not a valid login or you do not have permission.")
                End Using
                Exec(conn.Sqlite, "INSERT INTO standin_users VALUES(@p0, @p1)", name, login)
            Else
                If Not known Then Throw New SqlException("Cannot drop the user '" & name & "', because it does not exist or you do not have permission.")
                Exec(conn.Sqlite, "DELETE FROM standin_users WHERE name=@p0; DELETE FROM standin_role_members WHERE member=@p0", name)
            End If
            Return New SqlDataReader
        End Function

        Private Shared Function AddRoleMember(conn As SqlConnection, role As String, member As String) As SqlDataReader
            Principals(conn.Sqlite)
            If Scalar(conn.Sqlite, "SELECT name FROM standin_users WHERE name=@p0", member) Is Nothing Then
                Throw New SqlException("User or role '" & member & "' does not exist in this database.")
            End If
            ' Any role name is accepted here, unlike SQL Server's sp_addrolemember, which fails
            ' when the role does not exist.
            Exec(conn.Sqlite, "INSERT OR IGNORE INTO standin_role_members VALUES(@p0, @p1)", role, member)
            Return New SqlDataReader
        End Function
    End Class

End Namespace
