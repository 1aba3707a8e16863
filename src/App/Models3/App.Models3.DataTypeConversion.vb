' Holds a simple record model: a Long identifier plus Name and Description fields typed as Object.
Namespace App.Models3
Class RecordState
    Public Id As Long = 0
    Public Name As Object = ""
    Public Description As Object = ""
End Class
End Namespace
