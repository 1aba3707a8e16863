Namespace App.Storage
    ''' <summary>
    ''' One colour row: code, name and the code part that TagPrinting2's item code joins in.
    ''' cq.MainForm edits these, and the purchase screens look one up by name.
    ''' </summary>
    Friend Class PageRecord
        Public Code As String = ""
        Public Title As String = ""
        Public Url As String = ""
    End Class
End Namespace
