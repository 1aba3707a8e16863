Namespace App.Config
Partial Friend Class ConnectionSettings

    ''' <summary>
    ''' Assigns defaults after InitializeSettings runs, so RetryCount starts at 0 and both names
    ''' empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeSettings(Me)
        RetryCount = 0
        ServerAddress = ""
        DatabaseName = ""

    End Sub

    Public RetryCount As Long


    Public ServerAddress


    Public DatabaseName


End Class
End Namespace
