Namespace App.Storage
''' <summary>
''' One row of the page table that cq.MainForm edits: its code (the key), title and address.
''' </summary>
Friend Class PageRecord
    Public Code As String = ""
    Public Title As String = ""
    Public Url As String = ""
End Class
End Namespace
