' Stand-in for the Oracle server of 002 and 003: the connection, command and parameter work that
' their OleDb and OracleClient faces share, handed on to SQLite through Mono.Data.Sqlite. Every
' connection opens the SQLite file named by the environment variable SCOTT_DB, and creates it from
' scott.sql beside the program when it is missing; the host in the connection string is never called.
' As on the server, foreign keys are enforced.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.SqliteStandIn

    Public MustInherit Class StandInConnection
        Inherits DbConnection

        Friend ReadOnly Sqlite As New SqliteConnection()

        Public Overrides Property ConnectionString As String

        Public Overrides Sub Open()
            Dim fileName As String = Environment.GetEnvironmentVariable("SCOTT_DB")
            Dim create As Boolean = Not File.Exists(fileName)
            Sqlite.ConnectionString = "Data Source=" & fileName
            Sqlite.Open()
            Using command As New SqliteCommand("PRAGMA foreign_keys = ON", Sqlite)
                command.ExecuteNonQuery()
            End Using
            If create Then
                Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "scott.sql")
                Using command As New SqliteCommand(File.ReadAllText(script), Sqlite)
                    command.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Overrides Sub Close()
            Sqlite.Close()
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Sqlite.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Sqlite.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Sqlite.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' Transactions cannot be begun in this stub, unlike OleDb and OracleClient connections,
        ''' which return a transaction object.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        ''' <summary>
        ''' CreateCommand throws here, whereas the real connections return a new command bound to
        ''' them.
        ''' </summary>
        Protected Overrides Function CreateDbCommand() As DbCommand
            Throw New NotSupportedException()
        End Function
    End Class

    Public MustInherit Class StandInCommand
        Inherits DbCommand

        Private ReadOnly Sqlite As New SqliteCommand()
        Private connection As StandInConnection

        Public Overrides Property CommandText As String
            Get
                Return Sqlite.CommandText
            End Get
            Set(value As String)
                Sqlite.CommandText = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return connection
            End Get
            Set(value As DbConnection)
                connection = CType(value, StandInConnection)
                Sqlite.Connection = connection.Sqlite
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Sqlite.Parameters
            End Get
        End Property

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Sqlite.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Sqlite.ExecuteScalar()
        End Function

        ''' <summary>
        ''' Timeout and command type are only stored and never reach SQLite, so a stored-procedure
        ''' command type has no effect, unlike the real commands, which honor both.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction

        Public Overrides Sub Cancel()
            Sqlite.Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here, while the real commands prepare the statement on the server.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' CreateParameter throws here, whereas the real commands return a new parameter.
        ''' </summary>
        Protected Overrides Function CreateDbParameter() As DbParameter
            Throw New NotSupportedException()
        End Function
    End Class

    ''' <summary>
    ''' A designer-made parameter: it becomes the SqliteParameter that the command binds, so that
    ''' DbDataAdapter sets its value from the row by its source column and version.
    ''' </summary>
    Public MustInherit Class StandInParameter

        Private ReadOnly Sqlite As SqliteParameter

        Protected Sub New(name As String, type As DbType, size As Integer, sourceColumn As String)
            Sqlite = New SqliteParameter(name, type, size, sourceColumn)
        End Sub

        Protected Sub New(name As String, type As DbType, size As Integer, direction As ParameterDirection, isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, value As Object)
            Sqlite = New SqliteParameter(name, type, size, direction, isNullable, precision, scale, sourceColumn, sourceVersion, value)
        End Sub

        Public Shared Widening Operator CType(parameter As StandInParameter) As SqliteParameter
            Return parameter.Sqlite
        End Operator
    End Class

End Namespace
