Namespace Bootstrap
Partial Friend Class StartupState
    Public StartTicks As Long
    Public Prefix As Object
    Public ElapsedTicks As Long
    Public Suffix As Object
    Public Label As Object
    Public Name As Object

    Public Sub New()
        ' WarmUp runs before Register(Me), so the instance is registered before its fields get
        ' their starting values.
        WarmUp() : Register(Me)
        ' Label is not assigned here and stays Nothing, unlike the other fields.
        StartTicks = 0 : Prefix = "" : ElapsedTicks = 0 : Suffix = "" : Name = ""
    End Sub

    Friend Shared Sub WarmUp()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function IsReady() As Boolean
        Return True
    End Function

    Friend Shared Function HasPending() As Boolean
        Return False
    End Function
End Class
End Namespace
