' Holds one report line's fields and fills them with defaults when constructed: text fields become
' empty, numbers become zero, and Timestamp becomes the current time passed through a resource
' format string.
Namespace App.Reporting
Partial Class ReportHeader
    Public Counter As Long '	单据id
    Public Timestamp As Date '	销售日期
    Public Label '	单据号
    Public acya '	商品名称
    Public acyb '	商品编号
    Public acyc '	规格
    Public acyd '	单位
    Public acye '	数量
    Public Status '	单价
    Public acyg '	备注
    Public acyh '	商品id
    Public Source '	制单人
    Public Tag '	款号
    Public acyk '	型号
    Public acyl As Double '	标准零售价
    Public acym As Double '	标准买入价
    Public acyn As Double '	优惠率
    Public acyo As Double '	实际售价
    Public acyp '	客户
    Public Ratio As Double '	小计
    Public acyr As Double '	优惠金额
    Public acys As Double '	成本金额
    Public acyt '	仓库
    Public Banner '	图片路径
    Public Sub New()
        ' Runs the shared startup helper before acyw(Me) and before any field gets its default.
        Initialize()
        acyw(Me)
        Counter = 0
        ' Formats Now as text and parses it back, so Timestamp keeps only what that format writes;
        ' CDate reads the text by current culture.
        Timestamp = ParseDate(FormatText(CurrentTime(), Localization.ResourceStrings.agff(4084)))
        Label = ""
        acya = ""
        acyb = ""
        acyc = ""
        acyd = ""
        acye = ""
        Status = ""
        acyg = ""
        acyh = ""
        Source = ""
        Tag = ""
        acyk = ""
        acyl = 0
        acym = 0
        acyn = 0
        acyo = 0
        acyp = ""
        Ratio = 0
        acyr = 0
        acys = 0
        acyt = ""
        ' Banner alone defaults to resource text instead of empty.
        Banner = Localization.ResourceStrings.agff(72058)

    End Sub

    Friend Shared Sub Initialize()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function CurrentTime() As Date
        Return Now
    End Function

    Friend Shared Function FormatText(e As Object, n As Object) As Object
        Return Format(e, CStr(n))
    End Function

    Friend Shared Function ParseDate(e As Object) As Date
        ' CDate throws InvalidCastException when the text is not a recognizable date.
        Return CDate(CStr(e))
    End Function
End Class
End Namespace
