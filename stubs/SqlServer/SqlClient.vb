' Stands in for Microsoft SQL Server Express and its .NET client, System.Data.SqlClient (SqlConnection,
' SqlCommand, SqlParameterCollection, SqlParameter, SqlDataReader, SqlException): the members the two
' programs call. Each statement goes to a SQLite file through Mono.Data.Sqlite (see SqlServerEngine.vb).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection
        Friend DatabaseName As String = "master"
        Friend Pending As SqlTransaction

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Server/Data Source always mean this machine; Database/Initial Catalog pick the file.</summary>
        Public Sub Open()
            If Sqlite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            DatabaseName = SqlServerEngine.DatabaseOf(ConnectionString)
            Sqlite = SqlServerEngine.OpenFile(SqlServerEngine.FileOf(DatabaseName, ConnectionString))
        End Sub

        Public Sub Close()
            Pending = Nothing
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        Public Function CreateCommand() As SqlCommand
            Return New SqlCommand With {.Connection = Me}
        End Function

        Public Function BeginTransaction() As SqlTransaction
            If Pending IsNot Nothing Then Throw New InvalidOperationException("SqlConnection does not support parallel transactions.")
            Pending = New SqlTransaction(Me)
            Return Pending
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>No pool is kept: every Close releases the file at once.</summary>
        Public Shared Sub ClearAllPools()
        End Sub
    End Class

    Public Class SqlCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        ''' <summary>
        ''' Connection is Friend, so a command gets its connection only from CreateCommand;
        ''' SqlCommand's public Connection property cannot be set here.
        ''' </summary>
        Friend Connection As SqlConnection
        ''' <summary>A connection with a pending transaction runs only commands that carry it.</summary>
        Public Property Transaction As SqlTransaction
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New SqlParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Return SqlServerEngine.Execute(Me, False).RecordsAffected
        End Function

        Public Function ExecuteReader() As SqlDataReader
            Return SqlServerEngine.Execute(Me, True)
        End Function

        Public Function ExecuteScalar() As Object
            Dim rd = SqlServerEngine.Execute(Me, True)
            If rd.Read() AndAlso rd.FieldCount > 0 Then Return rd.GetValue(0)
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>BEGIN on the connection's SQLite file; Commit or Rollback ends it, and closing the connection rolls it back.</summary>
    Public Class SqlTransaction
        Private ReadOnly Connection As SqlConnection

        Friend Sub New(connection As SqlConnection)
            Me.Connection = connection
            SqlServerEngine.Exec(connection.Sqlite, "BEGIN")
        End Sub

        Public Sub Commit()
            [End]("COMMIT")
        End Sub

        Public Sub Rollback()
            [End]("ROLLBACK")
        End Sub

        Private Sub [End](statement As String)
            If Connection.Pending IsNot Me Then Throw New InvalidOperationException("This SqlTransaction has completed; it is no longer usable.")
            Connection.Pending = Nothing
            SqlServerEngine.Exec(Connection.Sqlite, statement)
        End Sub
    End Class

    Public Class SqlParameter
        Friend ParameterName As String
        Public Property Value As Object
    End Class

    Public Class SqlParameterCollection
        Friend ReadOnly Items As New List(Of SqlParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As SqlParameter
            Dim p As New SqlParameter With {.ParameterName = parameterName, .Value = value}
            Items.Add(p)
            Return p
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Default Public ReadOnly Property Item(parameterName As String) As SqlParameter
            Get
                Dim p = Items.Find(Function(x) String.Equals(x.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
                If p Is Nothing Then Throw New IndexOutOfRangeException("An SqlParameter with ParameterName '" & parameterName & "' is not contained by this SqlParameterCollection.")
                Return p
            End Get
        End Property
    End Class

    ''' <summary>Holds the rows of the result as read; the file is not kept busy while the code reads. A
    ''' DbDataReader, so that DataTable.Load can read it.</summary>
    Public Class SqlDataReader
        Inherits Data.Common.DbDataReader

        Friend Names As New List(Of String)
        Friend Rows As New List(Of Object())
        Friend Affected As Integer
        Private Position As Integer = -1
        Private Closed As Boolean

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Position += 1
            Return Position < Rows.Count
        End Function

        Default Public Overrides ReadOnly Property Item(i As Integer) As Object
            Get
                If Position < 0 OrElse Position >= Rows.Count Then Throw New InvalidOperationException("Invalid attempt to read when no data is present.")
                Return Rows(Position)(i)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return Item(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Sub Close()
            ' Only a flag is set, so Read and the getters still work after Close, where
            ' SqlDataReader throws.
            Closed = True
        End Sub

        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Overrides Function GetName(i As Integer) As String
            Return Names(i)
        End Function

        ''' <summary>The type of the column's first value that is not NULL.</summary>
        Public Overrides Function GetFieldType(i As Integer) As Type
            For Each r In Rows
                If r(i) IsNot Nothing AndAlso Not TypeOf r(i) Is DBNull Then Return r(i).GetType()
            Next
            ' A column that is NULL in every row, or a result with no rows, is typed String, where
            ' SQL Server reports the column's declared type.
            Return GetType(String)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As New DataTable("SchemaTable")
            t.Columns.Add("ColumnName", GetType(String))
            t.Columns.Add("ColumnOrdinal", GetType(Integer))
            t.Columns.Add("ColumnSize", GetType(Integer))
            t.Columns.Add("DataType", GetType(Type))
            t.Columns.Add("AllowDBNull", GetType(Boolean))
            t.Columns.Add("IsKey", GetType(Boolean))
            t.Columns.Add("IsUnique", GetType(Boolean))
            t.Columns.Add("IsAutoIncrement", GetType(Boolean))
            t.Columns.Add("IsReadOnly", GetType(Boolean))
            t.Columns.Add("BaseTableName", GetType(String))
            t.Columns.Add("BaseColumnName", GetType(String))
            For i = 0 To Names.Count - 1
                ' Sizes are -1, and every column allows NULL and is neither key, unique, identity
                ' nor read-only, whatever the table declares; the base table name is DBNull.
                t.Rows.Add(Names(i), i, -1, GetFieldType(i), True, False, False, False, False, DBNull.Value, Names(i))
            Next
            Return t
        End Function

        Public Overrides Function GetValue(i As Integer) As Object
            Return Item(i)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            ' Position is not checked, so before the first Read or after the last row this fails
            ' with an argument error instead of InvalidOperationException.
            Array.Copy(Rows(Position), values, n)
            Return n
        End Function

        Public Overrides Function IsDBNull(i As Integer) As Boolean
            Return Item(i) Is Nothing OrElse TypeOf Item(i) Is DBNull
        End Function

        Public Overrides Function NextResult() As Boolean
            ' Always False, so no further result set is offered, where SqlDataReader moves on to a
            ' batch's next SELECT.
            Return False
        End Function

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return Closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return Affected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New Data.Common.DbEnumerator(Me)
        End Function

        Public Overrides Function GetDataTypeName(i As Integer) As String
            Return GetFieldType(i).Name
        End Function

        Public Overrides Function GetBoolean(i As Integer) As Boolean
            Return Convert.ToBoolean(Item(i))
        End Function

        Public Overrides Function GetByte(i As Integer) As Byte
            Return Convert.ToByte(Item(i))
        End Function

        Public Overrides Function GetBytes(i As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim data = CType(Item(i), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(i As Integer) As Char
            Return Convert.ToChar(Item(i))
        End Function

        Public Overrides Function GetChars(i As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim data = Convert.ToString(Item(i)).ToCharArray()
            If buffer Is Nothing Then Return data.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(i As Integer) As Date
            Return Convert.ToDateTime(Item(i))
        End Function

        Public Overrides Function GetDecimal(i As Integer) As Decimal
            Return Convert.ToDecimal(Item(i))
        End Function

        Public Overrides Function GetDouble(i As Integer) As Double
            Return Convert.ToDouble(Item(i))
        End Function

        Public Overrides Function GetFloat(i As Integer) As Single
            Return Convert.ToSingle(Item(i))
        End Function

        Public Overrides Function GetGuid(i As Integer) As Guid
            ' The value is parsed as text, where SqlDataReader needs a uniqueidentifier column.
            Return New Guid(Convert.ToString(Item(i)))
        End Function

        Public Overrides Function GetInt16(i As Integer) As Short
            Return Convert.ToInt16(Item(i))
        End Function

        Public Overrides Function GetInt32(i As Integer) As Integer
            Return Convert.ToInt32(Item(i))
        End Function

        Public Overrides Function GetInt64(i As Integer) As Long
            Return Convert.ToInt64(Item(i))
        End Function

        Public Overrides Function GetString(i As Integer) As String
            Return Convert.ToString(Item(i))
        End Function
    End Class

    Public Class SqlException
        Inherits Data.Common.DbException

        Friend Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
