' Stands in for Microsoft SQL Server Express and its .NET client, System.Data.SqlClient (SqlConnection,
' SqlCommand, SqlParameterCollection, SqlParameter, SqlDataReader, SqlException): the members the two
' programs call. Each statement goes to a SQLite file through Mono.Data.Sqlite (see SqlServerEngine.vb).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Public Class SqlConnection

        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection
        Friend DatabaseName As String = "master"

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
            If Sqlite IsNot Nothing Then
                Sqlite.Close()
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        Public Function CreateCommand() As SqlCommand
            Return New SqlCommand With {.Connection = Me}
        End Function

        ''' <summary>No pool is kept: every Close releases the file at once.</summary>
        Public Shared Sub ClearAllPools()
        End Sub
    End Class

    Public Class SqlCommand

        Public Property CommandText As String = ""
        Friend Connection As SqlConnection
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
            If rd.Read() AndAlso rd.FieldCount > 0 Then Return rd.ValueAt(0)
            Return Nothing
        End Function

        Public Sub Dispose()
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

    ''' <summary>Holds the rows of the result as read; the file is not kept busy while the code reads.</summary>
    Public Class SqlDataReader

        Friend Names As New List(Of String)
        Friend Rows As New List(Of Object())
        Friend RecordsAffected As Integer
        Private Position As Integer = -1

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Rows.Count > 0
            End Get
        End Property

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return Names.Count
            End Get
        End Property

        Public Function Read() As Boolean
            Position += 1
            Return Position < Rows.Count
        End Function

        Friend Function ValueAt(i As Integer) As Object
            If Position < 0 OrElse Position >= Rows.Count Then Throw New InvalidOperationException("Invalid attempt to read when no data is present.")
            Return Rows(Position)(i)
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim i = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return ValueAt(i)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class SqlException
        Inherits Data.Common.DbException

        Friend Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
