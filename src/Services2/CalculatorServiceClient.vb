' A WCF client proxy for the m.ICalculatorService contract, built on ClientBase. The constructors
' only decide how the channel is configured: by endpoint configuration name, by remote address, or
' by an explicit binding. Add sends both strings over that channel and returns the service's reply
' unchanged.
Namespace Services2

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
<System.Diagnostics.DebuggerStepThroughAttribute()> _
Class CalculatorServiceClient
    Inherits System.ServiceModel.ClientBase(Of m.ICalculatorService)
    Implements m.ICalculatorService

    ''' <summary>
    ''' With no arguments, ClientBase reads the contract's endpoint from the application
    ''' configuration.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub

    Public Function Add(ByVal netStr As String, ByVal data As String) As String Implements m.ICalculatorService.Add
        ' ClientBase opens the channel on first use if Open was not called.
        Return MyBase.Channel.Add(netStr, data)
    End Function
End Class
End Namespace
