Namespace SideSingleTemplate
''' <summary>
''' Stand-in for the outside print-layout file reader (SideSingleTemplate.MDImportData) that the
''' receipt and tag layouts are read with. Its file format is not to be had here: InPutData reads
''' nothing, so a layout has no size and no items, and the callers draw an empty page.
''' </summary>
Friend Class MDImportData
    Public Sub IntLoad()
    End Sub

    Public Sub InPutData(ByVal path As String)
    End Sub

    Public Function GetSize() As System.Drawing.Size
        Return System.Drawing.Size.Empty
    End Function

    Public Function GetZongShu() As Long
        Return 0
    End Function

    Public Sub GetOneData(ByRef Location As System.Drawing.Point, ByRef Size As System.Drawing.Size, ByRef Font As System.Drawing.Font, ByRef Caption As String, ByRef Hint As String, ByRef Label As String, ByRef IsVisible As Boolean, ByRef MinLocation As System.Drawing.Point, ByRef MaxLocation As System.Drawing.Point, ByRef Icon As System.Drawing.Image, ByVal index As Long)
    End Sub
End Class
End Namespace
