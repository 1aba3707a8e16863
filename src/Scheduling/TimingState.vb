' Holds public timing and text fields with fixed defaults, and each new instance runs startup
' initialization and then registers itself.
Namespace Scheduling
    Partial Friend Class TimingState
        Public Revision As Long = 0
        ''' <summary>
        ''' The current time is formatted with a resource pattern and parsed back with CDate, so its
        ''' precision follows that pattern.
        ''' </summary>
        Public LastUpdated As Date = CDate(Format(Now, Localization.ResourceStrings.GetString(4084)))
        ''' <summary>
        ''' Fields without As are typed Object, so they can hold any value.
        ''' </summary>
        Public Title = ""
        Public Subtitle = ""
        Public Notes = ""
        Public Prefix = ""
        Public Suffix = ""
        Public Header = ""
        Public Footer = ""
        Public Tag = ""
        Public [Alias] = ""
        Public Message = ""
        Public Comment = ""
        Public Scale As Double = 0
        Public Offset As Double = 0
        Public Description = ""
        Public Weight As Double = 1
        Public Rate As Double = 0
        Public Limit As Double = 0
        Public Threshold As Double = 0
        Public Caption = Localization.ResourceStrings.GetString(68058)
        Public Summary = ""

        Public Sub New()
            ' Initialization runs before RegisterInstance.
            AppHost2.StartupHelper.Initialize()
            RegisterInstance(Me)
        End Sub
    End Class
End Namespace
