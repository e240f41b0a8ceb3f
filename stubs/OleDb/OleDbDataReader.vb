' Stand-in for System.Data.OleDb.OleDbDataReader: it holds the rows read from SQLite, so no SQLite
' statement stays open and the file is never locked by a reader the program leaves open.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbDataReader
        Private m_Names As New List(Of String)
        Private m_Rows As New List(Of Object())
        Private m_RowIndex As Integer = -1

        Friend Sub New(ByVal rd As SqliteDataReader)
            For i As Integer = 0 To rd.FieldCount - 1
                m_Names.Add(rd.GetName(i).ToLower)
            Next
            While rd.Read()
                Dim tmpValues(rd.FieldCount - 1) As Object
                rd.GetValues(tmpValues)
                m_Rows.Add(tmpValues)
            End While
            rd.Close()
        End Sub

        Public Function Read() As Boolean
            m_RowIndex += 1
            Return m_RowIndex < m_Rows.Count
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return m_Rows(m_RowIndex)(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return m_Rows(m_RowIndex)(m_Names.IndexOf(name.ToLower))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class
End Namespace
