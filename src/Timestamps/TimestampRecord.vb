' Holds one timestamp entry in public fields, which the constructor fills with defaults. The
' creation time comes from the clock through a format-and-parse round trip, and shared helpers
' supply the clock, formatting, parsing and constant flags.
Imports System.Text
Imports UPDataStructure
Imports MySql.Data.MySqlClient
Imports Validator
Namespace Timestamps
Partial Friend Class TimestampRecord
Public Ticks As Long
Public CreatedAt As DateTime
Public Title As Object
Public Description As Object
Public Prefix As Object
Public Reference As Object
Public Category As Object
Public Owner As Object
Public Label As Object
Public Note As Object
Public Comment As Object
Public Summary As Object
Public Tag As Object
Public Remark As Object
Public Alpha As Double
Public Beta As Double
Public Gamma As Double
Public Delta As Double
Public Marker As Object
Public Epsilon As Double
Public Zeta As Double
Public Eta As Double
Public Source As Object
Public Status As Object
Public Sub New()
' These calls run before the defaults below, so any values Initialize sets on these fields are
' overwritten.
Flush()
Initialize(Me)
Ticks = 0L
' Now is formatted with a resource format string and then reparsed by CDate under the current
' culture, so CreatedAt keeps only the parts of the time that the format includes.
CreatedAt = ParseDate(FormatValue(CurrentTime(), Localization.ResourceStrings.GetString(4084)))
Title = ""
Description = ""
Prefix = ""
Reference = ""
Category = ""
Owner = ""
Label = ""
Note = ""
Comment = ""
Summary = ""
Tag = ""
Remark = ""
Alpha = 0#
Beta = 0#
Gamma = 0#
Delta = 0#
Marker = ""
Epsilon = 0#
Zeta = 0#
Eta = 0#
Source = ""
Status = Localization.ResourceStrings.GetString(72058)
End Sub
Friend Shared Sub Flush()
AppHost2.StartupHelper.Prepare()
End Sub
Friend Shared Function CurrentTime() As DateTime
Return Now
End Function
Friend Shared Function FormatValue(ByVal e As Object, ByVal n As Object) As Object
Return Format(e, CStr(n))
End Function
Friend Shared Function ParseDate(ByVal e As Object) As DateTime
Return CDate(CStr(e))
End Function
''' <summary>
''' Always returns True, just as ShouldSkip always returns False.
''' </summary>
Friend Shared Function IsEnabled() As Boolean
Return True
End Function
Friend Shared Function ShouldSkip() As Boolean
Return False
End Function
End Class
End Namespace
