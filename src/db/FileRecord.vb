Namespace db
''' <summary>
''' One row of the table DataAccess4.DataGateway reads and writes (8 columns, in this order).
''' Settings2.Slot22 holds the row a selector picked.
''' </summary>
Friend Class FileRecord
    Public Id As Long
    Public RecordDate As Date
    Public Code As String
    Public Amount1 As Double
    Public Amount2 As Double
    Public Text1 As String
    Public Text2 As String
    Public Text3 As String

    Sub New()
        Id = 0
        RecordDate = Format(Now, Localization.ResourceStrings.agff(4084))
        Code = ""
        Amount1 = 0
        Amount2 = 0
        Text1 = ""
        Text2 = ""
        Text3 = ""
    End Sub
End Class
End Namespace
