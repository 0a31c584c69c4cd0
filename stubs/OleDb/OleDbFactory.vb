' Stand-in for the Windows-only OLE DB provider: the factory that SqlDataSource controls with
' ProviderName="SyroRex.OleDb" get (Web.config registers it), and its data adapter.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory()

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection()
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand()
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter()
        End Function
    End Class

    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
    End Class

End Namespace
