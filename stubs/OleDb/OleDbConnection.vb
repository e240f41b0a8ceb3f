' Stand-in for System.Data.OleDb.OleDbConnection (Jet 4.0), which Mono does not implement: it opens
' the file named by Data Source (relative to the current directory) with SQLite through
' Mono.Data.Sqlite, and builds a missing file from SpeedReadData.sql beside the program. Provider
' and password are ignored.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Friend m_Conn As SqliteConnection
        Public ReadOnly ConnectionString As String

        Public Sub New(ByVal connstring As String)
            ConnectionString = connstring
        End Sub

        Public ReadOnly Property State() As ConnectionState
            Get
                Return If(m_Conn Is Nothing, ConnectionState.Closed, m_Conn.State)
            End Get
        End Property

        Public Sub Open()
            Dim tmpFile As String = Path.GetFullPath(Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value)
            Dim tmpNew As Boolean = Not File.Exists(tmpFile)
            ' Default Timeout is how long a command waits for another connection's lock.
            m_Conn = New SqliteConnection("Data Source=" & tmpFile & ";Default Timeout=10")
            m_Conn.Open()
            If tmpNew Then
                Dim tmpCmd As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SpeedReadData.sql")), m_Conn)
                tmpCmd.ExecuteNonQuery()
                tmpCmd.Dispose()
            End If
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(m_Conn.BeginTransaction())
        End Function

        Public Sub Close()
            If m_Conn IsNot Nothing Then m_Conn.Dispose()
            m_Conn = Nothing
        End Sub

        Public Sub Dispose()
            Close()
        End Sub
    End Class
End Namespace
