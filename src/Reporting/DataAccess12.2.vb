' Runs a SELECT through an OleDbDataAdapter on the caller's connection and returns the resulting
' named table; the other query methods in this class use it.
Imports System.Data.OleDb

Namespace Reporting
Partial Friend Class DataAccess12
    Public Shared Function FillDataTable(ByVal sql As Object, ByVal tableName As Object, ByVal connection As Object) As DataTable
        Dim ds As DataTable = New DataTable
        Dim adp As OleDbDataAdapter = New OleDbDataAdapter
        Dim sqlSelect As String = CStr(sql)
        Dim cmd As OleDbCommand = New OleDbCommand(sqlSelect, CType(connection, OleDbConnection))
        Dim n_dataSet As DataSet = New DataSet
        Try
            adp.SelectCommand = cmd
            ' Fill creates a table named tableName inside the DataSet, and the next step reads
            ' that table back by the same name.
            adp.Fill(n_dataSet, CStr(tableName))
            ds = n_dataSet.Tables.Item(CStr(tableName))
            Return ds
        Catch ex As Exception
            ' Any exception from Fill or the table lookup is swallowed, and the empty DataTable
            ' created on entry is returned.
            Return ds
        End Try

    End Function
End Class
End Namespace
