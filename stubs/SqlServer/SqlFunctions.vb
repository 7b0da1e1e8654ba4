' Stands in for SQL Server's built-in functions that SQLite lacks (string +, LEFT, RIGHT, LEN, GETDATE,
' YEAR/MONTH/DAY, DATEADD, DATEDIFF, DATEPART, ISNUMERIC, CONVERT/CAST to a date), registered into
' Mono.Data.Sqlite under the names that TSqlTranslator.vb writes in their place.
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Friend NotInheritable Class SqlFunctions
        Private Shared Registered As Boolean

        Friend Shared Sub Register()
            SyncLock GetType(SqlFunctions)
                If Registered Then Return
                Registered = True
                For Each t In {GetType(TsqlPlus), GetType(TsqlLeft), GetType(TsqlRight), GetType(TsqlLen), GetType(TsqlGetDate),
                               GetType(TsqlYear), GetType(TsqlMonth), GetType(TsqlDay), GetType(TsqlDateAdd), GetType(TsqlDateDiff),
                               GetType(TsqlDatePart), GetType(TsqlIsNumeric), GetType(TsqlDate), GetType(TsqlDateTime)}
                    SqliteFunction.RegisterFunction(t)
                Next
            End SyncLock
        End Sub

        Friend Shared Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Friend Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal
        End Function

        Friend Shared Function Text(v As Object) As String
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf v Is Byte() Then Return Global.System.Text.Encoding.UTF8.GetString(CType(v, Byte()))
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A value SQL Server would take as a date: stored ISO text or text in the current culture.</summary>
        Friend Shared Function ToDate(v As Object, ByRef d As Date) As Boolean
            If IsNull(v) Then Return False
            If TypeOf v Is Date Then d = CDate(v) : Return True
            Dim s = Text(v)
            If Date.TryParseExact(s, {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss"},
                                  CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return True
            Return SqlServerEngine.ParseDateText(s, d, True)
        End Function

        ''' <summary>
        ''' Fractional seconds are dropped here, unlike SQL Server's datetime, which keeps
        ''' milliseconds.
        ''' </summary>
        Friend Shared Function Iso(d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Part(name As Object) As String
            Select Case Text(name).ToLowerInvariant()
                Case "year", "yy", "yyyy" : Return "y"
                Case "quarter", "qq", "q" : Return "q"
                Case "month", "mm", "m" : Return "m"
                Case "dayofyear", "dy", "y" : Return "dy"
                Case "day", "dd", "d" : Return "d"
                Case "week", "wk", "ww" : Return "wk"
                Case "weekday", "dw", "w" : Return "dw"
                Case "hour", "hh" : Return "h"
                Case "minute", "mi", "n" : Return "n"
                Case "second", "ss", "s" : Return "s"
                ' Parts such as millisecond or iso_week are rejected here, though SQL Server's
                ' DATEPART accepts them.
                Case Else : Throw New ArgumentException("'" & Text(name) & "' is not a recognized datepart option.")
            End Select
        End Function

        Friend Shared Function DatePartOf(p As String, d As Date) As Integer
            Select Case p
                Case "y" : Return d.Year
                Case "q" : Return (d.Month - 1) \ 3 + 1
                Case "m" : Return d.Month
                Case "dy" : Return d.DayOfYear
                Case "d" : Return d.Day
                Case "wk" : Return (d.DayOfYear + CInt(New Date(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
                ' Weeks and weekdays always start on Sunday here, unlike SQL Server, where both
                ' follow SET DATEFIRST.
                Case "dw" : Return CInt(d.DayOfWeek) + 1
                Case "h" : Return d.Hour
                Case "n" : Return d.Minute
                Case Else : Return d.Second
            End Select
        End Function

        <SqliteFunction(Name:="tsql_plus", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlPlus
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim a = args(0), b = args(1)
                If IsNull(a) OrElse IsNull(b) Then Return DBNull.Value
                If IsNumber(a) AndAlso IsNumber(b) Then
                    If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
                    Return CDbl(a) + CDbl(b)
                End If
                ' Text meets a number: SQL Server turns the text into the number.
                Dim x As Double
                If IsNumber(a) AndAlso Double.TryParse(Text(b), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Return CDbl(a) + x
                If IsNumber(b) AndAlso Double.TryParse(Text(a), NumberStyles.Float, CultureInfo.InvariantCulture, x) Then Return x + CDbl(b)
                ' Text that cannot be read as a number is joined to the number here, unlike SQL
                ' Server, which raises a conversion error.
                Return Text(a) & Text(b)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlLeft
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
                ' A negative length is clamped to zero here and gives an empty string, unlike SQL
                ' Server's LEFT, which raises an invalid length error; RIGHT does the same below.
                Dim s = Text(args(0)), n = Math.Max(0, CInt(args(1)))
                Return If(n >= s.Length, s, s.Substring(0, n))
            End Function
        End Class

        <SqliteFunction(Name:="tsql_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlRight
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsNull(args(0)) OrElse IsNull(args(1)) Then Return DBNull.Value
                Dim s = Text(args(0)), n = Math.Max(0, CInt(args(1)))
                Return If(n >= s.Length, s, s.Substring(s.Length - n))
            End Function
        End Class

        <SqliteFunction(Name:="tsql_len", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlLen
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsNull(args(0)) Then Return DBNull.Value
                Return CLng(Text(args(0)).TrimEnd(" "c).Length)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlGetDate
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                ' This gives local time as text without milliseconds, unlike SQL Server's GETDATE,
                ' which returns a datetime with them.
                Return Iso(Date.Now)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_year", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlYear
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                ' A value that cannot be read as a date, such as a number or bad text, gives NULL
                ' here, unlike SQL Server, which converts numbers to dates and raises an error on
                ' bad text; MONTH, DAY, DATEPART, DATEADD and DATEDIFF do the same.
                If Not ToDate(args(0), d) Then Return DBNull.Value
                Return CLng(d.Year)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_month", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlMonth
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If Not ToDate(args(0), d) Then Return DBNull.Value
                Return CLng(d.Month)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_day", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDay
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If Not ToDate(args(0), d) Then Return DBNull.Value
                Return CLng(d.Day)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDatePart
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If Not ToDate(args(1), d) Then Return DBNull.Value
                Return CLng(DatePartOf(Part(args(0)), d))
            End Function
        End Class

        <SqliteFunction(Name:="tsql_dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDateAdd
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If IsNull(args(1)) OrElse Not ToDate(args(2), d) Then Return DBNull.Value
                Dim n = CInt(Fix(CDbl(args(1))))
                Select Case Part(args(0))
                    Case "y" : d = d.AddYears(n)
                    Case "q" : d = d.AddMonths(3 * n)
                    Case "m" : d = d.AddMonths(n)
                    Case "wk" : d = d.AddDays(7 * n)
                    Case "h" : d = d.AddHours(n)
                    Case "n" : d = d.AddMinutes(n)
                    Case "s" : d = d.AddSeconds(n)
                    Case Else : d = d.AddDays(n)
                End Select
                Return Iso(d)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDateDiff
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim a, b As Date
                If Not ToDate(args(1), a) OrElse Not ToDate(args(2), b) Then Return DBNull.Value
                ' SQL Server counts the boundaries crossed, not whole spans.
                Select Case Part(args(0))
                    Case "y" : Return CLng(b.Year - a.Year)
                    Case "q" : Return CLng((b.Year * 4 + (b.Month - 1) \ 3) - (a.Year * 4 + (a.Month - 1) \ 3))
                    Case "m" : Return CLng((b.Year * 12 + b.Month) - (a.Year * 12 + a.Month))
                    Case "wk" : Return CLng((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays / 7)
                    Case "h" : Return CLng((b.Date.AddHours(b.Hour) - a.Date.AddHours(a.Hour)).TotalHours)
                    Case "n" : Return CLng((New Date(b.Year, b.Month, b.Day, b.Hour, b.Minute, 0) - New Date(a.Year, a.Month, a.Day, a.Hour, a.Minute, 0)).TotalMinutes)
                    Case "s" : Return CLng((New Date(b.Year, b.Month, b.Day, b.Hour, b.Minute, b.Second) - New Date(a.Year, a.Month, a.Day, a.Hour, a.Minute, a.Second)).TotalSeconds)
                    Case Else : Return CLng((b.Date - a.Date).TotalDays)
                End Select
            End Function
        End Class

        <SqliteFunction(Name:="tsql_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlIsNumeric
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsNull(args(0)) Then Return 0L
                If IsNumber(args(0)) Then Return 1L
                Dim x As Double
                ' Currency signs on their own, such as '$', give 0 here, unlike SQL Server's
                ' ISNUMERIC, which returns 1 for them.
                Return If(Double.TryParse(Text(args(0)).Trim(), NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, x), 1L, 0L)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_date", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDate
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If IsNull(args(0)) Then Return DBNull.Value
                If Not ToDate(args(0), d) Then Throw New FormatException("Conversion failed when converting date and/or time from character string.")
                Return Iso(d.Date)
            End Function
        End Class

        <SqliteFunction(Name:="tsql_datetime", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Friend Class TsqlDateTime
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                Dim d As Date
                If IsNull(args(0)) Then Return DBNull.Value
                If Not ToDate(args(0), d) Then Throw New FormatException("Conversion failed when converting date and/or time from character string.")
                Return Iso(d)
            End Function
        End Class
    End Class

End Namespace
