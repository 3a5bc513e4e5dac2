' Stand-in for Access/Jet through System.Data.OleDb, which Mono does not implement (its
' OleDbConnection throws and then crashes the server). These classes take the place of
' System.Data's for the site's code and hand each call on to SQLite through Mono.Data.Sqlite.
' Only the members the site calls are here.
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Friend ReadOnly Inner As DbConnection
        ' SQLite keeps the file open while a command holds prepared statements, so Close disposes
        ' the commands made on this connection, as OleDb frees them when its connection closes.
        Friend ReadOnly Commands As New List(Of DbCommand)

        Public Sub New(ByVal connectionString As String)
            Inner = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            Inner.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            For Each command As DbCommand In Commands
                command.Dispose()
            Next
            Commands.Clear()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Inner As DbCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Inner = connection.Inner.CreateCommand()
            connection.Commands.Add(Inner)
            ' Jet's "SELECT TOP n ..." is SQLite's "SELECT ... LIMIT n".
            Inner.CommandText = Regex.Replace(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1",
                                              RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Parameters = New OleDbParameterCollection(Inner)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Inner.ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Command As DbCommand

        Friend Sub New(ByVal command As DbCommand)
            Me.Command = command
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As DbParameter
            Dim parameter As DbParameter = Command.CreateParameter()
            parameter.ParameterName = parameterName
            parameter.Value = value
            Command.Parameters.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly Inner As DbDataReader

        Friend Sub New(ByVal reader As DbDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Inner(name)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

End Namespace
