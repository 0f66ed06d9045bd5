' Stand-in for SQL Server Compact (System.Data.SqlServerCe): the connection hands on to an SQLite file
' through Mono.Data.Sqlite. Only the members that ZENROVIA calls.
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum DbSeekOptions
        FirstEqual
    End Enum

    Public Enum DbRangeOptions
        Match
    End Enum

    <Flags()> Public Enum ResultSetOptions
        Updatable = 1
        Scrollable = 2
        Insensitive = 8
    End Enum

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            Inner.Open()
            ' SQL Server Compact compares text without regard to case, like the schema's NOCASE.
            Using cmd As New SqliteCommand("PRAGMA case_sensitive_like = OFF", Inner)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand(String.Empty, Me)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    ''' <summary>Creates the database file; SQLite makes it on the first open.</summary>
    Public Class SqlCeEngine
        Private ReadOnly connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public Sub CreateDatabase()
            Using conn As New SqliteConnection(connectionString)
                conn.Open()
            End Using
        End Sub
    End Class

End Namespace
