' Stand-in for the Windows-only OLE DB provider: a command that keeps OLE DB's rules and runs on
' Mono.Data.Sqlite. Parameters bind by position (their names are ignored, extra ones too), and
' Access's "SELECT TOP n ..." runs as SQLite's "... LIMIT n".
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        ' Holds the parameters as the caller adds them; a fresh SQLite command is built per run.
        Private ReadOnly Holder As New SqliteCommand()
        Private _connection As OleDbConnection
        Private _transaction As DbTransaction

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As DbTransaction)
                _transaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return Holder.Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Holder.Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        ' Rewrites every placeholder (?, @name) outside quoted text as ?, and binds the first
        ' parameters to them in the order they were added.
        Private Function ToSqlite() As SqliteCommand
            Dim count As Integer = 0
            Dim sql As String = Regex.Replace(CommandText, "'[^']*'|@\w+|\?",
                Function(m As Match)
                    If m.Value.StartsWith("'") Then Return m.Value
                    count += 1
                    Return "?"
                End Function)
            sql = Regex.Replace(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*?);?\s*$", "SELECT $2 LIMIT $1",
                                RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim command As New SqliteCommand(sql, _connection.Inner)
            For i As Integer = 0 To Math.Min(count, Holder.Parameters.Count) - 1
                command.Parameters.Add(New SqliteParameter() With {.Value = Holder.Parameters(i).Value})
            Next
            Return command
        End Function

        ' Each SQLite command is disposed after its run (a reader's, when the reader closes), so that
        ' closing the connection releases the database file as OLE DB's Close does.
        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ExecuteDbDataReader(CommandBehavior.Default))
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteReader(behavior)
            End Using
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using command As SqliteCommand = ToSqlite()
                Return command.ExecuteScalar()
            End Using
        End Function
    End Class

End Namespace
