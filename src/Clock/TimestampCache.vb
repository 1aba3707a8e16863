' A constructor resets every field to defaults: zeros, empty text, a resource-string label, and
' two dates taken from the current time.
Namespace Clock
Partial Class TimestampCache
    Public BaseTicks As Long
    Public CurrentDate As DateTime
    Public FirstText
    Public SecondText
    Public Amount As Double
    Public Weight As Double
    Public Label
    Public StartedAt As DateTime
    Public Prefix
    Public Suffix
    Sub New()
        ' This runs before the defaults below, so any of these fields it sets are overwritten.
        adfn(Me)
        BaseTicks = 0
        ' Format returns text that is converted back to DateTime, so the resource format must
        ' produce a parsable date.
        CurrentDate = Format(Now, Localization.ResourceStrings.agff(4084))
        FirstText = ""
        SecondText = ""
        Amount = 0
        Weight = 0
        Label = Localization.ResourceStrings.agff(27240)
        StartedAt = Format(Now, Localization.ResourceStrings.agff(4084))
        Prefix = ""
        Suffix = ""

    End Sub

End Class
End Namespace
