Imports System.IO
Imports System.Text

Namespace aj
''' <summary>
''' Base64 for text: EncodeText gives the form names are sent and stored in (callers strip its
''' padding), DecodeFile reads a file written in that form back to text.
''' </summary>
Friend Class Encoder
    Public Shared Function EncodeText(ByVal text As Object) As String
        Return Convert.ToBase64String(Encoding.Default.GetBytes(CStr(text)))
    End Function

    Public Shared Function DecodeFile(ByVal path As Object) As String
        Return Encoding.Default.GetString(Convert.FromBase64String(File.ReadAllText(CStr(path), Encoding.Default)))
    End Function
End Class
End Namespace
