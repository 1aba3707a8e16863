' Holds one account entry (a sequence number, registration date, account text and identifier) and
' renders it as one labelled line through ToSummary. Its labels, defaults and shared part arrays
' all come from Localization.ResourceStrings.agff lookups by number.
Namespace Accounts
Friend Class AccountRecord

    ''' <summary>
    ''' These three four-element arrays are shared by all instances, and none of them is read inside
    ''' this class.
    ''' </summary>
    Public Shared PrefixParts As Object = New String() {Localization.ResourceStrings.agff(13838), Localization.ResourceStrings.agff(17414), Localization.ResourceStrings.agff(13068), Localization.ResourceStrings.agff(15664)}
    Public Shared TitleParts As Object = New String() {Localization.ResourceStrings.agff(13902), Localization.ResourceStrings.agff(17426), Localization.ResourceStrings.agff(13916), Localization.ResourceStrings.agff(15746)}
    Public Shared SuffixParts As Object = New String() {Localization.ResourceStrings.agff(14040), Localization.ResourceStrings.agff(15278), Localization.ResourceStrings.agff(14048), Localization.ResourceStrings.agff(14048)}
    Sub New()
        sequenceNumberValue = 0
        ' The current time is formatted to text with a resource format string and then converted
        ' back to Date on assignment, so the stored value keeps only what that format retains.
        registrationDateValue = Format(Now, Localization.ResourceStrings.agff(4084))
        accountValue = Localization.ResourceStrings.agff(121)
        identifierValue = Localization.ResourceStrings.agff(121)
    End Sub
    Private sequenceNumberValue As Long
    ''' <summary>
    ''' The value is stored in a Long but exposed and set as Integer, so it always stays in Integer
    ''' range.
    ''' </summary>
    Property SequenceNumber() As Integer
        Get
            Return sequenceNumberValue
        End Get
        Set(ByVal value As Integer)
            sequenceNumberValue = value
        End Set
    End Property
    Private registrationDateValue As Date
    Property RegistrationDate() As Date
        Get
            Return registrationDateValue
        End Get
        Set(ByVal value As Date)
            registrationDateValue = value
        End Set
    End Property
    Private accountValue As Object
    Property ZhangHao() As String
        Get
            Return accountValue
        End Get
        Set(ByVal value As String)
            accountValue = value
        End Set
    End Property
    Private identifierValue As Object
    Property Identifier() As String
        Get
            Return identifierValue
        End Get
        Set(ByVal value As String)
            identifierValue = value
        End Set
    End Property

    Public Function ToSummary() As String
        ' ToString is called on ZhangHao and Identifier, so both must be non-Nothing here; the
        ' date uses the current culture's default formatting.
        Return Localization.ResourceStrings.agff(14056) + SequenceNumber.ToString + Localization.ResourceStrings.agff(17448) + RegistrationDate.ToString + Localization.ResourceStrings.agff(14066) + CStr(ZhangHao.ToString) + Localization.ResourceStrings.agff(15816) + CStr(Identifier.ToString) + Localization.ResourceStrings.agff(14160)
    End Function
    
End Class
End Namespace
