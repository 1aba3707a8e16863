' Holds one session's id, creation time, text fields and numeric figures, with the constructor
' giving each field a starting value.
Namespace App.Sessions
Class SessionRecord
    Public Id As Long
    Public CreatedAt As Date
    Public Label
    Public Notes
    Public Total As Double
    Public Average As Double
    Public Rate As Double
    Public Title
    Public Owner
    Public Comment
    Sub New()
        Id = 0
        ' Now is formatted to a string, then converted back to Date on assignment, so the stored
        ' time keeps only what the format shows.
        CreatedAt = Format(Now, AppCore.Settings2.RQGS)
        Label = ""
        Notes = ""
        Total = 0
        Average = 0
        Rate = 0
        Title = ""
        Owner = ""
        Comment = ""
    End Sub
End Class
End Namespace
