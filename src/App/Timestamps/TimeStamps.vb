' Holds timestamp-related state in public fields: text-like Object values, Double factors, a tick
' count and a date. The constructor resets text fields to empty strings, numeric fields to zero
' and CurrentTime to the present moment.
Namespace App.Timestamps

    Partial Friend Class TimeStamps
        Public ElapsedTicks As Long
        Public CurrentTime As Date
        Public Prefix As Object
        Public Suffix As Object
        Public Title As Object
        Public Caption As Object
        Public Header As Object
        Public Footer As Object
        Public Note As Object
        Public Tag As Object
        Public Comment As Object
        Public Description As Object
        Public Ratio As Double
        Public Source As Object
        Public Offset As Double
        Public Scale As Double
        Public Weight As Double
        Public Bias As Double
        Public Summary As Object
        Public DisplayText As Object
        Public Marker As Object
        Sub New()
            AppHost2.StartupHelper.aghp()
            ' Initialize runs before the assignments below, so any value it gives these fields is
            ' overwritten.
            Initialize(Me)
            ElapsedTicks = 0
            ' Now is formatted with a resource string, then parsed back by CDate, so the stored
            ' precision depends on that format and the current culture.
            CurrentTime = CDate(Format(Now, Localization.ResourceStrings.agff(4084)))
            Prefix = ""
            Suffix = ""
            Title = ""
            Caption = ""
            Header = ""
            Footer = ""
            Note = ""
            Tag = ""
            Comment = ""
            Description = ""
            Ratio = 0
            Source = ""
            Offset = 0
            Scale = 0
            Weight = 0
            Bias = 0
            Summary = ""
            ' DisplayText alone starts from a resource string instead of empty.
            DisplayText = Localization.ResourceStrings.agff(46490)
            Marker = ""
        End Sub
    End Class
End Namespace
