Namespace App.Models4
Class StateHolder

    Public Version As Long
    Public Title As Object
    Public Amount As Double  '总销售

    ''' <summary>
    ''' Title starts as an empty string rather than Nothing.
    ''' </summary>
    Public Sub New()
        Version = 0
        Title = ""
        Amount = 0
    End Sub

End Class
End Namespace
