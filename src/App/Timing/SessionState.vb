' Holds a timing session's values in public fields, which the constructor resets to empty text,
' zeros, a scale of 1 and the current time.
Namespace App.Timing
Partial Friend Class SessionState
    Public ElapsedTicks As Long
    Public Title, Label, Caption, Note
    Public Scale As Double
    Public StartedAt, UpdatedAt As Date
    Public Delta, Weight As Double
    Public Tag
    Sub New()
        ' Initialize and Prepare run before any field is assigned.
        Initialize()
        Prepare(Me)
        Me.ElapsedTicks = 0
        Me.Title = ""
        Me.Label = ""
        Me.Caption = ""
        Me.Note = ""
        Me.Scale = 1
        ' The current time is formatted with a resource pattern and parsed back, so StartedAt
        ' keeps only what that pattern prints.
        Me.StartedAt = ParseDate(FormatValue(CurrentTime(), Localization.ResourceStrings.agff(4084)))
        ' This is a separate CurrentTime call, so UpdatedAt can differ slightly from StartedAt.
        Me.UpdatedAt = ParseDate(FormatValue(CurrentTime(), Localization.ResourceStrings.agff(4084)))
        Me.Delta = 0
        Me.Weight = 0
        Me.Tag = ""
    End Sub
    Friend Shared Sub Initialize()
        AppHost2.StartupHelper.aghp()
    End Sub
    Friend Shared Function CurrentTime() As Date
        Return Now
    End Function
    Friend Shared Function FormatValue(ByVal e As Object, ByVal n As Object)
        Return Format(e, n)
    End Function
    Friend Shared Function ParseDate(ByVal e As Object) As Date
        ' CDate parses using the current culture and throws if the text is not a date.
        Return CDate(CStr(e))
    End Function
    Friend Shared Function IsActive() As Boolean
        ' This is constant and does not depend on any instance state.
        Return True
    End Function
    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function
End Class
End Namespace
