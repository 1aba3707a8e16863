' Plain stand-in for the outside print-layout library SideSingleTemplate: the reader of the label
' and receipt layout files that the print-template designer writes. Their format is the maker's
' and is not to be had, so a layout read here has no elements and no size; the callers then show
' their own "no layout" message instead of drawing.
Namespace SideSingleTemplate
    Friend Class MDImportData
        Public Sub IntLoad()
        End Sub

        Public Sub InPutData(ByVal path As String)
        End Sub

        Public Function GetSize() As Size
            Return Size.Empty
        End Function

        Public Function GetZongShu() As Long
            Return 0
        End Function

        Public Sub GetOneData(ByRef location As Point, ByRef size As Size, ByRef font As Font, ByRef caption As String, ByRef hint As String, ByRef label As String, ByRef isVisible As Boolean, ByRef minLocation As Point, ByRef maxLocation As Point, ByRef icon As Image, ByVal index As Long)
        End Sub
    End Class
End Namespace
