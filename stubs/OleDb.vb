' Stand-in for the Jet OLE DB provider, which exists only on Windows: the members of
' System.Data.OleDb that Form1 calls. The work goes to SQLite through Mono.Data.Sqlite, so the
' data file is an SQLite database; the password in the connection string is ignored.

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend Connection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim parts As New Common.DbConnectionStringBuilder
            parts.ConnectionString = connectionString
            ' Like Jet, Open fails on a missing file instead of creating one.
            Connection = New SqliteConnection("Data Source=" & CStr(parts("Data Source")) & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return Connection.State
            End Get
        End Property

        Public Sub Open()
            Connection.Open()
            ' SQLite reads the file at the first statement, so a file that is not a database fails here.
            Using check As New SqliteCommand("SELECT count(*) FROM sqlite_master", Connection)
                check.ExecuteScalar()
            End Using
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private m_Command As SqliteCommand
        Private m_Parameters As OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            m_Command = New SqliteCommand(cmdText, connection.Connection)
            m_Parameters = New OleDbParameterCollection(m_Command)
        End Sub

        Public ReadOnly Property Parameters() As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        Public Property CommandTimeout() As Integer
            Get
                Return m_Command.CommandTimeout
            End Get
            Set(ByVal Value As Integer)
                m_Command.CommandTimeout = Value
            End Set
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(m_Command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private m_Command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            m_Command = command
        End Sub

        ' "?" markers are bound by position, so the name is not passed on: SQLite would look a
        ' parameter named "?" up by name.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Dim parameter As New SqliteParameter
            parameter.Value = value
            m_Command.Parameters.Add(parameter)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private m_Reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            m_Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return m_Reader.Read()
        End Function

        Public Function GetString(ByVal ordinal As Integer) As String
            Return m_Reader.GetString(ordinal)
        End Function

        Public Sub Close()
            m_Reader.Close()
        End Sub
    End Class
End Namespace
