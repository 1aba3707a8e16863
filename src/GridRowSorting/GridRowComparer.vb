' Orders CellIconRow grid rows by the text of one cell column, the same way DataRowComparer orders
' DataRow objects. The column index and the direction are fixed at construction.
Imports System.ComponentModel

Namespace GridRowSorting
Friend Class GridRowComparer
    Implements IComparer

    Private _sortOrder As ListSortDirection
    Private _sortColumn As Integer

    Public Sub New(ByVal sortColumn As Integer, ByVal sortOrder As ListSortDirection)
        Me._sortColumn = sortColumn
        Me._sortOrder = sortOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim result As Integer = 0
        Dim first As GridRowPainting.CellIconRow, second As GridRowPainting.CellIconRow
        first = CType(x, GridRowPainting.CellIconRow)
        second = CType(y, GridRowPainting.CellIconRow)
        ' Cell values are compared through ToString using the current culture, so numbers sort as
        ' text. Multiplying by -1 reverses the order for Descending.
        result = String.Compare(first.Cells(Me._sortColumn).Value.ToString(), second.Cells(Me._sortColumn).Value.ToString()) * (If(Me._sortOrder = ListSortDirection.Ascending, 1, -1))
        Return result
    End Function
End Class
End Namespace
