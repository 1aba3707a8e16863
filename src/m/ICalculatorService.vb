Namespace m
''' <summary>
''' The sign-in and registration service's contract, as Services2.CalculatorServiceClient calls it.
''' </summary>
<System.ServiceModel.ServiceContract()>
Friend Interface ICalculatorService
    <System.ServiceModel.OperationContract()>
    Function Add(ByVal netStr As String, ByVal data As String) As String
End Interface
End Namespace
