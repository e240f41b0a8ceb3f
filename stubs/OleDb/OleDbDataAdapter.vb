' Stand-in for System.Data.OleDb.OleDbDataAdapter: fills from SQLite through the select command.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>
        ''' Returns no row count, unlike OleDbDataAdapter.Fill.
        ''' </summary>
        Public Sub Fill(ByVal ds As DataSet)
            Using tmpCmd As SqliteCommand = SelectCommand.ToSqlite(), tmpDa As New SqliteDataAdapter(tmpCmd)
                tmpDa.Fill(ds)
            End Using
        End Sub

        Public Sub Fill(ByVal dt As DataTable)
            Using tmpCmd As SqliteCommand = SelectCommand.ToSqlite(), tmpDa As New SqliteDataAdapter(tmpCmd)
                tmpDa.Fill(dt)
            End Using
        End Sub

        Public Sub Dispose()
        End Sub
    End Class
End Namespace
