Namespace Sorting2
Class SortComparer
    Implements IComparer

    ''' <summary>
    ''' Specifies the column to be sorted
    ''' </summary>
    Private ColumnToSort As Integer
    ''' <summary>
    ''' Specifies the order in which to sort (i.e. 'Ascending').
    ''' </summary>
    Private OrderOfSort As System.ComponentModel.ListSortDirection

    ''' <summary>
    ''' Creates a new instance of the SortComparer class.
    ''' </summary>
    Public Sub New(ByVal column As Integer, ByVal order As System.ComponentModel.ListSortDirection)
        ' Set the column to sort.
        Me.ColumnToSort = column

        ' Set the sort order.
        Me.OrderOfSort = order
    End Sub
    ''' <summary>
    ''' This method is inherited from the IComparer interface.  It compares the two StringPair objects passed.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim returnVal As Integer

        ' Cast the objects to be compared to StringPair objects
        Dim pairX As Models.StringPair = CType(x, Models.StringPair)
        ' Both items must be StringPair; anything else makes CType throw InvalidCastException.
        Dim pairY As Models.StringPair = CType(y, Models.StringPair)

        ' Compare the two items
        If ColumnToSort = 1 Then
            returnVal = CompareStrings(pairX.Second, pairY.Second)
        Else
            ' First must convert to Double under the current culture, or CDbl throws and the sort
            ' fails.
            returnVal = CompareNumbers(CDbl(pairX.First), CDbl(pairY.First))
        End If

        ' Return the result of the comparison.
        Return returnVal
    End Function

    Private Function CompareStrings(ByVal x As String, ByVal y As String) As Integer
        ' Determine whether the sort order is descending.
        ' Invert the value returned by String.Compare.
        Return String.Compare(x, y) * If(OrderOfSort = System.ComponentModel.ListSortDirection.Ascending, 1, -1)
    End Function

    Private Function CompareDates(ByVal x As DateTime, ByVal y As DateTime) As Integer
        If DateTime.Compare(x, y) > 0 Then
            Return If(OrderOfSort = System.ComponentModel.ListSortDirection.Ascending, 1, -1)
        ElseIf DateTime.Compare(x, y) < 0 Then
            Return If(OrderOfSort = System.ComponentModel.ListSortDirection.Ascending, -1, 1)
        Else
            Return 0
        End If
    End Function

    Private Function CompareNumbers(ByVal x As Double, ByVal y As Double) As Integer
        ' With NaN both tests are false, so NaN compares equal to every value.
        If x > y Then
            Return If(OrderOfSort = System.ComponentModel.ListSortDirection.Ascending, 1, -1)
        ElseIf x < y Then
            Return If(OrderOfSort = System.ComponentModel.ListSortDirection.Ascending, -1, 1)
        Else
            Return 0
        End If
    End Function
End Class


End Namespace
