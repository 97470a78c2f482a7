' Stand-in for OleDb and the Access database engine, which Mono lacks: hands the calls to SQLite.
Imports Mono.Data.Sqlite

Namespace OleDb
    Public Class OleDbConnection
        Friend ReadOnly connection As SqliteConnection

        Public Sub New(connectionString As String)
            connection = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            connection.Open()
        End Sub
    End Class

    Public Class OleDbCommand
        Public ReadOnly Parameters As SqliteParameterCollection
        Private ReadOnly command As SqliteCommand

        Public Sub New(sql As String, connection As OleDbConnection)
            command = New SqliteCommand(sql, connection.connection)
            Parameters = command.Parameters
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        ''' <summary>
        ''' Only positional indexing exists here, unlike OleDbDataReader, which also accepts a
        ''' column name.
        ''' </summary>
        Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return reader(index)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class
End Namespace
