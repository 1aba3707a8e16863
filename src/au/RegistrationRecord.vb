Namespace au
''' <summary>
''' One row of the registration-code table that Registration.RecordGateway reads and writes: the
''' phone number, the code sent to it and the machine that asked. fci, fcj and fck list the
''' columns, the property each column maps to and each column's type tag, in column order.
''' </summary>
Friend Class RegistrationRecord
    Public Shared fci As Object = New String() {NameOf(XuHao), NameOf(TianJiaRiQi), NameOf(ShouJiHao), NameOf(YanZhengMa), NameOf(ShiBieMa)}
    Public Shared fcj As Object = New String() {NameOf(XuHao), NameOf(TianJiaRiQi), NameOf(ShouJiHao), NameOf(YanZhengMa), NameOf(ShiBieMa)}
    Public Shared fck As Object = New String() {Localization.ResourceStrings.agff(15286), Localization.ResourceStrings.agff(15278), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048)}

    Public Property XuHao As Integer
    Public Property TianJiaRiQi As Date
    Public Property ShouJiHao As String
    Public Property YanZhengMa As String
    Public Property ShiBieMa As String

    Sub New()
        XuHao = 0
        TianJiaRiQi = Format(Now, Localization.ResourceStrings.agff(4084))
        ShouJiHao = ""
        YanZhengMa = ""
        ShiBieMa = ""
    End Sub
End Class
End Namespace
