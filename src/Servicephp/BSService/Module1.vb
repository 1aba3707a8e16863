Namespace Servicephp.BSService
    ''' <summary>
    ''' The sign-in and registration service as the login, registration and password forms call it
    ''' (ws.add): the program's one client of it, which finds the service at the address that the
    ''' program's configuration file gives for m.ICalculatorService.
    ''' </summary>
    Friend Module Module1
        Public ws As New Services2.CalculatorServiceClient()
    End Module
End Namespace
