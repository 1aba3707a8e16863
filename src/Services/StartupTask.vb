Namespace Services
''' <summary>
''' The discount the till's discount dialog chose (Settings2.Slot28): Counter is 1 for an amount,
''' 2 for a typed ratio, 0 for none; Ratio is the fraction applied.
''' </summary>
Friend Class StartupTask
    Public Counter As Long
    Public Ratio As Double

    Sub New()
        Counter = 0
        Ratio = 0
    End Sub
End Class
End Namespace
