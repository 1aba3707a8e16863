' Builds a session by running shared runtime setup and registering the instance, then giving every
' field a starting value; the start time is the current time formatted with a resource-string
' pattern and parsed back, so its precision follows that pattern.
Namespace Sessions
Partial Friend Class Session
    Public Counter As Long
    Public StartedAt As DateTime
    Public Prefix
    Public Suffix
    Public Weight As Double
    Public Scale As Double
    Public Offset As Double
    Public Caption
    Public Description
    Public Note

    Sub New()
        ' Setup and registration run before any field is assigned, so RegisterInstance sees the
        ' instance with its fields still unset.
        PrepareRuntime()
        RegisterInstance(Me)

        Counter = 0
        ' CDate throws if the formatted text cannot be read back as a date.
        StartedAt = ParseDate(FormatStamp(GetNow(), Localization.ResourceStrings.agff(4084)))

        Prefix = ""
        Suffix = ""

        Weight = 0
        Scale = 0
        Offset = 0

        Caption = Localization.ResourceStrings.agff(68058)
        Description = ""
        Note = ""
    End Sub

    Friend Shared Sub PrepareRuntime()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function GetNow() As DateTime
        Return Now
    End Function

    Friend Shared Function FormatStamp(ByVal e, ByVal n) As Object
        Return Format(e, n)
    End Function

    Friend Shared Function ParseDate(ByVal e) As Date
        Return CDate(e)
    End Function

    ''' <summary>
    ''' Constant result that reads no session state.
    ''' </summary>
    Friend Shared Function IsEnabled() As Boolean
        Return True
    End Function

    Friend Shared Function HasPending() As Boolean
        Return False
    End Function

End Class

End Namespace
