' Holds a 64-bit position and an untyped label, both set by the constructor.
Namespace Records
Class RecordState
    Public Position As Int64
    Public Label As Object
    Sub New()
        Position = 0
        Label = ""
    End Sub
End Class
End Namespace
