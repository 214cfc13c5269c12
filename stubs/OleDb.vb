' Stand-in for the Jet/Access engine behind System.Data.OleDb, which Mono does not implement. Each
' "Access" file (the Data Source of the connection string) is kept as a plain SQLite file; only the
' members the program calls are here. Jet passwords and extended properties are ignored.
Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""
        Friend Lite As SQLite.SQLiteConnection

        Public Sub Open()
            Dim quelle As String = ""
            For Each teil As String In ConnectionString.Split(";"c)
                Dim kv() As String = teil.Split(New Char() {"="c}, 2)
                If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then quelle = kv(1).Trim().Trim("'"c, """"c)
            Next
            Lite = New SQLite.SQLiteConnection("Data Source=" & quelle)
            Lite.Open()
        End Sub

        Public Sub Close()
            If Lite IsNot Nothing Then Lite.Close() : Lite = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Liste As New List(Of KeyValuePair(Of String, Object))

        Public Sub Clear()
            Liste.Clear()
        End Sub

        Public Sub AddWithValue(name As String, value As Object)
            Liste.Add(New KeyValuePair(Of String, Object)(name, value))
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(text As String, conn As OleDbConnection)
            CommandText = text : Connection = conn
        End Sub

        ' Named parameters (@x) bind by name, "?" ones by their position.
        Friend Function Lite() As SQLite.SQLiteCommand
            Dim c As SQLite.SQLiteCommand = Connection.Lite.CreateCommand()
            c.CommandText = CommandText
            For Each p In Parameters.Liste
                ' OleDb itself ignores parameter names and binds every parameter by its order;
                ' here @-names bind by name, so their order in the collection does not matter.
                If p.Key.StartsWith("@") Then
                    c.Parameters.AddWithValue(p.Key, p.Value)
                Else
                    c.Parameters.Add(New SQLite.SQLiteParameter() With {.Value = p.Value})
                End If
            Next
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            ' Connection.Lite is set only by Open, so a command on a closed connection fails here
            ' with a null reference, where OleDb throws InvalidOperationException. Fill below
            ' likewise needs an open connection, while DbDataAdapter.Fill opens and closes a
            ' closed one itself.
            Return Lite().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Lite().ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly R As SQLite.SQLiteDataReader

        Friend Sub New(reader As SQLite.SQLiteDataReader)
            R = reader
        End Sub

        Public Function Read() As Boolean
            Return R.Read()
        End Function

        Public ReadOnly Property FieldCount As Integer
            Get
                Return R.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return R(name)
            End Get
        End Property

        Public Sub Close()
            R.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Befehl As OleDbCommand

        Public Sub New(sql As String, conn As OleDbConnection)
            Befehl = New OleDbCommand(sql, conn)
        End Sub

        Public Function Fill(ds As DataSet, table As String) As Integer
            Return New SQLite.SQLiteDataAdapter(Befehl.Lite()).Fill(ds, table)
        End Function
    End Class
End Namespace
