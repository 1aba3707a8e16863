' Orders DataRow objects by the text of one column, for any sort that takes an IComparer. The
' column index and the direction are fixed when the comparer is built.
Imports System.ComponentModel

Namespace DataRowSorting
Friend Class DataRowComparer
    Implements IComparer

    Private _sortOrder As ListSortDirection
    Private _sortColumn As Integer

    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As ListSortDirection)
        Me._sortColumn = sortColumn
        Me._sortOrder = sortOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim num As Integer = 0
        Dim first As DataRow
        first = CType(x, DataRow)
        Dim second As DataRow
        second = CType(y, DataRow)
        ' Values are compared as strings, so "10" sorts before "9". Descending reverses the order
        ' by flipping the sign.
        num = String.Compare(first(Me._sortColumn).ToString(), second(Me._sortColumn).ToString()) * (If(Me._sortOrder = ListSortDirection.Ascending, 1, -1))
        Return num
    End Function
End Class
End Namespace
