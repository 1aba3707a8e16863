' Holds one order as six properties with defaults and turns it into a MySQL insert statement for
' the order_12345 table. BuildSummary reads the properties at call time, so they should be set
' before calling it. The shared constructor fills three six-element string arrays from
' Localization.ResourceStrings.agff once, before the class's shared members are first used.
Imports MySql.Data.MySqlClient

Namespace Orders
Friend Class OrderRecord

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stored as Long but only written through the Integer setter, so the value always fits when
    ''' the getter narrows it back.
    ''' </summary>
    Private _serialNumber As Long = 0

    ''' <summary>
    ''' 订单序号
    ''' </summary>
    Public Property SerialNumber As Integer
        Get
            Return _serialNumber
        End Get
        Set(value As Integer)
            _serialNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Each new instance formats the current time with the pattern from agff(4084) and parses it
    ''' back with CDate, so the default keeps only the parts that pattern includes.
    ''' </summary>
    Private _tianJiaRiQi As Date = CDate(Format(Now, Localization.ResourceStrings.agff(4084)))
    ''' <summary>
    ''' 添加日期
    ''' </summary>
    Public Property TianJiaRiQi As Date
        Get
            Return _tianJiaRiQi
        End Get
        Set(value As Date)
            _tianJiaRiQi = value
        End Set
    End Property

    ''' <summary>
    ''' These fields are untyped but start as empty strings, so BuildSummary's ToString calls work
    ''' on records whose text properties were never set.
    ''' </summary>
    Private _dingDanHao = ""
    ''' <summary>
    ''' 订单号
    ''' </summary>
    Public Property DingDanHao As String
        Get
            Return _dingDanHao
        End Get
        Set(value As String)
            _dingDanHao = value
        End Set
    End Property

    Private _biaoMing = ""
    ''' <summary>
    ''' 标名
    ''' </summary>
    Public Property BiaoMing As String
        Get
            Return _biaoMing
        End Get
        Set(value As String)
            _biaoMing = value
        End Set
    End Property

    Private _zhangHao = ""
    ''' <summary>
    ''' 账号
    ''' </summary>
    Public Property ZhangHao As String
        Get
            Return _zhangHao
        End Get
        Set(value As String)
            _zhangHao = value
        End Set
    End Property

    Private _dingDanZhuangTai = ""
    ''' <summary>
    ''' 订单状态记录
    ''' </summary>
    Public Property DingDanZhuangTai As String
        Get
            Return _dingDanZhuangTai
        End Get
        Set(value As String)
            _dingDanZhuangTai = value
        End Set
    End Property


    Public Function BuildSummary() As String
        ' The values follow the column order, each wrapped in single quotes; the four text fields
        ' pass through MySqlHelper.EscapeString, while the serial number and date use ToString, so
        ' a record with SerialNumber 7 writes '7'.
        Return "insert into order_12345(XuHao,TianJiaRiQi,DingDanHao,BiaoMing,ZhangHao,DingDanZhuangTai) values('" & SerialNumber.ToString & "','" & TianJiaRiQi.ToString & "','" & MySqlHelper.EscapeString(DingDanHao.ToString) & "','" & MySqlHelper.EscapeString(BiaoMing.ToString) & "','" & MySqlHelper.EscapeString(ZhangHao.ToString) & "','" & MySqlHelper.EscapeString(DingDanZhuangTai.ToString) & "')"
    End Function

    Public Shared PrimaryKeys
    Public Shared SecondaryKeys
    Public Shared TertiaryKeys
    ''' <summary>
    ''' Each array holds six entries, and the last four TertiaryKeys entries repeat index 14048.
    ''' </summary>
    Shared Sub New()
        PrimaryKeys = New String() {Localization.ResourceStrings.agff(13838), Localization.ResourceStrings.agff(15642), Localization.ResourceStrings.agff(37812), Localization.ResourceStrings.agff(37822), Localization.ResourceStrings.agff(13068), Localization.ResourceStrings.agff(37830)}
        SecondaryKeys = New String() {Localization.ResourceStrings.agff(13902), Localization.ResourceStrings.agff(15674), Localization.ResourceStrings.agff(37842), Localization.ResourceStrings.agff(37866), Localization.ResourceStrings.agff(13916), Localization.ResourceStrings.agff(37886)}
        TertiaryKeys = New String() {Localization.ResourceStrings.agff(14040), Localization.ResourceStrings.agff(15278), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048)}
    End Sub
End Class
End Namespace
