' Holds one user account record (serial number, registration and expiry dates, ZhangHao, password,
' YouXiang) and flattens it into a single pipe-delimited line. Three shared label arrays are
' filled once from localized resource strings, six entries each, the same count as the fields the
' summary writes.
Namespace UserAccounts
    Friend Class AccountInfo

        ''' <summary>
        ''' Declared as Object although each holds a String array, so callers must cast before
        ''' indexing.
        ''' </summary>
        Public Shared PrimaryLabels As Object
        Public Shared SecondaryLabels As Object
        Public Shared TertiaryLabels As Object

        ''' <summary>
        ''' Stored as Long but set and read through an Integer property, so the CInt in the getter
        ''' cannot overflow.
        ''' </summary>
        Private _XuHao As Long = 0
        ''' <summary>
        ''' String fields start empty, so BuildSummary's ToString calls succeed unless a caller
        ''' assigns Nothing.
        ''' </summary>
        Private _ZhuCeRiQi As String = ""
        Private _DaoQiRiQi As String = ""
        Private _ZhangHao As String = ""
        Private _MiMa As String = ""
        Private _YouXiang As String = ""

        ''' <summary>
        ''' Runs once, before the first use of any shared member or instance.
        ''' </summary>
        Shared Sub New()
            PrimaryLabels = New String() {Localization.ResourceStrings.GetString(13838), Localization.ResourceStrings.GetString(17414), Localization.ResourceStrings.GetString(18546), Localization.ResourceStrings.GetString(13068), Localization.ResourceStrings.GetString(13076), Localization.ResourceStrings.GetString(18558)}
            SecondaryLabels = New String() {Localization.ResourceStrings.GetString(13902), Localization.ResourceStrings.GetString(17426), Localization.ResourceStrings.GetString(18566), Localization.ResourceStrings.GetString(13916), Localization.ResourceStrings.GetString(18588), Localization.ResourceStrings.GetString(18600)}
            ' Only the first entry comes from a different resource id; the other five repeat one
            ' string.
            TertiaryLabels = New String() {Localization.ResourceStrings.GetString(14040), Localization.ResourceStrings.GetString(14048), Localization.ResourceStrings.GetString(14048), Localization.ResourceStrings.GetString(14048), Localization.ResourceStrings.GetString(14048), Localization.ResourceStrings.GetString(14048)}
        End Sub

        Public Property SerialNumber() As Integer
            Get
                Return CInt(_XuHao)
            End Get
            Set(ByVal value As Integer)
                _XuHao = value
            End Set
        End Property
        Public Property RegistrationDate() As String
            Get
                Return _ZhuCeRiQi
            End Get
            Set(ByVal value As String)
                _ZhuCeRiQi = value
            End Set
        End Property
        Public Property ExpiryDate() As String
            Get
                Return _DaoQiRiQi
            End Get
            Set(ByVal value As String)
                _DaoQiRiQi = value
            End Set
        End Property
        Public Property ZhangHao() As String
            Get
                Return _ZhangHao
            End Get
            Set(ByVal value As String)
                _ZhangHao = value
            End Set
        End Property
        Public Property Password() As String
            Get
                Return _MiMa
            End Get
            Set(ByVal value As String)
                _MiMa = value
            End Set
        End Property
        Public Property YouXiang() As String
            Get
                Return _YouXiang
            End Get
            Set(ByVal value As String)
                _YouXiang = value
            End Set
        End Property

        Public Function BuildSummary() As String
            ' Joins the six values in fixed order with no escaping; for serial 7 with every string
            ' empty, the result is "7|||||".
            Return "" & SerialNumber.ToString & "|" & RegistrationDate.ToString & "|" & ExpiryDate.ToString & "|" & ZhangHao.ToString & "|" & Password.ToString & "|" & YouXiang.ToString & ""
        End Function
    End Class

End Namespace
