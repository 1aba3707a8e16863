' Holds one record's values in public fields: an id, an order date, text fields, quantities and an
' amount. The constructor runs a shared startup routine, passes the new object to
' RegisterInstance, then sets defaults. The date default comes from the current time run through
' FormatValue and ParseDate.
Namespace App.Timing3
Partial Class TimingState
    Public 编号 As Long
    Public 开单日期 As Date
    Public 供应商 As Object
    Public 单据编号 As Object
    Public Note As Object
    Public 数量 As Double
    Public 配货数量 As Double
    Public 金额 As Double
    Public 区域 As Object
    Public 款号 As Object
    Public 配货方式 As Object

    ''' <summary>
    ''' Registration happens before the defaults are assigned.
    ''' </summary>
    Public Sub New()
        ResetState()
        RegisterInstance(Me)
        编号 = 0
        开单日期 = ParseDate(FormatValue(GetCurrentTime(), Localization.ResourceStrings.agff(4084)))
        供应商 = ""
        单据编号 = ""
        Note = ""
        数量 = 0
        配货数量 = 0
        金额 = 0
        区域 = ""
        款号 = ""
        配货方式 = Localization.ResourceStrings.agff(72058)
    End Sub

    Friend Shared Sub ResetState()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function

    Friend Shared Function FormatValue(ByVal e As Object, ByVal n As Object) As Object
        Return Format(e, CStr(n))
    End Function

    ''' <summary>
    ''' CDate throws InvalidCastException if the formatted text is not a date in the current
    ''' culture, so the date is cut down to whatever the format string prints.
    ''' </summary>
    Friend Shared Function ParseDate(ByVal e As Object) As Date
        Return CDate(CStr(e))
    End Function

    ''' <summary>
    ''' Constant result; it reads no state.
    ''' </summary>
    Friend Shared Function IsEnabled() As Boolean
        Return True
    End Function

    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function
End Class
End Namespace
