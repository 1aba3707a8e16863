Namespace Storage
Friend Class LookupState
    Public Id As Long
    Public Title As Object
    Public Caption As Object
    ''' <summary>
    ''' Starts with a zero Id and empty strings, so no field is Nothing.
    ''' </summary>
    Sub New()
        Id = 0
        Title = ""
        Caption = ""
    End Sub
End Class
End Namespace
