' Stand-in for the Windows-only OLE DB provider: the reader that OleDbCommand.ExecuteReader hands
' out, over a Mono.Data.Sqlite reader. It enumerates as records, so a GridView binds to it.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader
        Implements IEnumerable

        Private ReadOnly Inner As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            Inner = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Inner.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Inner.GetValue(ordinal)
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New DbEnumerator(Inner)
        End Function
    End Class

End Namespace
