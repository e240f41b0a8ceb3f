' Stand-in for System.Data.OleDb.OleDbCommand: runs the Jet SQL of the program on SQLite. Markers
' (? and @name alike) take the parameters by position in the order they were added, and the Jet
' forms "delete * from", "select TOP n" and Now() are turned into SQLite's.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public Property CommandType As CommandType
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            CommandText = sql
            Connection = conn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using tmpCmd As SqliteCommand = ToSqlite()
                Return tmpCmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using tmpCmd As SqliteCommand = ToSqlite()
                Return tmpCmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Using tmpCmd As SqliteCommand = ToSqlite()
                Return New OleDbDataReader(tmpCmd.ExecuteReader())
            End Using
        End Function

        ''' <summary>
        ''' Does nothing in this stub; OleDbCommand.Dispose releases the command's resources.
        ''' </summary>
        Public Sub Dispose()
        End Sub

        ''' <summary>
        ''' 把Jet的SQL改写成SQLite的SQL，并按标记的顺序绑定参数
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            ' Transaction is never read: the command always runs on the connection's SQLite
            ' handle, where OleDb refuses a command without its Transaction while the connection
            ' has a pending local transaction.
            Dim tmpCmd As New SqliteCommand(Connection.m_Conn)
            Dim tmpSql As String = CommandText
            Dim tmpNum As Integer = 0
            ' TOP n becomes LIMIT n at the end of the same query or subquery.
            Dim tmpTop As Match = Regex.Match(tmpSql, "select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            Do While tmpTop.Success
                Dim tmpEnd As Integer = tmpTop.Index + tmpTop.Length
                Dim tmpDepth As Integer = 0
                Do While tmpEnd < tmpSql.Length AndAlso tmpDepth >= 0
                    If tmpSql(tmpEnd) = "(" Then tmpDepth += 1
                    If tmpSql(tmpEnd) = ")" Then tmpDepth -= 1
                    tmpEnd += 1
                Loop
                If tmpDepth < 0 Then tmpEnd -= 1
                tmpSql = tmpSql.Substring(0, tmpTop.Index) & "select " & tmpSql.Substring(tmpTop.Index + tmpTop.Length, tmpEnd - tmpTop.Index - tmpTop.Length) & " limit " & tmpTop.Groups(1).Value & tmpSql.Substring(tmpEnd)
                tmpTop = Regex.Match(tmpSql, "select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            Loop
            tmpCmd.CommandText = Regex.Replace(tmpSql, "'(?:[^']|'')*'|\?|@\w+|\bnow\(\)|\bdelete\s+\*\s+from\b", _
                Function(m As Match) As String
                    Select Case m.Value.Substring(0, 1).ToLower
                        Case "'"
                            Return m.Value
                        Case "n"
                            Return "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"
                        Case "d"
                            Return "delete from"
                    End Select
                    If tmpNum >= Parameters.Count Then Throw New InvalidOperationException("至少一个参数没有被指定值。")
                    tmpCmd.Parameters.AddWithValue("@p" & tmpNum.ToString, Parameters(tmpNum).Value)
                    tmpNum += 1
                    Return "@p" & (tmpNum - 1).ToString
                End Function, RegexOptions.IgnoreCase)
            Return tmpCmd
        End Function
    End Class
End Namespace
