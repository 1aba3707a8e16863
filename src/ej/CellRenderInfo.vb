Namespace ej
    ''' <summary>
    ''' The grouping grid: a DataGridView whose rows are GridRowPainting.CellIconRow, so a group
    ''' header row paints its caption and the expand (agoq) or collapse (agop) icon.
    ''' </summary>
    Friend Class CellRenderInfo
        Inherits DataGridView

        Public Property agoq As Image
        Public Property agop As Image

        Public Sub New()
            Me.RowTemplate = New GridRowPainting.CellIconRow()
        End Sub
    End Class
End Namespace
