' Holds one record's fields as public values that start empty or zero, with the creation time and
' payload drawn from localized resource strings.
Namespace TimedRecords
Class TimedRecord
    Public ElapsedTicks As Long = 0
    ''' <summary>
    ''' CDate parses the formatted Now back, so only parts kept by that format survive.
    ''' </summary>
    Public CreatedAt As Date = CDate(Format(Now(), Localization.ResourceStrings.GetString(4084)))
    Public Title = ""
    Public Category = ""
    Public Owner = ""
    Public Region = ""
    Public Channel = ""
    Public Reference = ""
    Public Remarks = ""
    Public Summary = ""
    Public Details = ""
    Public Source = ""
    Public Ratio As Double = 0
    Public Weight As Double = 0
    Public Tag = ""
    Public Score As Double = 0
    Public Payload = Localization.ResourceStrings.GetString(41220)
    Public Note = ""

End Class
End Namespace
