' Holds one set of public, mutable fields (a count, several text values, a threshold and four
' amount figures), which the constructor sets to zero or empty strings.
Namespace App.Data8

    Class SessionState
        Public RecordCount As Long
        ''' <summary>
        ''' The text fields are typed Object, so callers can assign any value, not only strings.
        ''' </summary>
        Public KeyText As Object
        Public FilterText As Object
        Public SourceName As Object
        Public CategoryText As Object
        Public NoteText As Object
        Public ResultText As Object
        Public ThresholdValue As Double
        Public StatusText As Object
        Public MinimumAmount As Double
        Public MaximumAmount As Double
        Public TotalAmount As Double
        Public AverageAmount As Double
        ''' <summary>
        ''' Every Object field starts as an empty string rather than Nothing.
        ''' </summary>
        Public Sub New()
            RecordCount = 0
            KeyText = ""
            FilterText = ""
            SourceName = ""
            CategoryText = ""
            NoteText = ""
            ResultText = ""
            ThresholdValue = 0
            StatusText = ""
            MinimumAmount = 0
            MaximumAmount = 0
            TotalAmount = 0
            AverageAmount = 0
        End Sub
    End Class
End Namespace
