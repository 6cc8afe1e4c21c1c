' Stand-in for the Jet OLE DB engine (Provider=Microsoft.Jet.OLEDB.4.0), which only Windows has and
' Mono's System.Data.OleDb cannot reach. These types take the place of System.Data.OleDb's and
' hand on to SQLite (Mono.Data.Sqlite) on the file that "Data Source=" names. As under Jet, "?"
' placeholders bind by position and the parameter names are ignored.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim file As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then file = pair(1).Trim()
            Next
            ' Jet refuses a file that is not there; SQLite would make an empty one.
            Inner = New SqliteConnection("Data Source=" & file.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New Collections.Generic.List(Of Object)

        ''' <summary>
        ''' Unlike System.Data.OleDb, whose AddWithValue returns the OleDbParameter it adds, this
        ''' stub returns nothing and keeps only the value.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Private Function Prepare() As SqliteCommand
            Dim cmd As New SqliteCommand(CommandText, Connection.Inner)
            For Each value As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Prepare().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepare().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return Prepare().ExecuteScalar()
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly m_reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            m_reader = reader
        End Sub

        Public Function Read() As Boolean
            Return m_reader.Read()
        End Function

        Public Sub Close()
            m_reader.Close()
        End Sub

        Public Function GetOrdinal(ByVal name As String) As Integer
            Return m_reader.GetOrdinal(name)
        End Function

        ''' <summary>
        ''' The public OleDbDataReader also has an indexer that takes a column name; this stub reads
        ''' only by ordinal, so a name must first go through GetOrdinal.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return m_reader(ordinal)
            End Get
        End Property
    End Class

End Namespace
