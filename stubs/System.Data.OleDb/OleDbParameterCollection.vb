' Stand-in for System.Data.OleDb (see OleDbConnection.vb): a command's parameters, in order.
Namespace System.Data.OleDb
    Public Class OleDbParameterCollection
        Inherits ObjectModel.Collection(Of OleDbParameter)

        Public Sub AddRange(ByVal values As Array)
            For Each value As OleDbParameter In values
                Add(value)
            Next
        End Sub

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim result As New OleDbParameter() With {.Value = value}
            Add(result)
            Return result
        End Function
    End Class
End Namespace
