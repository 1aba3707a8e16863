Namespace App.Models2
Friend Class SessionState
    Public Revision As Long
    Public Name As Object
    Public Description As Object
    Public Path As Object
    Public Label As Object
    Public Comment As Object
    Public Notes As Object

    ''' <summary>
    ''' Starts Revision at zero and every Object field as an empty string, so a new instance holds
    ''' no Nothing values.
    ''' </summary>
    Public Sub New()
        Revision = 0
        Name = ""
        Description = ""
        Path = ""
        Label = ""
        Comment = ""
        Notes = ""
    End Sub

End Class
End Namespace
