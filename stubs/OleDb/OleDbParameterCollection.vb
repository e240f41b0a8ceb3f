' Stand-in for System.Data.OleDb.OleDbParameterCollection and OleDbParameter. As with Jet, the
' names are not used: OleDbCommand binds the values by position in the order they were added.
Namespace Global.System.Data.OleDb
    Public Class OleDbParameter
        Public ParameterName As String
        Public Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim tmpParam As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(tmpParam)
            Return tmpParam
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Return Add(name, value)
        End Function
    End Class
End Namespace
