' Stand-in for System.Data.OleDb, which Mono does not implement, over an Access engine that is not
' to be had here. It is compiled into the site's own assembly, where its types win over the
' framework's, and hands on to SQLite through Mono.Data.Sqlite. Only the members the site calls.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly inner As SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            ' Jet's "SELECT TOP n ..." is SQLite's "SELECT ... LIMIT n".
            commandText = Regex.Replace(commandText, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1",
                                        RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            inner = New SqliteCommand(commandText, connection.Inner)
        End Sub

        Public Property CommandType As CommandType
            Get
                Return inner.CommandType
            End Get
            Set(ByVal value As CommandType)
                inner.CommandType = value
            End Set
        End Property

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return inner.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(inner.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return inner.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            inner = reader
        End Sub

        Public Function HasRows() As Boolean
            Return inner.HasRows
        End Function

        Public Function Read() As Boolean
            Return inner.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return inner(name)
            End Get
        End Property

        Public Sub Close()
            inner.Close()
        End Sub
    End Class

End Namespace
