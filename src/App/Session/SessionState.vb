' Holds a Long revision and an Object label, which the constructor sets to 0 and an empty string.
Namespace App.Session
Friend Class SessionState
    Public Revision As Long
    Public Label As Object

    'Default constructor
    Public Sub New()
        Revision = CType(0, Long)
        Label = CType("", Object)

    End Sub

End Class

End Namespace
