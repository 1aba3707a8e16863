'2017-07-26
Namespace App.Timing2
Partial Friend Class SessionInfo
    Public Ticks As Long '银行帐目
    Public Label As Object '交易单位
    Public Timestamp As Date  '帐目日期
    Public Rate As Double '期初余额
    Public Amount As Double '借方金额
    Public Total As Double '贷方金额
    Public Title As Object '项目编号
    Public Note As Object '备注
    Public Description As Object '结余
    ''' <summary>
    ''' Runs Warmup, then passes the new instance to ofb, then assigns every field, so any of these
    ''' fields that ofb sets are overwritten here.
    ''' </summary>
    Sub New()
        Call Warmup()
        Call ofb(Me)
        Ticks = 0
        Label = ""
        ' Format returns a string, which is implicitly converted back to a Date, so whatever the
        ' pattern drops from Now is also lost from Timestamp.
        Timestamp = Format(Now, Localization.ResourceStrings.agff(4084))
        Rate = 0
        Amount = 0
        Total = 0
        Title = Localization.ResourceStrings.agff(46490)
        ' IsSuppressed currently always returns False, so Note ends up empty.
        If IsSuppressed() Then  '特殊处理是,
            Note = Localization.ResourceStrings.agff(46511)
        Else
            Note = ""
        End If
        Description = ""
    End Sub

    Friend Shared Sub Warmup()
        AppHost2.StartupHelper.aghp()
    End Sub

    Friend Shared Function GetCurrentTime() As Date
        Return Now
    End Function

    Friend Shared Function FormatValue(value As Object, pattern As Object) As Object
        Return Format(value, CStr(pattern))
    End Function

    ''' <summary>
    ''' Converts through the string form, so input whose text is not a recognizable date throws
    ''' InvalidCastException.
    ''' </summary>
    Friend Shared Function ParseDate(value As Object) As Date
        Return CDate(CStr(value))
    End Function

    Friend Shared Function IsReady() As Boolean
        Return True
    End Function

    Friend Shared Function IsSuppressed() As Boolean
        Return False
    End Function
End Class
End Namespace
