' Stand-in for the program's hidden-string table. The real table is not part of the source; this
' one decodes nothing and gives the empty string for every id, so the program's own fallbacks run.
Namespace Localization
    Public Class ResourceStrings
        Public Shared Function agff(ByVal id As Integer) As String
            Return ""
        End Function

        Public Shared Function GetString(ByVal id As Integer) As String
            Return ""
        End Function

        Public Shared Function GetText(ByVal id As Integer) As String
            Return ""
        End Function
    End Class
End Namespace

Namespace ho
    ' The same table under its second name.
    Public Class ResourceStrings
        Inherits Localization.ResourceStrings
    End Class
End Namespace
