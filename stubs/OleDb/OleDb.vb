' Stand-in for System.Data.OleDb with the Jet provider, which is a Windows DLL and which Mono does not
' implement. The file that "data source=" names, with "\" read as "/", is a SQLite database, reached
' through Mono.Data.Sqlite; "?" marks bind by position, as in OLE DB. Only the members that Form7
' calls are here.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Connection = New SqliteConnection("Data Source=" & Replace(builder("data source"), "\", "/"))
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        ReadOnly sql As String
        ReadOnly connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.sql = sql
            Me.connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As New SqliteCommand(sql, connection.Connection)
            For Each value In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    ' OLE DB ignores parameter names: the values bind to the "?" marks in the order they are added.
    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return reader(index)
            End Get
        End Property
    End Class
End Namespace
