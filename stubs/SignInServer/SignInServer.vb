' Stand-in for the sign-in and registration web service, an outside licence and sign-in server
' that is not to be had: it answers the program's requests (m.ICalculatorService.Add) on this
' machine and refuses every one of them. Run it with
'     dotnet build stubs/SignInServer/SignInServer.vbproj
'     mono stubs/SignInServer/bin/Debug/net48/SignInServer.exe [address]
' The address defaults to the one the program's App.config names.
Imports System.ServiceModel

Namespace SignInServer
    <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
    Public Class SignInService
        Implements m.ICalculatorService

        Public Const Address As String = "http://127.0.0.1:8733/BSService"
        Public Const Refusal As String = "refused"

        Public Function Add(ByVal netStr As String, ByVal data As String) As String Implements m.ICalculatorService.Add
            Return Refusal
        End Function

        ''' <summary>Starts answering at the address; closing the host stops it.</summary>
        Public Shared Function Open(ByVal url As String) As ServiceHost
            Dim host As New ServiceHost(New SignInService(), New Uri(url))
            host.AddServiceEndpoint(GetType(m.ICalculatorService), New BasicHttpBinding(), "")
            host.Open()
            Return host
        End Function
    End Class

    Module Program
        Sub Main(ByVal args As String())
            Dim host As ServiceHost = SignInService.Open(If(args.Length > 0, args(0), SignInService.Address))
            Console.WriteLine("sign-in stand-in refusing at " & host.BaseAddresses(0).ToString())
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Module
End Namespace
