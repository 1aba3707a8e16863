Namespace App.Browser2
    ''' <summary>
    ''' Sort direction of DashboardControl's paged query.
    ''' </summary>
    Friend Enum ControlState
        Ascending
        Descending
    End Enum
End Namespace
