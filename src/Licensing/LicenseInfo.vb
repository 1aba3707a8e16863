' Holds a serial number and five string fields, and renders them as one labelled line of text.
' Both constructors first call RefreshState, which forwards to the startup helper. The shared
' constructor fills three six-entry string tables from resource lookups. The instance constructor
' then resets every field to zero or an empty string, so BuildSummary works on a new instance.
Namespace Licensing

Friend Partial Class LicenseInfo

    ''' <summary>
    ''' The three tables are declared as Object but hold String arrays, so callers must cast them
    ''' before indexing.
    ''' </summary>
    Public Shared KeyTableA As Object
    Public Shared KeyTableB As Object
    Public Shared KeyTableC As Object

    Public Property SerialNumber As Integer
    Public Property ZhangHao As [String]
    Public Property DianNaoShiBieMa As [String]
    Public Property DianNaoRiQi As [String]
    Public Property AppId As [String]
    Public Property AppDate As [String]

    '构造函数
    Public Sub New()

        RefreshState()
        ' Any values ezw assigns to these properties are overwritten by the resets below.
        ezw(Me)
        SerialNumber = 0
        ZhangHao = ""
        DianNaoRiQi = ""
        AppDate = ""
        DianNaoShiBieMa = ""
        AppId = ""

    End Sub

    Shared Sub New()
        RefreshState()
        KeyTableA = New [String]() {Localization.ResourceStrings.agff(13838), Localization.ResourceStrings.agff(13068), Localization.ResourceStrings.agff(13846), Localization.ResourceStrings.agff(13860), Localization.ResourceStrings.agff(13872), Localization.ResourceStrings.agff(13888)}
        KeyTableB = New [String]() {Localization.ResourceStrings.agff(13902), Localization.ResourceStrings.agff(13916), Localization.ResourceStrings.agff(13936), Localization.ResourceStrings.agff(13970), Localization.ResourceStrings.agff(13996), Localization.ResourceStrings.agff(14022)}
        ' The last five slots all repeat the same resource entry.
        KeyTableC = New [String]() {Localization.ResourceStrings.agff(14040), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048)}
    End Sub

    Public Function BuildSummary() As [String]

        ' Resource labels alternate with field values, from SerialNumber to AppDate, and a final
        ' label closes the line. Assigning Nothing to any string field makes its ToString call
        ' throw.
        Return "" _
            &
            Localization.ResourceStrings.agff(14056) _
            &
            SerialNumber.ToString() _
            &
            Localization.ResourceStrings.agff(14066) _
            &
            DirectCast(ZhangHao, [String]).ToString() _
            &
            Localization.ResourceStrings.agff(14080) _
            &
            DirectCast(DianNaoShiBieMa, [String]).ToString() _
            &
            Localization.ResourceStrings.agff(14100) _
            &
            DirectCast(DianNaoRiQi, [String]).ToString() _
            &
            Localization.ResourceStrings.agff(14118) _
            &
            DirectCast(AppId, [String]).ToString() _
            &
            Localization.ResourceStrings.agff(14140) _
            &
            DirectCast(AppDate, [String]).ToString() _
            &
            Localization.ResourceStrings.agff(14160)

    End Function

    ''' <summary>
    ''' The shared constructor runs before the first instance constructor, so creating the first
    ''' instance calls aghp twice.
    ''' </summary>
    Friend Shared Sub RefreshState()
        AppHost2.StartupHelper.aghp()
    End Sub

End Class

End Namespace 'end of namespace
