Namespace App.Models
Partial Friend Class AccountRecord

    ''' <summary>
    ''' Defaults of 0 and empty strings are what ReadAccount returns when no row matches.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeRecord(Me)
        Id = 0
        UserName = ""
        Email = ""
    End Sub

    Public Id As Long

    Public UserName


    Public Email

End Class


End Namespace
