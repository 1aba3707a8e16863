Namespace dd
''' <summary>
''' One goods row (23 columns, in the order Data.Access.DatabaseHelper reads them). Settings2.Slot24
''' holds the row a goods picker chose.
''' </summary>
Friend Class AppState
    Public nzg As Long
    Public nzh As String
    Public nzi As String
    Public nzj As String
    Public nzk As String
    Public nzl As String
    Public nzm As String
    Public nzn As String
    Public nzo As String
    Public nzp As String
    Public nzq As String
    Public nzr As String
    Public nzs As Double
    Public nzt As String
    Public nzu As Double
    Public nzv As String
    Public nzw As Double
    Public nzx As Double
    Public nzy As Double
    Public nzz As Double
    Public oaa As Double
    Public oab As Double
    Public oac As Double

    Sub New()
        nzh = ""
        nzi = ""
        nzj = ""
        nzk = ""
        nzl = ""
        nzm = ""
        nzn = ""
        nzo = ""
        nzp = ""
        nzq = ""
        nzr = ""
        nzt = ""
        nzv = ""
    End Sub
End Class
End Namespace
