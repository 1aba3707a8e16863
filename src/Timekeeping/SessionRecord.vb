' Holds one session's values in public fields, stamped with the time of creation.
Namespace Timekeeping
Class SessionRecord
    Public ElapsedTicks As Long = 0
    Public Label = ""

    ''' <summary>
    ''' Now is formatted with a resource pattern and parsed back, so that pattern decides the
    ''' precision kept.
    ''' </summary>
    Public Timestamp As Date = CDate(Format(Now, Localization.ResourceStrings.agff(4084)))
    Public Note = ""
    Public Amount As Double = 0
    Public Offset As Double = 0
    Public Scale As Double = 0
    Public Total As Double = 0
    Public Balance As Double = 0
    Public Remark = ""

End Class
End Namespace
