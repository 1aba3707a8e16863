' Stand-in for the outside barcode library BarcodeLib, which NuGet does not serve here: the members
' BarcodePrinting.BarcodePrintForm calls. Encode draws a real Code 128 symbol, encoded by the
' ZXing.Net package, at the size and in the colours asked for, with its text under the bars when
' IncludeLabel is set.
Namespace BarcodeLib
    Friend Enum TYPE
        CODE128
    End Enum

    Friend Class Barcode
        Public Property IncludeLabel As Boolean

        Public Function Encode(ByVal type As TYPE, ByVal data As String, ByVal foreColor As Color, ByVal backColor As Color, ByVal width As Integer, ByVal height As Integer) As Image
            Dim writer As New ZXing.BarcodeWriter()
            writer.Format = ZXing.BarcodeFormat.CODE_128
            writer.Options = New ZXing.Common.EncodingOptions With {.Width = width, .Height = height, .Margin = 0, .PureBarcode = Not IncludeLabel}
            writer.Renderer = New ZXing.Rendering.BitmapRenderer With {.Foreground = foreColor, .Background = backColor}
            Return writer.Write(data)
        End Function
    End Class
End Namespace
