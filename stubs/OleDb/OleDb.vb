' Stand-in for the Access database engine behind System.Data.OleDb: Mono has no OLE DB, so these
' classes hand every call on to SQLite through Mono.Data.Sqlite. SMSTemplate.mdb is a SQLite file.
' Compiled into the add-in, where these names take the place of System.Data's.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As New SqliteConnection()

        ''' <summary>Only Data Source is used; the provider and password parts are accepted and not needed.</summary>
        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return Connection.State
            End Get
        End Property

        Public Sub Open()
            Dim parts As New DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}
            Connection.ConnectionString = "Data Source=" & parts("Data Source") & ";Version=3"
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly command As SqliteCommand

        Public Sub New(sql As String, connection As OleDbConnection)
            command = New SqliteCommand(sql, connection.Connection)
        End Sub

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return command.Parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return command.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(command.ExecuteReader())
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As DbDataReader

        Friend Sub New(reader As DbDataReader)
            Me.reader = reader
        End Sub

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Public ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Function GetString(ordinal As Integer) As String
            Return reader.GetString(ordinal)
        End Function

        Public Function GetOrdinal(name As String) As Integer
            Return reader.GetOrdinal(name)
        End Function

        Public Function IsDBNull(ordinal As Integer) As Boolean
            Return reader.IsDBNull(ordinal)
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
