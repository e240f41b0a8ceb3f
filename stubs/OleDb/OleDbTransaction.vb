' Stand-in for System.Data.OleDb.OleDbTransaction: the SQLite transaction of one connection.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    ''' <summary>
    ''' No Dispose here, unlike OleDbTransaction.
    ''' </summary>
    Public Class OleDbTransaction
        Private m_Tran As SqliteTransaction

        Friend Sub New(ByVal tran As SqliteTransaction)
            m_Tran = tran
        End Sub

        Public Sub Commit()
            m_Tran.Commit()
        End Sub

        Public Sub Rollback()
            m_Tran.Rollback()
        End Sub
    End Class
End Namespace
