Namespace ek
    ''' <summary>
    ''' A group of the grouping grid (ej.CellRenderInfo): the caption its header row shows and
    ''' whether the group is folded. Sorting.对象 is the group the program builds.
    ''' </summary>
    Friend MustInherit Class RowRecord
        Public MustOverride Property Text() As String
        Public MustOverride Property Visible() As Boolean

        ''' <summary>True while the group is folded: its rows are hidden and the header shows the
        ''' expand icon.</summary>
        Public Function __n096ef2de9581e7e7e574b55f() As Boolean
            Return Visible
        End Function
    End Class
End Namespace
